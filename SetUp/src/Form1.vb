Imports System.IO
Imports System.Xml.Serialization

Public Class Form1
#Region "Fields"
    ''' <summary>
    ''' Manifest state shared by every handler. It is filled from Setup.manifest on load, then
    ''' updated with the user's folder and shortcut choices, and written back before the installer
    ''' runs.
    ''' </summary>
    Dim sm As New SetUpManifest.ProductInfo
    ''' <summary>
    ''' The three page forms are never shown themselves. Form1_Load moves their panels into
    ''' PlaceholderPanel, and which of those panels is visible tells llNext_LinkClicked which wizard
    ''' step is current.
    ''' </summary>
    Dim page2 As Form2
    Dim page3 As Form3
    Dim page4 As Form4
    ''' <summary>
    ''' Set in Form1_Load from the startup folder, and the other three folders are derived from it
    ''' there.
    ''' </summary>
    Dim ProjectFolder As String
    Dim SolutionFolder As String
    Dim ManifestFolder As String
    ''' <summary>
    ''' A sibling Uninstaller folder beside ProjectFolder. It receives a second copy of the saved
    ''' manifest when IncludeUninstall is set.
    ''' </summary>
    Dim UninstallFolder As String
#End Region

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Methods"


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ProjectFolder = Application.StartupPath
        Catch ex As Exception
            MsgBox(ex.Message, , "Err1")
        End Try
        Try
            ' Example: with a startup path of C:\Src\Prod\Setup, SolutionFolder first becomes
            ' C:\Src\Prod and UninstallFolder becomes C:\Src\Prod\Uninstaller, then SolutionFolder
            ' moves up again to C:\Src.
            SolutionFolder = System.IO.Directory.GetParent(ProjectFolder).ToString
            UninstallFolder = SolutionFolder + System.IO.Path.DirectorySeparatorChar + "Uninstaller"
            SolutionFolder = System.IO.Directory.GetParent(SolutionFolder).ToString

        Catch ex As Exception
            MsgBox(ex.Message, , "Err2")
        End Try

        ' A manifest next to the executable is used first; otherwise it is read from
        ' SolutionFolder, two levels up.
        If IO.File.Exists(ProjectFolder + System.IO.Path.DirectorySeparatorChar + "Setup.manifest") Then
            ManifestFolder = ProjectFolder
        Else
            ManifestFolder = SolutionFolder
        End If
        'load in the manifest file
        Dim sw As IO.FileStream
        Try
            Dim ser As XmlSerializer = New XmlSerializer(GetType(SetUpManifest.ProductInfo))
            sw = New IO.FileStream(ManifestFolder + System.IO.Path.DirectorySeparatorChar + "Setup.manifest", IO.FileMode.Open)
            ' Any failure in this block closes the form before the branding, labels and page panels
            ' below are set up, so every later step depends on this load succeeding.
            sm = ser.Deserialize(sw)
            sw.Close()
        Catch ex As Exception
            If Not sw Is Nothing Then sw.Close()
            MsgBox(ProjectFolder + System.IO.Path.DirectorySeparatorChar + "Setup.manifest not found.")
            Me.Close()
            Return
        End Try

        ' The parent of the startup folder replaces the "[User Install Folder]" placeholder in the
        ' image and licence paths. The main application path uses InstallationDestination instead.
        sm.InstallationSource = System.IO.Directory.GetParent(ProjectFolder).ToString

        If sm.BackGroundImage <> "" Then
            Try
                Me.BackgroundImage = System.Drawing.Image.FromFile(Path.GetFullPath(sm.BackGroundImage.Replace("[User Install Folder]", sm.InstallationSource)))
                ' The first character of the background image's file name picks the text and link
                ' colour, so the manifest chooses a colour by naming the image. For example,
                ' "5Sky.jpg" gives "5" and LightSkyBlue, and any non-digit falls to black. An
                ' empty file name makes Substring throw, which this handler reports as the image
                ' not being found.
                Select Case System.IO.Path.GetFileName(sm.BackGroundImage).Substring(0, 1)
                    ' 1 - white; 2 - light pink; 3 - light cyan; 4 - light golden  Yellow;
                    ' 5 - light sky Blue; 6 - dark red; 7 - dark green; 8 - dark golden yellow; 9 -dark blue 
                    Case "1"
                        Me.ForeColor = Color.White
                        Me.llNext.LinkColor = Color.White
                        Me.llExit.LinkColor = Color.White
                        Me.llSetupDirector.LinkColor = Color.White
                    Case "2"
                        Me.ForeColor = Color.LightPink
                        Me.llNext.LinkColor = Color.LightPink
                        Me.llExit.LinkColor = Color.LightPink
                        Me.llSetupDirector.LinkColor = Color.LightPink
                    Case "3"
                        Me.ForeColor = Color.LightCyan
                        Me.llNext.LinkColor = Color.LightCyan
                        Me.llExit.LinkColor = Color.LightCyan
                        Me.llSetupDirector.LinkColor = Color.LightCyan
                    Case "4"
                        Me.ForeColor = Color.LightGoldenrodYellow
                        Me.llNext.LinkColor = Color.LightGoldenrodYellow
                        Me.llExit.LinkColor = Color.LightGoldenrodYellow
                        Me.llSetupDirector.LinkColor = Color.LightGoldenrodYellow
                    Case "5"
                        Me.ForeColor = Color.LightSkyBlue
                        Me.llNext.LinkColor = Color.LightSkyBlue
                        Me.llExit.LinkColor = Color.LightSkyBlue
                        Me.llSetupDirector.LinkColor = Color.LightSkyBlue
                    Case "6"
                        Me.ForeColor = Color.DarkRed
                        Me.llNext.LinkColor = Color.DarkRed
                        Me.llExit.LinkColor = Color.DarkRed
                        Me.llSetupDirector.LinkColor = Color.DarkRed
                    Case "7"
                        Me.ForeColor = Color.DarkGreen
                        Me.llNext.LinkColor = Color.DarkGreen
                        Me.llExit.LinkColor = Color.DarkGreen
                        Me.llSetupDirector.LinkColor = Color.DarkGreen
                    Case "8"
                        Me.ForeColor = Color.DarkGoldenrod
                        Me.llNext.LinkColor = Color.DarkGoldenrod
                        Me.llExit.LinkColor = Color.DarkGoldenrod
                        Me.llSetupDirector.LinkColor = Color.DarkGoldenrod
                    Case "9"
                        Me.ForeColor = Color.DarkBlue
                        Me.llNext.LinkColor = Color.DarkBlue
                        Me.llExit.LinkColor = Color.DarkBlue
                        Me.llSetupDirector.LinkColor = Color.DarkBlue
                    Case Else
                        'normal value black
                        Me.ForeColor = Color.Black
                        Me.llNext.LinkColor = Color.Black
                        Me.llExit.LinkColor = Color.Black
                        Me.llSetupDirector.LinkColor = Color.Black
                End Select
            Catch ex As Exception
                MsgBox(sm.BackGroundImage & " not found")
            End Try
        End If
        Try
            If sm.LogoImage <> "" Then
                ' With no logo in the manifest, the designer's built-in image stays in the box,
                ' and LaunchInstaller later saves whatever image the box holds.
                Me.PictureBox1.Image = System.Drawing.Image.FromFile(Path.GetFullPath(sm.LogoImage.Replace("[User Install Folder]", sm.InstallationSource)))
            End If
        Catch ex As Exception
            MsgBox(sm.LogoImage & " not found")
        End Try
        Try
            If sm.SetupImage <> "" Then
                Me.PictureBox2.Image = System.Drawing.Image.FromFile(Path.GetFullPath(sm.SetupImage.Replace("[User Install Folder]", sm.InstallationSource)))
            End If
        Catch ex As Exception
            MsgBox(sm.SetupImage & " not found")
        End Try
        ' Only the literal word APPLICATION in the designer text is replaced. For example,
        ' "Welcome to APPLICATION Setup" with Product "Prod" becomes "Welcome to Prod Setup".
        Me.lblWelCome.Text = Me.lblWelCome.Text.Replace("APPLICATION", sm.Product)
        Me.Text = Me.Text.Replace("APPLICATION", sm.Product)
        Me.lblCompany.Text = sm.Company
        Me.lblProduct.Text = sm.Product
        Me.lblVersion.Text = sm.Version
        Me.lblEdition.Text = sm.Edition
        Me.lblSetupMessage.Text = sm.SetupMessage

        'Add the next three forms
        page2 = New Form2
        page3 = New Form3
        page4 = New Form4
        ' Adding a page's panel here takes it into Form1's control tree. The offset 50,25 matches
        ' PanelStart's designer position, so every step appears in the same spot.
        PlaceholderPanel.Controls.Add(page2.PanelLicense)
        page2.PanelLicense.Top = 25
        page2.PanelLicense.Left = 50
        PlaceholderPanel.Controls.Add(page3.PanelConfiguration)
        page3.PanelConfiguration.Top = 25
        page3.PanelConfiguration.Left = 50
        ' The page forms' buttons are wired here rather than with Handles, because the controls
        ' belong to other forms. The handlers run on Form1 and use its sm state.
        AddHandler page3.btnBrowse.Click, AddressOf btnBrowse_Click
        PlaceholderPanel.Controls.Add(page4.PanelRestartWindows)
        page4.PanelRestartWindows.Top = 25
        page4.PanelRestartWindows.Left = 50
        AddHandler page4.btnRebootNow.Click, AddressOf btnRebootNow_Click
        AddHandler page4.btnRebootLater.Click, AddressOf btnRebootLater_Click

    End Sub

    ''' <summary>
    ''' Works as a step machine driven by panel visibility, checked in order: start page, then
    ''' licence, then configuration. Each click advances one step, and the last step saves the
    ''' choices and calls LaunchInstaller.
    ''' </summary>
    Private Sub llNext_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llNext.LinkClicked
        If PanelStart.Visible Then
            PanelStart.Visible = False
            ' process license 
            If sm.LicenseAgreement = "" Then
                page2.PanelLicense.Visible = False
                page3.PanelConfiguration.Visible = True
                ' The default folder is built from the manifest, e.g. Company "Co" and Product
                ' "Prod" give C:\Program Files\Co\Prod. The same default is set when the licence
                ' is accepted.
                page3.tbInstallFolder.Text = "C:\Program Files" & System.IO.Path.DirectorySeparatorChar & sm.Company & System.IO.Path.DirectorySeparatorChar & sm.Product
            Else
                page2.PanelLicense.Visible = True
                ' A .txt licence, in any letter case, is read into the text box. Any other
                ' extension is loaded in the browser control, with the placeholder replaced either
                ' way.
                If System.IO.Path.GetExtension(sm.LicenseAgreement).ToLower = ".txt" Then
                    page2.tbLicense.Visible = True
                    page2.AxWebBrowser1.Visible = False
                    ' Open the file to read from.
                    Try
                        Dim sr As StreamReader = File.OpenText(sm.LicenseAgreement.Replace("[User Install Folder]", sm.InstallationSource))
                        page2.tbLicense.Text = sr.ReadToEnd()
                        sr.Close()
                    Catch ex As Exception
                        MsgBox(sm.LicenseAgreement & " not found.")
                    End Try
                Else
                    page2.tbLicense.Visible = False
                    page2.AxWebBrowser1.Visible = True
                    Try
                        page2.AxWebBrowser1.Navigate(sm.LicenseAgreement.Replace("[User Install Folder]", sm.InstallationSource))
                    Catch ex As Exception
                        MsgBox(sm.LicenseAgreement & " not found'")
                    End Try
                End If
            End If
            ' Process end user choices
        ElseIf page2.PanelLicense.Visible Then
            ' Next stays on the licence step until the accept option is checked.
            If Not page2.rbAccept.Checked Then
                MsgBox("You must agree with the license agreement if you want to continue.")
            Else
                page2.PanelLicense.Visible = False
                page3.PanelConfiguration.Visible = True
                page3.tbInstallFolder.Text = "C:\Program Files" & System.IO.Path.DirectorySeparatorChar & sm.Company & System.IO.Path.DirectorySeparatorChar & sm.Product
            End If
        ElseIf page3.PanelConfiguration.Visible Then
            ' The typed folder and the checkbox states are copied into sm so that they are
            ' serialized with the manifest.
            sm.UserInstallFolder = page3.tbInstallFolder.Text

            If page3.cbStartMenu.Checked Then
                sm.UserSelectStartMenu = True
            Else
                sm.UserSelectStartMenu = False
            End If
            If page3.cbDeskTop.Checked Then
                sm.UserSelectDesktopShortcut = True
            Else
                sm.UserSelectDesktopShortcut = False
            End If
            ' In a test run nothing is written and LaunchInstaller skips the installer, but the
            ' finish page is still shown.
            If Not sm.TestRun Then
                sm.InstallationDestination = page3.tbInstallFolder.Text
                Dim sw As IO.FileStream
                Dim ser As XmlSerializer = New XmlSerializer(GetType(SetUpManifest.ProductInfo))
                ' FileMode.Create overwrites the manifest beside the executable. It replaces the
                ' file read at load time even when that one came from SolutionFolder.
                sw = New IO.FileStream(ProjectFolder & System.IO.Path.DirectorySeparatorChar & "Setup.manifest", IO.FileMode.Create)
                ser.Serialize(sw, sm)
                sw.Close()

                If sm.IncludeUninstall Then
                    ' The uninstall copy goes to the Uninstaller folder computed in Form1_Load and
                    ' reuses the same serializer.
                    sw = New IO.FileStream(Me.UninstallFolder & System.IO.Path.DirectorySeparatorChar & "Setup.manifest", IO.FileMode.Create)
                    ser.Serialize(sw, sm)
                    sw.Close()
                End If
            End If

            ' Reached in both real and test runs, so the finish page always follows the
            ' configuration step.
            LaunchInstaller()
        End If
    End Sub

    ''' <summary>
    ''' Attached with AddHandler in Form1_Load to the browse button on page3. Cancelling the dialog
    ''' leaves the folder text unchanged.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        With FolderBrowserDialog1
            .RootFolder = System.Environment.SpecialFolder.Desktop
            .SelectedPath = "c:\"
            .Description = "Select the Folder where you want to install the software."
            If (.ShowDialog = Windows.Forms.DialogResult.OK) Then
                page3.tbInstallFolder.Text = .SelectedPath
                ' The text box is read again when Next is clicked, so any later hand edit
                ' overrides this value.
                sm.UserInstallFolder = .SelectedPath
            End If
        End With
    End Sub

    Private Sub LaunchInstaller()
        ' app will lock itself here until the installer has completed
        ' get the three images from the picture boxes if they exist
        If Not sm.TestRun Then
            ' Runs the installer from the startup folder. WaitForExit blocks the UI thread, so the
            ' wizard does not respond until the installer exits.
            Dim pinfo As New Process
            pinfo.StartInfo.FileName = "Configurator99.exe"
            pinfo.StartInfo.WorkingDirectory = Application.StartupPath
            pinfo.Start()
            pinfo.WaitForExit()
            ' Only the file names of the manifest's image paths are kept, and the displayed images
            ' are saved under those names in the installed Uninstaller folder; an empty name saves none.
            Dim BackgroundImage As String = System.IO.Path.GetFileName(sm.BackGroundImage)
            Dim LogoImage As String = System.IO.Path.GetFileName(sm.LogoImage)
            Dim SetupImage As String = System.IO.Path.GetFileName(sm.SetupImage)
            If sm.IncludeUninstall Then
                If LogoImage <> "" Then Me.PictureBox1.Image.Save(Path.GetFullPath(sm.InstallationDestination & "\Uninstaller\" & LogoImage))
                If SetupImage <> "" Then Me.PictureBox2.Image.Save(Path.GetFullPath(sm.InstallationDestination & "\Uninstaller\" & SetupImage))
                If BackgroundImage <> "" Then Me.BackgroundImage.Save(Path.GetFullPath(sm.InstallationDestination & "\Uninstaller\" & BackgroundImage))
            End If
        End If
        ' add finished panel
        page2.PanelLicense.Visible = False
        page3.PanelConfiguration.Visible = False
        PanelStart.Visible = True
        PanelProductInfo.Visible = False
        PanelFinishOff.Visible = True
        llNext.Enabled = False
        llNext.Visible = False
        lblSetupMessage.Text = "Setup has been completed successfully."

        btnLaunchApplication.Visible = True
        ' In a test run nothing was installed, so OK is shown but disabled.
        If sm.TestRun Then btnLaunchApplication.Enabled = False

        'Check If readme file exists
        If System.IO.File.Exists(sm.InstallationDestination & "\ReadMe.txt") Then
            cbShowReadMe.Visible = True
            cbShowReadMe.Checked = True
        ElseIf sm.RebootRequired Then
            PanelStart.Visible = False
            page4.PanelRestartWindows.Visible = True
            Return
        End If

        If Not sm.RebootRequired Then

            ' A missing MainApplication hides the launch option. An empty string still shows it,
            ' and the OK handler then starts nothing.
            If sm.MainApplication Is Nothing Then
                cbLaunchApplication.Checked = False
                cbLaunchApplication.Visible = False
            Else
                cbLaunchApplication.Checked = True
                cbLaunchApplication.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes a one-line batch file to the temp folder and starts it. End then terminates setup
    ''' whether or not the start succeeded.
    ''' </summary>
    Private Sub btnRebootNow_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Create a reboot batch file and run it

        Dim oWork As Process
        Dim oStream As StreamWriter

        Dim tmpstr As String = System.IO.Path.GetTempPath()
        oStream = New StreamWriter(tmpstr & "\reboot.bat", False, System.Text.Encoding.Default)
        ' Win32NT systems get a Shutdown.exe restart command, and other platforms get the SHELL32
        ' call line.
        If (System.Environment.OSVersion.Platform = PlatformID.Win32NT) Then
            oStream.WriteLine("Shutdown.exe -r")
        Else
            oStream.WriteLine("RUNDLL32 SHELL32.DLL,SHExitWindowsEx 2")
        End If
        oStream.Flush()
        oStream.Close()
        oWork = New Process()
        oWork.StartInfo.FileName = tmpstr & "reboot.bat"
        oWork.StartInfo.WorkingDirectory = tmpstr
        Try
            oWork.Start()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error - Fail to start Shutdown Batch job")
        End Try
        ' Exit Setup
        End
    End Sub
    ''' <summary>
    ''' End stops the whole application at once, without raising form closing events.
    ''' </summary>
    Private Sub btnRebootLater_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        End
    End Sub

    Private Sub llExit_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llExit.LinkClicked
        End
    End Sub

    ''' <summary>
    ''' Handles the finishing OK button. It can show the readme and wait for Notepad to close, then
    ''' either shows the restart page or starts the main application and ends setup.
    ''' </summary>
    Private Sub btnLaunchApplication_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLaunchApplication.Click
        Dim pNotePad As Process
        Dim pMainApplication As Process
        If cbShowReadMe.Checked Then
            pNotePad = New Process
            pNotePad.StartInfo.FileName = "NotePad.exe"
            pNotePad.StartInfo.WorkingDirectory = sm.InstallationDestination
            pNotePad.StartInfo.Arguments = sm.InstallationDestination & "\ReadMe.txt"
            pNotePad.Start()
            pNotePad.WaitForExit()
        End If

        ' With a reboot required, the launch option is ignored. Setup stays open on the restart
        ' page until one of its buttons ends it.
        If sm.RebootRequired Then
            PanelStart.Visible = False
            page4.PanelRestartWindows.Visible = True
        Else
            If cbLaunchApplication.Checked Then
                If Not sm.MainApplication Is Nothing Then
                    If sm.MainApplication <> "" Then
                        pMainApplication = New Process
                        ' Here the placeholder means the install destination, not the source. For
                        ' example, "[User Install Folder]\App.exe" with destination C:\Program
                        ' Files\Co\Prod starts App.exe with that folder as its working directory.
                        Dim app As String = sm.MainApplication.Replace("[User Install Folder]", sm.InstallationDestination)

                        ' The whole path is passed, so the program is found wherever this one
                        ' runs, and it runs in its own folder.
                        pMainApplication.StartInfo.FileName = app
                        pMainApplication.StartInfo.WorkingDirectory = Path.GetDirectoryName(app)
                        Try
                            pMainApplication.Start()
                        Catch ex As Exception
                            MsgBox("Cannot start Main Application." & ex.Message)
                        End Try
                    End If
                End If
            End If
            End
        End If
    End Sub

    ''' <summary>
    ''' Opens the product's web page in Internet Explorer. If the browser cannot be started, a
    ''' message asks the user to visit the page by hand.
    ''' </summary>
    Private Sub llSetupDirector_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llSetupDirector.LinkClicked
        Dim pSetupDirector As New Process
        Try
            pSetupDirector.StartInfo.FileName = "iexplore.exe"
            pSetupDirector.StartInfo.Arguments = "http://www.setupdirector-vendor.example/SetupDirector/"
            pSetupDirector.Start()
        Catch ex As Exception
            MsgBox("Cannot start Internet Explorer. Please start your browser and visit http://www.setupdirector-vendor.example/SetupDirector/.")
        End Try

    End Sub

#End Region
End Class
