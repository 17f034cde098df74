Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Enum FocusOn
        Key
        Name
        Value
        Off
    End Enum

    ''' <summary>
    ''' Writes "X" into sub-item column 4 of each selected row; every row must already have at least
    ''' five sub-items or the indexing throws.
    ''' </summary>
    Private Sub ctxMenuCOMplus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxMenuCOMplus.Click
        Dim lvSI As ListViewItem
        If Me.lvInstallFiles.SelectedItems.Count < 1 Then Exit Sub
        For Each lvSI In Me.lvInstallFiles.SelectedItems
            lvSI.SubItems(4).Text = "X"
        Next
    End Sub

    ''' <summary>
    ''' Blanks mark columns 1 to 4, which removes the COM+ mark as well, and leaves the file name in
    ''' column 0 untouched.
    ''' </summary>
    Private Sub ctxMenuClearMarks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxMenuClearMarks.Click
        Dim lvSI As ListViewItem
        If Me.lvInstallFiles.SelectedItems.Count < 1 Then Exit Sub
        For Each lvSI In Me.lvInstallFiles.SelectedItems
            lvSI.SubItems(1).Text = ""
            lvSI.SubItems(2).Text = ""
            lvSI.SubItems(3).Text = ""
            lvSI.SubItems(4).Text = ""
        Next
    End Sub

    Private Sub ctxMenuMainApplication_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxMenuMainApplication.Click
        If Me.lvInstallFiles.SelectedItems.Count < 1 Then Exit Sub
        ' Only the first selected row becomes the main application, even when several rows are
        ' selected.
        pi.MainApplication = Me.lvInstallFiles.SelectedItems(0).Text
        Dim lvItem As ListViewItem
        Dim ext As String
        ' Every icon is first reset from its extension so that the row marked as main before loses
        ' its special icon. For example, "Setup.EXE" lowers to ".exe" and gets image 2.
        For Each lvItem In lvInstallFiles.Items
            ext = IO.Path.GetExtension(lvItem.Text).ToLower
            If ext = ".exe" Then
                lvItem.ImageIndex = 2
            ElseIf ext = ".dll" OrElse ext = ".tlb" Then
                lvItem.ImageIndex = 3
            ElseIf ext = ".txt" Then
                lvItem.ImageIndex = 4
            ElseIf ext = ".htm" OrElse ext = ".html" OrElse ext = ".xml" Then
                lvItem.ImageIndex = 5
            ElseIf ext = ".jpg" OrElse ext = ".gif" OrElse ext = ".bmp" OrElse _
                ext = ".png" OrElse ext = ".tif" OrElse ext = ".jpeg" OrElse ext = ".ico" Then
                lvItem.ImageIndex = 6
            ElseIf ext = ".reg" Then
                lvItem.ImageIndex = 7
            Else
                ' Image 8 is the fallback for unknown extensions and for names with no extension,
                ' where GetExtension returns an empty string.
                lvItem.ImageIndex = 8
            End If
        Next
        ' Set after the loop so that image 9 overrides the extension icon the loop just gave the
        ' chosen row.
        lvInstallFiles.SelectedItems(0).ImageIndex = 9
    End Sub

    '*****************************************************
    ' GUI level stuff
    '*****************************************************

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim dlg As New HandyBrowser
        dlg.SolutionFolder = SolutionFolder
        ' Show is modeless, so each click opens a further browser window rather than reusing one.
        dlg.Show()
    End Sub

    Private Sub btnGenBrowseSetup_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGenBrowseSetup.GotFocus
        Me.LabelTab1Help.Text = "No need to change the default location unless you built customized version somewhere else."
    End Sub

    Private Sub btnGenBrowseBG_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGenBrowseBG.GotFocus
        Me.LabelTab1Help.Text = "If you want to change the background image of the Setup dialog, select the image file here."
    End Sub

    Private Sub btnGenBrowseLogo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGenBrowseLogo.GotFocus
        Me.LabelTab1Help.Text = "Select your logo image file. If you don't have a logo, select 'logo_blank.gif'."
    End Sub

    Private Sub btnGenBrowseSetupImage_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGenBrowseSetupImage.GotFocus
    End Sub

    Private Sub mnuBuyLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBuyLicense.Click
        Dim PageViewer As New System.Diagnostics.Process()
        Try
            ' The page address is passed as an argument to this browser executable; any failure to
            ' start it lands in the Catch and only shows a message.
            PageViewer.StartInfo.FileName = "iexplore.exe"
            PageViewer.StartInfo.Arguments = "http://www.vendor.example/SetupDirector/"
            PageViewer.Start()
        Catch ex As Exception
            MsgBox("Cannot start Internet Explorer. Please start your browser and visit http://www.vendor.example/SetupDirector/.")
        End Try
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim dlg As New HandyBrowser
        dlg.SolutionFolder = SolutionFolder
        dlg.Show()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim dlg As New AboutBox
        ' Gives the about box a reference back to this form; ShowDialog blocks until the box
        ' closes.
        dlg.bossForm = Me
        dlg.ShowDialog()
    End Sub

    Private Sub lvRegEntries_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvRegEntries.DoubleClick
        ' Runs the selection handler first so the double-clicked entry is loaded before the modify
        ' handler runs.
        lvRegEntries_SelectedIndexChanged(sender, e)
        ' Passes Nothing for sender and e, so btnRegModify_Click must not rely on either argument.
        btnRegModify_Click(Nothing, Nothing)
    End Sub

End Class
