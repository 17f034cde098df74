Imports System.IO
Imports System.Xml.Serialization
Imports System.Diagnostics

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Development Track Code - Menu items "

#Region " Registry "

    ''' <summary>
    ''' Lets the user build registry entries in a list view and then package the product. Clicking a
    ''' registry button inserts the product, version or edition text, a folder placeholder or fixed
    ''' text into whichever of the key, name or value boxes last had focus. A Modify/Replace cycle
    ''' edits one row while the other buttons are locked. FinishOff validates the form, then copies
    ''' the installer, branding, licence and support files into a SetupDirector folder and,
    ''' optionally, an Uninstaller folder under the staging folder. It moves Installer.exe up one
    ''' level under a product-based name, turns the install-file and registry rows into entries on
    ''' the shared pi object, and serializes pi as Setup.manifest. Columns are read by position:
    ''' install-file subitems 1–4 are the desktop, start menu, service and COM+ flags marked "X",
    ''' and registry subitems are root, key, name, type "S"/"I" and value.
    ''' </summary>
    Private Sub btnRegProduct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegProduct.Click
        ' Integer values may contain only digits (see tbRegValue_KeyPress), so no text is inserted
        ' while the integer type is selected; this check applies to the key and name boxes as well
        ' as the value box.
        If rbRegIntegerType.Checked = True Then
            Exit Sub
        End If
        ' LastFocus records which of the three boxes the user was in before clicking. When text is
        ' selected, only that span is replaced. For example, with key "A\A", the second "A"
        ' selected and product "P", the key becomes "A\P".
        Select Case LastFocus
            Case FocusOn.Key
                If tbRegKey.SelectionLength > 0 Then
                    tbRegKey.SelectedText = tbGenProduct.Text
                Else
                    tbRegKey.Text += tbGenProduct.Text
                End If
            Case FocusOn.Name
                If tbRegName.SelectionLength > 0 Then
                    tbRegName.SelectedText = tbGenProduct.Text
                Else
                    tbRegName.Text += tbGenProduct.Text
                End If
            Case FocusOn.Value
                If tbRegValue.SelectionLength > 0 Then
                    tbRegValue.SelectedText = tbGenProduct.Text
                Else
                    tbRegValue.Text += tbGenProduct.Text
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Same insert-or-replace pattern as the product button, using the version text from the
    ''' general tab.
    ''' </summary>
    Private Sub btnRegVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegVersion.Click
        If rbRegIntegerType.Checked = True Then
            Exit Sub
        End If
        Select Case LastFocus
            Case FocusOn.Key
                If tbRegKey.SelectionLength > 0 Then
                    tbRegKey.SelectedText = tbGenVersion.Text
                Else
                    tbRegKey.Text += tbGenVersion.Text
                End If
            Case FocusOn.Name
                If tbRegName.SelectionLength > 0 Then
                    tbRegName.SelectedText = tbGenVersion.Text
                Else
                    tbRegName.Text += tbGenVersion.Text
                End If
            Case FocusOn.Value
                If tbRegValue.SelectionLength > 0 Then
                    tbRegValue.SelectedText = tbGenVersion.Text
                Else
                    tbRegValue.Text += tbGenVersion.Text
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Same insert-or-replace pattern, using the edition text from the general tab.
    ''' </summary>
    Private Sub btnRegEdition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegEdition.Click
        If rbRegIntegerType.Checked = True Then
            Exit Sub
        End If
        Select Case LastFocus
            Case FocusOn.Key
                If tbRegKey.SelectionLength > 0 Then
                    tbRegKey.SelectedText = tbGenEdition.Text
                Else
                    tbRegKey.Text += tbGenEdition.Text
                End If
            Case FocusOn.Name
                If tbRegName.SelectionLength > 0 Then
                    tbRegName.SelectedText = tbGenEdition.Text
                Else
                    tbRegName.Text += tbGenEdition.Text
                End If
            Case FocusOn.Value
                If tbRegValue.SelectionLength > 0 Then
                    tbRegValue.SelectedText = tbGenEdition.Text
                Else
                    tbRegValue.Text += tbGenEdition.Text
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Inserts the literal "[User Install Folder]" token, the same prefix that ListSetupFiles and
    ''' the manifest image paths use for install-time locations.
    ''' </summary>
    Private Sub btnRegUserInstallDirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegUserInstallDirectory.Click
        If rbRegIntegerType.Checked = True Then
            Exit Sub
        End If
        Select Case LastFocus
            Case FocusOn.Key
                If tbRegKey.SelectionLength > 0 Then
                    tbRegKey.SelectedText = "[User Install Folder]"
                Else
                    tbRegKey.Text += "[User Install Folder]"
                End If
            Case FocusOn.Name
                If tbRegName.SelectionLength > 0 Then
                    tbRegName.SelectedText = "[User Install Folder]"
                Else
                    tbRegName.Text += "[User Install Folder]"
                End If
            Case FocusOn.Value
                If tbRegValue.SelectionLength > 0 Then
                    tbRegValue.SelectedText = "[User Install Folder]"
                Else
                    tbRegValue.Text += "[User Install Folder]"
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Unlike its neighbours, this handler has no Handles clause, so it runs only if other code
    ''' attaches it to an event.
    ''' </summary>
    Private Sub btnRegAppStartup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If rbRegIntegerType.Checked = True Then
            Exit Sub
        End If
        Select Case LastFocus
            Case FocusOn.Key
                If tbRegKey.SelectionLength > 0 Then
                    tbRegKey.SelectedText = "[Applicatio Startup Directory]"
                Else
                    tbRegKey.Text += "[Applicatio Startup Directory]"
                End If
            Case FocusOn.Name
                If tbRegName.SelectionLength > 0 Then
                    tbRegName.SelectedText = "[Applicatio Startup Directory]"
                Else
                    tbRegName.Text += "[Applicatio Startup Directory]"
                End If
            Case FocusOn.Value
                If tbRegValue.SelectionLength > 0 Then
                    tbRegValue.SelectedText = "[Applicatio Startup Directory]"
                Else
                    tbRegValue.Text += "[Applicatio Startup Directory]"
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Path.DirectorySeparatorChar is a Char; concatenation and Replace turn it into a
    ''' one-character string, which is "\" on Windows.
    ''' </summary>
    Private Sub btnRegSeparator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegSeparator.Click
        If rbRegIntegerType.Checked = True Then
            Exit Sub
        End If
        Select Case LastFocus
            Case FocusOn.Key
                If tbRegKey.SelectionLength > 0 Then
                    tbRegKey.SelectedText = path.DirectorySeparatorChar
                Else
                    tbRegKey.Text += path.DirectorySeparatorChar
                End If
            Case FocusOn.Name
                If tbRegName.SelectionLength > 0 Then
                    tbRegName.SelectedText = path.DirectorySeparatorChar
                Else
                    tbRegName.Text += path.DirectorySeparatorChar
                End If
            Case FocusOn.Value
                If tbRegValue.SelectionLength > 0 Then
                    tbRegValue.SelectedText = path.DirectorySeparatorChar
                Else
                    tbRegValue.Text += path.DirectorySeparatorChar
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Inserts the fixed word "Software", the usual first component of a per-product registry key
    ''' path.
    ''' </summary>
    Private Sub btnRegSoftware_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegSoftware.Click
        If rbRegIntegerType.Checked = True Then
            Exit Sub
        End If
        Select Case LastFocus
            Case FocusOn.Key
                If tbRegKey.SelectionLength > 0 Then
                    tbRegKey.SelectedText = "Software"
                Else
                    tbRegKey.Text += "Software"
                End If
            Case FocusOn.Name
                If tbRegName.SelectionLength > 0 Then
                    tbRegName.SelectedText = "Software"
                Else
                    tbRegName.Text += "Software"
                End If
            Case FocusOn.Value
                If tbRegValue.SelectionLength > 0 Then
                    tbRegValue.SelectedText = "Software"
                Else
                    tbRegValue.Text += "Software"
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Clears the editor and restores the normal button states, which also abandons a pending
    ''' Modify; ImportBtnState brings back the import button state saved when Modify began.
    ''' </summary>
    Private Sub btnRegDiscard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegDiscard.Click
        combRegRoot.Text() = ""
        tbRegKey.Text() = ""
        tbRegName.Text() = ""
        tbRegValue.Text() = ""
        btnRegReplace.Enabled = False
        btnRegAdd.Enabled = True
        btnRegModify.Enabled = True
        btnRegRemove.Enabled = True
        btnRegImport.Enabled = ImportBtnState
    End Sub

    ''' <summary>
    ''' Appends a row without validation, so empty fields are stored as empty subitems. The order of
    ''' subitems (key, name, type flag, value) must match the indexes read by btnRegModify,
    ''' btnRegReplace and CompleteRegistryManifest.
    ''' </summary>
    Private Sub btnRegAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegAdd.Click
        lvRegEntries.Items.Add(combRegRoot.Text())
        lvRegEntries.Items(lvRegEntries.Items.Count - 1).SubItems.Add(tbRegKey.Text())
        lvRegEntries.Items(lvRegEntries.Items.Count - 1).SubItems.Add(tbRegName.Text())
        If rbRegStringType.Checked = True Then
            ' "S" and "I" are the only flags written; CompleteRegistryManifest treats anything
            ' other than "S" as an integer.
            lvRegEntries.Items(lvRegEntries.Items.Count - 1).SubItems.Add("S")
        Else
            lvRegEntries.Items(lvRegEntries.Items.Count - 1).SubItems.Add("I")
        End If
        lvRegEntries.Items(lvRegEntries.Items.Count - 1).SubItems.Add(tbRegValue.Text())
    End Sub

    ''' <summary>
    ''' Loads the first selected row into the editor and enters edit mode, in which only Replace
    ''' stays enabled until Replace or Discard ends it.
    ''' </summary>
    Private Sub btnRegModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegModify.Click
        If lvRegEntries.SelectedItems.Count < 1 Then
            Exit Sub
        End If
        ' The index is saved instead of the item so that Replace writes back to the same position;
        ' Remove is disabled below, which keeps the index valid while editing.
        lvRegSelected = lvRegEntries.SelectedIndices.Item(0)
        Debug.WriteLine("Saved index: " & lvRegSelected)
        combRegRoot.Text = lvRegEntries.SelectedItems.Item(0).Text
        tbRegKey.Text = lvRegEntries.SelectedItems.Item(0).SubItems.Item(1).Text
        tbRegName.Text = lvRegEntries.SelectedItems.Item(0).SubItems.Item(2).Text
        If lvRegEntries.SelectedItems.Item(0).SubItems.Item(3).Text = "S" Then
            rbRegStringType.Checked = True
        Else
            rbRegIntegerType.Checked = True
        End If
        tbRegValue.Text = lvRegEntries.SelectedItems.Item(0).SubItems.Item(4).Text
        btnRegReplace.Enabled = True
        btnRegModify.Enabled = False
        btnRegAdd.Enabled = False
        btnRegRemove.Enabled = False
        ' The import state is captured before the button is disabled, so that Replace or Discard
        ' can restore it afterwards.
        ImportBtnState = btnRegImport.Enabled
        btnRegImport.Enabled = False
    End Sub

    ''' <summary>
    ''' Writes the editor fields back into the row at lvRegSelected and leaves edit mode; it assumes
    ''' Modify ran first, because only Modify sets lvRegSelected.
    ''' </summary>
    Private Sub btnRegReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegReplace.Click
        lvRegEntries.Items.Item(lvRegSelected).Text = combRegRoot.Text
        lvRegEntries.Items.Item(lvRegSelected).SubItems.Item(1).Text = tbRegKey.Text
        lvRegEntries.Items.Item(lvRegSelected).SubItems.Item(2).Text = tbRegName.Text
        If rbRegIntegerType.Checked = True Then
            lvRegEntries.Items.Item(lvRegSelected).SubItems.Item(3).Text = "I"
        Else
            lvRegEntries.Items.Item(lvRegSelected).SubItems.Item(3).Text = "S"
        End If
        lvRegEntries.Items.Item(lvRegSelected).SubItems.Item(4).Text = tbRegValue.Text
        btnRegReplace.Enabled = False
        btnRegAdd.Enabled = True
        btnRegModify.Enabled = True
        btnRegRemove.Enabled = True
        btnRegImport.Enabled = ImportBtnState
    End Sub

    ''' <summary>
    ''' A disabled Modify button is what marks edit mode here; re-selecting the saved row pulls the
    ''' highlight back whenever the user clicks a different row.
    ''' </summary>
    Private Sub lvRegEntries_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvRegEntries.SelectedIndexChanged
        'We don't want the user to change selection or value of the item we are currently updating
        If btnRegModify.Enabled = False Then
            lvRegEntries.Items(lvRegSelected).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' Removes only the first selected row, even when several rows are selected.
    ''' </summary>
    Private Sub btnRegRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegRemove.Click
        If lvRegEntries.SelectedItems.Count < 1 Then
            Exit Sub
        End If
        lvRegEntries.Items.Item(lvRegEntries.SelectedIndices(0)).Remove()
    End Sub

    ''' <summary>
    ''' In integer mode, any key that is neither a digit nor a control key such as backspace is
    ''' swallowed and a message is shown.
    ''' </summary>
    Private Sub tbRegValue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbRegValue.KeyPress
        If rbRegIntegerType.Checked = True Then
            If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
                MsgBox("Integer value type is selected.")
            End If
        End If
    End Sub

#End Region 'Registry

#End Region 'Development Track Code

#Region " Finish menu item - Move files into staging area & write manifest "

    ''' <summary>
    ''' Checks run in order: the required general fields, then Tab2Done for the install-files tab,
    ''' then the file copy. Any failure shows a message and returns, and files already copied stay
    ''' in the staging folder.
    ''' </summary>
    Private Sub FinishOff() Handles mnuFileGenerateManifest.Click
        If tbGenCompany.Text = "" Or tbGenProduct.Text = "" Or tbGenSetupLocation.Text = "" Then
            MsgBox("Some of the required fields are left blank. Please complete 'Configure Setup' tab.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If Tab2Done = False Then
            MsgBox("There are no deployment files. Please complete 'Install Files' tab.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' MoveSetupFiles must run before the manifest steps. It appends the uninstaller rows to
        ' lvInstallFiles and sets SetupFolder and pi's general fields, which CompleteFilesManifest
        ' and WriteManifest then read.
        If MoveSetupFiles() = False Then
            Exit Sub
        End If
        CompleteFilesManifest()
        CompleteRegistryManifest()
        WriteManifest()
        ' After this message the End statement stops the process at once, so the form's closing
        ' events do not run and the caller gets no control back.
        MsgBox("Setup 'setup.exe' has completed successfully. It's ready to test it from the staging folder, then ZIP & SHIP.", MsgBoxStyle.Exclamation)
        End
    End Sub

#End Region 'Finish menu item

#Region " Next Button Clicks"

#Region " Install Files Button Clicks"

    ''' <summary>
    ''' Puts "X" in the desktop column (subitem 1) of every selected row; CompleteFilesManifest
    ''' turns exactly "X" into Desktop = True.
    ''' </summary>
    Private Sub ctxMenuPlaceOnDesktop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxMenuPlaceOnDesktop.Click
        If lvInstallFiles.SelectedItems.Count < 1 Then
            Exit Sub
        End If
        Dim li As ListViewItem
        For Each li In lvInstallFiles.SelectedItems
            li.SubItems(1).Text = "X"
        Next
    End Sub

    ''' <summary>
    ''' Puts "X" in the start-menu column (subitem 2) of every selected row, which becomes StartMenu
    ''' = True in the manifest.
    ''' </summary>
    Private Sub ctxMenuAddToStartMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxMenuAddToStartMenu.Click
        If lvInstallFiles.SelectedItems.Count < 1 Then
            Exit Sub
        End If
        Dim li As ListViewItem
        For Each li In lvInstallFiles.SelectedItems
            li.SubItems(2).Text = "X"
        Next
    End Sub

    ''' <summary>
    ''' Puts "X" in the service column (subitem 3) of every selected row, which becomes
    ''' InstallAsWindowsService = True in the manifest.
    ''' </summary>
    Private Sub ctxMenuWindowService_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxMenuWindowService.Click
        If lvInstallFiles.SelectedItems.Count < 1 Then
            Exit Sub
        End If
        Dim li As ListViewItem
        For Each li In lvInstallFiles.SelectedItems
            li.SubItems(3).Text = "X"
        Next
    End Sub

#End Region 'Install Files Control Clicks

#End Region

#Region " Move setup files to staging area - Configurator and uninstall required files "

    ''' <summary>
    ''' Adds a row for a file placed under the install folder, with icon index 3 and a LightCoral
    ''' background. The four subitems keep the five-column layout that CompleteFilesManifest reads.
    ''' For example, ListSetupFiles("Uninstaller\Uninstall.exe", True) gives "[User Install
    ''' Folder]\Uninstaller\Uninstall.exe" with the start-menu column marked.
    ''' </summary>
    Private Sub ListSetupFiles(ByVal sfile As String, Optional ByVal startMenu As Boolean = False)
        lvInstallFiles.Items.Add("[User Install Folder]" & path.DirectorySeparatorChar & sfile)
        lvInstallFiles.Items.Item(lvInstallFiles.Items.Count - 1).ImageIndex = 3
        lvInstallFiles.Items.Item(lvInstallFiles.Items.Count - 1).BackColor = Color.LightCoral
        lvInstallFiles.Items.Item(lvInstallFiles.Items.Count - 1).SubItems.Add("")
        If startMenu = True Then
            lvInstallFiles.Items.Item(lvInstallFiles.Items.Count - 1).SubItems.Add("X")
        Else
            lvInstallFiles.Items.Item(lvInstallFiles.Items.Count - 1).SubItems.Add("")
        End If
        lvInstallFiles.Items.Item(lvInstallFiles.Items.Count - 1).SubItems.Add("")
        lvInstallFiles.Items.Item(lvInstallFiles.Items.Count - 1).SubItems.Add("")
    End Sub

    ''' <summary>
    ''' Returns False at the first failed or cancelled copy, so FinishOff stops before writing a
    ''' manifest. The steps run in order: copy the general-tab files, copy the support DLLs and
    ''' build outputs, move Installer.exe out, copy the uninstaller files and list their rows, and
    ''' fill pi.
    ''' </summary>
    Private Function MoveSetupFiles() As Boolean
        'Move files into deployment package
        SetupFolder = StagingFolder & path.DirectorySeparatorChar & "SetupDirector"
        ' SetupFolder and UninstallDestination are form fields, and WriteManifest reads
        ' SetupFolder later. For example, StagingFolder "C:\Pkg\Staging" gives
        ' "C:\Pkg\Staging\SetupDirector" and "C:\Pkg\Staging\Uninstaller".
        UninstallDestination = StagingFolder & path.DirectorySeparatorChar & "Uninstaller"
        If tbGenSetupLocation.Text <> "" Then
            ' Optional files are copied only when their box is filled; FinishOff has already
            ' required the setup location to be non-empty.
            If CopyFileToDestination(tbGenSetupLocation.Text, SetupFolder) = False Then Return False
        End If
        If tbGenBgmFile.Text <> "" Then
            If CopyFileToDestination(tbGenBgmFile.Text, SetupFolder) = False Then Return False
        End If
        If tbGenLogoImage.Text <> "" Then
            If CopyFileToDestination(tbGenLogoImage.Text, SetupFolder) = False Then Return False
        End If
        If tbGenSetupImage.Text <> "" Then
            If CopyFileToDestination(tbGenSetupImage.Text, SetupFolder) = False Then Return False
        End If
        If tbGenLicenseFile.Text <> "" Then
            If CopyFileToDestination(tbGenLicenseFile.Text, SetupFolder) = False Then Return False
        End If

        'Add Configurator99.exe file into deployment package
        Dim SetupDir As String = Path.GetDirectoryName(tbGenSetupLocation.Text)
        ' SetupDir is the folder of the chosen setup executable. The SHDocVw interop assemblies
        ' and SetUpManifest.dll are always taken from beside it, so if one cannot be opened the
        ' whole packaging run returns False.
        If CopyFileToDestination(SetupDir & "\AxInterop.SHDocVw.dll", SetupFolder) = False Then Return False
        If CopyFileToDestination(SetupDir & "\Interop.SHDocVw.dll", SetupFolder) = False Then Return False
        If CopyFileToDestination(SetupDir & "\SetUpManifest.dll", SetupFolder) = False Then Return False

        ' Configurator99.exe, its WSH interop and Installer.exe are read from the
        ' Configurator99\bin folder under SolutionFolder.
        Dim Configurator99Dir As String = SolutionFolder & "\Configurator99\bin"
        If CopyFileToDestination(Configurator99Dir & "\Configurator99.exe", SetupFolder) = False Then Return False
        If CopyFileToDestination(Configurator99Dir & "\Interop.IWshRuntimeLibrary.dll", SetupFolder) = False Then Return False
        If CopyFileToDestination(Configurator99Dir & "\Installer.exe", SetupFolder) = False Then Return False
        ' GetParent(DestinationDir) is called only to decide whether the separator gets appended.
        ' For example, staging "C:\Work\Pkg\Staging" gives "C:\Work\Pkg\", so the installer lands
        ' beside the staging folder. If DestinationDir is a drive root, GetParent returns Nothing,
        ' FullName throws, and the name below is joined directly onto DestinationDir.
        Dim DestinationDir As String = Directory.GetParent(StagingFolder).FullName 'i.e. One directory above staging folder
        Try
            Dim SolutionParentDir As String = Directory.GetParent(DestinationDir).FullName 'Last directory must be solution folder. i.e. 'Install Wizard Project'
            DestinationDir = DestinationDir & path.DirectorySeparatorChar
        Catch ex As Exception
            'Ignore exception and place file in the staging folder
        End Try

        ' Installer.exe was copied into SetupFolder above and is now moved rather than copied.
        ' SetupDirector ends up without it, and for product "MyApp" the file "Install_MyApp.exe"
        ' sits in DestinationDir.
        Dim SetupExeFilePath As String = SetupFolder & "\Installer.exe"
        Dim SFileMoved As String = DestinationDir & "Install_" & tbGenProduct.Text & ".exe"
        ' An existing target is deleted after a notice that offers no cancel, because File.Move
        ' throws if the destination file already exists.
        If File.Exists(SFileMoved) Then
            MsgBox("'" & SFileMoved & "' aleardy exists. It will be overwritten.")
            File.Delete(SFileMoved)
        End If
        File.Move(SetupExeFilePath, SFileMoved)

        'Add uninstall.exe file into uninstall folder
        If rbGenUninstall.Checked = True Then
            ' The uninstaller folder receives Uninstall.exe plus the same SetUpManifest.dll and
            ' WSH interop used by the setup, matching the rows listed after them.
            Dim UninstallerDir As String = SolutionFolder & "\Uninstall\bin"
            If CopyFileToDestination(UninstallerDir & "\Uninstall.exe", UninstallDestination) = False Then Return False
            If CopyFileToDestination(SetupDir & "\SetUpManifest.dll", UninstallDestination) = False Then Return False
            If CopyFileToDestination(Configurator99Dir & "\Interop.IWshRuntimeLibrary.dll", UninstallDestination) = False Then Return False
            'Add Uninstall.exe file into file list
            ' These rows only add entries to the manifest's file list, and only once every copy has
            ' succeeded, so a Finish run again after a failed one lists them once.
            ListSetupFiles("Uninstaller\Uninstall.exe", True)
            ListSetupFiles("Uninstaller\SetUpManifest.dll")
            ListSetupFiles("Uninstaller\Interop.IWshRuntimeLibrary.dll")
            ListSetupFiles("Uninstaller\Setup.manifest")
        End If
        ' pi is the shared ProductInfo that WriteManifest serializes later; its general fields are
        ' filled only here, after every copy has succeeded.
        pi.Company = tbGenCompany.Text
        pi.Product = tbGenProduct.Text
        pi.Version = tbGenVersion.Text
        pi.Edition = tbGenEdition.Text
        ' Branding and licence paths are rewritten to their install-time location as "[User
        ' Install Folder]\SetupDirector\" plus the bare file name. For example, "D:\art\bg.jpg"
        ' becomes "[User Install Folder]\SetupDirector\bg.jpg". An empty box leaves its field empty.
        pi.BackGroundImage = If(tbGenBgmFile.Text = "", "", "[User Install Folder]\SetupDirector" & path.DirectorySeparatorChar & path.GetFileName(tbGenBgmFile.Text))
        pi.LogoImage = If(tbGenLogoImage.Text = "", "", "[User Install Folder]\SetupDirector" & path.DirectorySeparatorChar & path.GetFileName(tbGenLogoImage.Text))
        pi.SetupImage = If(tbGenSetupImage.Text = "", "", "[User Install Folder]\SetupDirector" & path.DirectorySeparatorChar & path.GetFileName(tbGenSetupImage.Text))
        pi.SetupMessage = tbGenSetupMessage.Text
        pi.LicenseAgreement = If(tbGenLicenseFile.Text = "", "", "[User Install Folder]\SetupDirector" & path.DirectorySeparatorChar & path.GetFileName(tbGenLicenseFile.Text))
        If cbFilPause.Checked = True Then
            pi.PauseBatch = True
        Else
            pi.PauseBatch = False
        End If
        If cbxRebootWindows.Checked = True Then
            pi.RebootRequired = True
        Else
            pi.RebootRequired = False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Copies a file into dest under its own name and returns False when the user declines an
    ''' overwrite or a file cannot be opened or copied; callers stop packaging on False.
    ''' </summary>
    Public Function CopyFileToDestination(ByVal fileToCopy As String, ByVal dest As String) As Boolean
        Dim FromStream, ToStream As Stream
        Dim fname As String = Path.GetFileName(fileToCopy)
        Dim DestinationFolder As String = dest & path.DirectorySeparatorChar
        Dim DestinationName As String = DestinationFolder & fname
        ' Directory.CreateDirectory also creates any missing parent folders, so SetupDirector and
        ' Uninstaller appear with the first copy into them.
        If Not Directory.Exists(dest) Then
            Directory.CreateDirectory(dest)
        End If
        ' Cancel aborts the whole package through the caller's False check; OK falls through, and
        ' FileMode.Create then truncates the existing file.
        If File.Exists(DestinationName) Then
            If MsgBox(fname & " is already in '" & dest & "' OK to overwrite?", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                Return False
            End If
        End If
        Try            'Try to open the files
            ' The source is opened first, so a missing or locked source goes to the outer Catch
            ' before any destination file is created or truncated.
            FromStream = File.Open(fileToCopy, FileMode.Open, FileAccess.Read)
            ToStream = File.Open(DestinationName, FileMode.Create, FileAccess.Write)
            Try
                CopyData(FromStream, ToStream) 'Do the copy
            Catch e As Exception  'Report problems
                MsgBox("Copy Error" & e.Message)
                Return False
            Finally  'Close files
                FromStream.Close()
                ToStream.Close()
            End Try
        Catch ex As Exception
            ' Either stream may still be Nothing, depending on which Open failed, so only the
            ' streams that were opened are closed.
            If Not FromStream Is Nothing Then FromStream.Close()
            If Not ToStream Is Nothing Then ToStream.Close()
            MsgBox("File Open Error" & ex.Message)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Copies in chunks until Read returns 0, which marks the end of the stream. Each Write uses
    ''' NumRead, so a final partial chunk is written exactly. ByteBuf(BufSize) has an upper bound of
    ''' 4096, that is 4097 bytes, but each Read asks for at most 4096. A read or write error is shown
    ''' and passed on to CopyFileToDestination.
    ''' </summary>
    Private Sub CopyData(ByVal FromStream As Stream, ByVal ToStream As Stream)
        Dim BufSize As Integer = 4096
        Dim ByteBuf(BufSize) As Byte
        Dim NumRead As Integer
        Try
            'Keep reading while we're getting data
            NumRead = FromStream.Read(ByteBuf, 0, BufSize)
            Do Until NumRead = 0
                ToStream.Write(ByteBuf, 0, NumRead) 'Actually write the file here
                NumRead = FromStream.Read(ByteBuf, 0, BufSize) 'Read more from From-File
            Loop
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "-C")
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Turns every row of lvInstallFiles, including the uninstaller rows added by MoveSetupFiles,
    ''' into an InstallFile on pi. The row text serves as both ID and path. A flag is true only for
    ''' exactly "X". For example, a row marked in columns 1 and 2 gets Desktop and StartMenu true
    ''' and the other two flags false.
    ''' </summary>
    Private Sub CompleteFilesManifest()
        Dim li As ListViewItem
        For Each li In lvInstallFiles.Items
            Dim fle As New SetUpManifest.InstallFile
            fle.ID = li.Text
            fle.InstallFilePath = li.Text
            If li.SubItems(1).Text = "X" Then
                fle.Desktop = True
            Else
                fle.Desktop = False
            End If
            If li.SubItems(2).Text = "X" Then
                fle.StartMenu = True
            Else
                fle.StartMenu = False
            End If
            If li.SubItems(3).Text = "X" Then
                fle.InstallAsWindowsService = True
            Else
                fle.InstallAsWindowsService = False
            End If
            If li.SubItems(4).Text = "X" Then
                fle.RegisterAsComPlus = True
            Else
                fle.RegisterAsComPlus = False
            End If
            pi.AddInstallFile(fle)
        Next
    End Sub

    ''' <summary>
    ''' Maps each registry row to a RegistryKey, with the root text as its ID; ValueType True means
    ''' a string value and False means a DWORD.
    ''' </summary>
    Private Sub CompleteRegistryManifest()
        Dim li As ListViewItem
        For Each li In lvRegEntries.Items
            Dim reg As New SetUpManifest.RegistryKey
            reg.ID = li.SubItems(0).Text
            reg.Key = li.SubItems(1).Text
            reg.FieldName = li.SubItems(2).Text
            If li.SubItems(3).Text = "S" Then
                reg.ValueType = True
                reg.StringValue = li.SubItems(4).Text
            Else
                reg.ValueType = False
                Try
                    ' Text that CInt cannot convert is stored as 0, for example an empty value or
                    ' "3000000000", which is above Integer.MaxValue.
                    reg.DwordValue = CInt(li.SubItems(4).Text)
                Catch ex As Exception
                    reg.DwordValue = 0
                End Try
            End If
            pi.AddRegistryKey(reg)
        Next
    End Sub

    ''' <summary>
    ''' TestRun is cleared before saving. XmlSerializer writes pi to SetupFolder\Setup.manifest, and
    ''' FileMode.Create replaces any existing manifest there.
    ''' </summary>
    Private Sub WriteManifest()
        pi.TestRun = False
        Dim Xml As New XmlSerializer(GetType(SetUpManifest.ProductInfo))
        'Save the file
        Dim fs As New FileStream(SetupFolder & "\Setup.manifest", FileMode.Create)
        Xml.Serialize(fs, pi)
        fs.Close()
    End Sub

#End Region ' Move setup files to staging area & write manifest

#Region " Menu Item Code "

    ''' <summary>
    ''' Serves both the enter-licence and view-licence menu items. bossForm gives the Register
    ''' dialog a reference back to this form, and ShowDialog blocks until the dialog closes.
    ''' </summary>
    Private Sub mnuRegEnterLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRegEnterLicense.Click, mnuRegViewLicense.Click
        Dim RegisterSoftware As New Register
        RegisterSoftware.bossForm = Me
        RegisterSoftware.ShowDialog()
    End Sub

#Region " Get Started "

    ''' <summary>
    ''' Keeps the two radio buttons opposite each other and pi.IncludeUninstall in step. Changing
    ''' the other button raises its own CheckedChanged, which sets the same values again, so the
    ''' pair settles after one round. MoveSetupFiles reads rbGenUninstall directly.
    ''' </summary>
    Private Sub rbGenUninstall_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbGenUninstall.CheckedChanged
        If rbGenUninstall.Checked = True Then
            rbGenNoUninstall.Checked = False
            pi.IncludeUninstall = True
        Else
            rbGenNoUninstall.Checked = True
            pi.IncludeUninstall = False
        End If
    End Sub

    ''' <summary>
    ''' Mirror of rbGenUninstall_CheckedChanged, so whichever button the user clicks leaves both
    ''' buttons and pi.IncludeUninstall consistent.
    ''' </summary>
    Private Sub rbGenNoUninstall_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbGenNoUninstall.CheckedChanged
        If rbGenNoUninstall.Checked = True Then
            rbGenUninstall.Checked = False
            pi.IncludeUninstall = False
        Else
            rbGenUninstall.Checked = True
            pi.IncludeUninstall = True
        End If
    End Sub

#End Region 'Get Started

#End Region 'Menu Item Code

End Class
