Imports Microsoft.Win32

Public Class Register

    ''' <summary>
    ''' Must be assigned before the dialog is shown, because Load uses it both to center the dialog
    ''' and to compute the license key.
    ''' </summary>
    Public bossForm As Form1

    Private Key As Microsoft.Win32.RegistryKey
    Private RootKey As Microsoft.Win32.RegistryKey
    ''' <summary>
    ''' Relative to HKEY_LOCAL_MACHINE; holds the UserName and LicenseNumber values.
    ''' </summary>
    Const RestryPath As String = "Software\torveVan\SetupDirector\"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Register_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Centers the dialog over its owner. An owner at Left 100 with Width 800 and a dialog 540
        ' wide gives 100 + 260 / 2 = 230.
        Left = bossForm.Left + (bossForm.Width - Width) / 2
        Top = bossForm.Top + (bossForm.Height - Height) / 2

        RootKey = Registry.LocalMachine
        ' Opened writable; the result is Nothing when the key does not exist yet.
        Key = Registry.LocalMachine.OpenSubKey(RestryPath, True)

        Dim lic As String

        Dim uName As String
        ' A missing key is treated the same as a missing name and shows the not-registered
        ' message.
        If Key Is Nothing Then
            uName = Nothing
        Else
            uName = Key.GetValue("UserName")
        End If
        If uName Is Nothing Then
            labRegMessageNotYet.Visible = True
        Else
            ' The license value may be Nothing. ShowRegistration then fails the IsNumeric test and
            ' shows the invalid state.
            lic = Key.GetValue("LicenseNumber")
            ShowRegistration(uName, lic)
        End If
    End Sub

    Private Sub btnRegRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegRegister.Click
        ' The entered values are stored before they are checked, so a wrong number is saved too.
        RegisterProduct(tbRegUserName.Text, tbRegLicenseNumber.Text)
        ShowRegistration(tbRegUserName.Text, tbRegLicenseNumber.Text)
        MsgBox("Thank you for registering the product. License key is being validated.")
        Close()
    End Sub

    Private Sub RegisterProduct(ByVal uName As String, ByVal licNum As String)
        RootKey = Registry.LocalMachine
        Key = Registry.LocalMachine.OpenSubKey(RestryPath, True)
        ' CreateSubKey creates every missing level of the path.
        If Key Is Nothing Then Key = RootKey.CreateSubKey(RestryPath)

        Key.SetValue("UserName", uName)
        Key.SetValue("LicenseNumber", licNum)
    End Sub

    Private Sub ShowRegistration(ByVal uName As String, ByVal licNum As String)
        ' A Nothing name puts the dialog in the not-registered state.
        If uName Is Nothing Then
            labRegMessageValid.Visible = False
            labRegMessageInvalid.Visible = False
            labRegMessageNotYet.Visible = True
            Exit Sub
        End If
        tbRegUserName.Text = uName
        tbRegLicenseNumber.Text = licNum

        ' AndAlso keeps CInt from running on non-numeric text. If GetLicenseKey returned 12345 for
        ' the entered name, "12345" would pass and "12a45" would fail without any conversion.
        If IsNumeric(tbRegLicenseNumber.Text) AndAlso CInt(tbRegLicenseNumber.Text) = bossForm.pi.GetLicenseKey(tbRegUserName.Text) Then
            'valid license
            btnRegRegister.Visible = False
            ' Locks both fields once a number is valid. The invalid branch leaves the button and
            ' the fields as they were.
            tbRegUserName.ReadOnly = True
            tbRegLicenseNumber.ReadOnly = True
            llAcquireLicense.Visible = False

            labRegMessageValid.Visible = True
            labRegMessageInvalid.Visible = False
            labRegMessageNotYet.Visible = False
        Else
            labRegMessageValid.Visible = False
            labRegMessageInvalid.Visible = True
            labRegMessageNotYet.Visible = False
            llAcquireLicense.Visible = True
        End If
    End Sub

    Private Sub btnRegClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegClose.Click
        Me.Close()
    End Sub

    Private Sub llAcquireLicense_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llAcquireLicense.LinkClicked
        'For now simply open the product web site
        Dim br As New HandyBrowser
        ' Sets the address directly instead of a solution folder.
        br._url = "http://www.vendor.example"
        br.Show()
    End Sub

End Class
