' Each fact gets its own class instance, so the constructor builds and shows a fresh Form1 per
' test and Dispose throws it away, leaving no form state shared between facts. Tests drive the
' form through its controls' PerformClick and fields, reach unwired handlers by reflection through
' CallPrivate, and read the list views back as strings through Rows and RegRow. Any box or dialog
' a click opens is answered by an Answerer, whose steps are used in the order the boxes appear, so
' the order of steps must match the order of clicks.
Imports System.Drawing
Imports System.Reflection
Imports Driver

''' <summary>
''' SetUpSetUp's Form1 made and shown here, as Main makes it, for the jobs and rules that do not
''' depend on where the program lies; its message boxes and dialogs are answered by an Answerer.
''' </summary>
Public Class AuthoringToolFormTests
    Implements IDisposable

    Private ReadOnly f As New SetUpSetUp.Form1

    Public Sub New()
        f.Show()
        ' Handles the messages Show queued before a test starts clicking.
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        f.Dispose()
    End Sub

    ''' <summary>Calls a handler or routine of the form that no control reaches from here.</summary>
    Private Sub CallPrivate(ByVal name As String, ByVal ParamArray args() As Object)
        ' Only non-public instance methods are searched; handlers get two Nothing arguments for
        ' sender and e, routines such as CompleteFilesManifest get an empty argument array.
        GetType(SetUpSetUp.Form1).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, args)
    End Sub

    Private Function Rows() As String()
        ' First-column text of each install row in list order, e.g. "[User Install
        ' Folder]\SetupDirector/Setup.exe" for a pinned row.
        Return f.lvInstallFiles.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
    End Function

    Private Function RegRow(ByVal index As Integer) As String
        ' Joins every subitem, the root included, so an empty name shows as two adjacent bars, as
        ' in "HKEY_LOCAL_MACHINE|SOFTWARE\Co\Prod||S|".
        Return String.Join("|", f.lvRegEntries.Items(index).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
    End Function

    ''' <summary>A staging folder of a.exe, b.txt, sub/c.dll and sub/d.xyz.</summary>
    Private Shared Function NewStaging() As String
        Dim staging As String = NewFolder()
        For Each name As String In {"a.exe", "b.txt", "sub/c.dll", "sub/d.xyz"}
            NewFile(Path.Combine(staging, name))
        Next
        Return staging
    End Function

    <Fact>
    Public Sub A2_GeneralTabBrowsesPinnedRowsHelpAndUninstallerPair()
        Dim folder As String = NewFolder()
        Dim other As String = NewFile(Path.Combine(folder, "Other.exe"))
        Dim htm As String = NewFile(Path.Combine(folder, "License.htm"))
        ' The two paths answer the two open-file dialogs in click order: Setup.exe for the setup
        ' browse, License.txt for the licence browse.
        Using New Answerer(NewFile(Path.Combine(folder, "Setup.exe")), NewFile(Path.Combine(folder, "License.txt")))
            f.btnGenBrowseSetup.PerformClick()
            f.btnGenBrowseLicense.PerformClick()
        End Using
        Assert.Equal({"[User Install Folder]\SetupDirector/Setup.exe", "[User Install Folder]\SetupDirector/License.txt"}, Rows())
        ' Icon index 2 stands for .exe and 4 for .txt, the same mapping A5 checks on staged rows.
        Assert.Equal({2, 4}, f.lvInstallFiles.Items.Cast(Of ListViewItem).Select(Function(i) i.ImageIndex))
        ' A mark on the pinned Setup row must be gone after the next browse rewrites that row.
        f.lvInstallFiles.Items(0).SubItems(1).Text = "X"
        Using New Answerer(other, htm)
            f.btnGenBrowseSetup.PerformClick()
            f.btnGenBrowseLicense.PerformClick()
        End Using
        Assert.Equal({"[User Install Folder]\SetupDirector/Other.exe", "[User Install Folder]\SetupDirector/License.htm"}, Rows())
        ' A .htm licence takes icon 5 instead of the .txt icon 4.
        Assert.Equal(5, f.lvInstallFiles.Items(1).ImageIndex)
        Assert.Equal("", f.lvInstallFiles.Items(0).SubItems(1).Text)
        Assert.All(f.lvInstallFiles.Items.Cast(Of ListViewItem), Sub(i) Assert.Equal(Color.LightCoral, i.BackColor))
        Assert.Equal(other, f.tbGenSetupLocation.Text)
        Assert.Equal(htm, f.tbGenLicenseFile.Text)

        ' Calling the GotFocus handler directly sets only the help label, without moving focus.
        CallPrivate("btnGenBrowseLogo_GotFocus", Nothing, Nothing)
        Assert.Equal("Select your logo image file. If you don't have a logo, select 'logo_blank.gif'.", f.LabelTab1Help.Text)
        ' The two radio buttons exclude each other and each one writes pi.IncludeUninstall.
        f.rbGenNoUninstall.Checked = True
        Assert.False(f.rbGenUninstall.Checked)
        Assert.False(f.pi.IncludeUninstall)
        f.rbGenUninstall.Checked = True
        Assert.False(f.rbGenNoUninstall.Checked)
        Assert.True(f.pi.IncludeUninstall)
    End Sub

    <Fact>
    Public Sub A4_MovingBetweenTabsChecksFieldsFilesAndMainApplication()
        ' Steps in order: three OKs for the required-fields, no-selected-files and
        ' no-deployment-files warnings, the staging path for the folder dialog, then No and Yes
        ' for the two main-application questions.
        Using a As New Answerer("OK", "OK", "OK", NewStaging(), "No", "Yes")
            f.mnuFileOpenFileTab.PerformClick()
            f.tbGenCompany.Text = "Co"
            f.tbGenProduct.Text = "Prod"
            f.Button1.PerformClick()
            ' With company and product filled, Continue on the General tab moves to the Files tab.
            Assert.Same(f.tabFiles, f.TabControl1.SelectedTab)
            f.mnuFileOpenRegistryTab.PerformClick()
            ' File > Generate Manifest checks as Continue on the Registry tab does.
            f.mnuFileGenerateManifest.PerformClick()
            f.btnFilCreateStagingFolder.PerformClick()
            ' Files exist but no main application is set; the "No" answer keeps the Files tab
            ' selected.
            f.Button1.PerformClick()
            Assert.Same(f.tabFiles, f.TabControl1.SelectedTab)
            ' The same question again, answered "Yes", lets the Registry tab open.
            f.mnuFileOpenRegistryTab.PerformClick()
            Assert.Same(f.tabRegistry, f.TabControl1.SelectedTab)
            Assert.Equal({"Please complete required fields before advancing to the next tab.", "Deployment files have not been selected.",
                "There are no deployment files. Please complete 'Install Files' tab.",
                "Main application has not been set. Do you want to proceed without setting the main application?",
                "Main application has not been set. Do you want to proceed without setting the main application?"}, a.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub A5_FilesTabListsTheStagingFolderAndMarksRows()
        f.TabControl1.SelectedTab = f.tabFiles
        ' "/" picked in the folder dialog is refused as a drive root, and no rows are added.
        Using a As New Answerer("/")
            f.btnFilCreateStagingFolder.PerformClick()
            Assert.Equal({"Staging folder cannot be a drive root path."}, a.Messages)
        End Using
        f.TabControl1.SelectedTab = f.tabGeneral
        Using New Answerer(NewFile(Path.Combine(NewFolder(), "Setup.exe")))
            f.btnGenBrowseSetup.PerformClick()
        End Using
        ' A second staging folder replaces the rows of the first; the pinned row stays.
        f.TabControl1.SelectedTab = f.tabFiles
        Using New Answerer(NewStaging(), NewStaging())
            f.btnFilCreateStagingFolder.PerformClick()
            f.btnFilCreateStagingFolder.PerformClick()
        End Using
        Dim sep As Char = Path.DirectorySeparatorChar
        ' The pinned Setup row from the General tab stays first after both staging folders.
        Assert.Equal("[User Install Folder]\SetupDirector" & sep & "Setup.exe", Rows()(0))
        ' Staged rows are compared after ordinal sorting, so the listing order of the folder does
        ' not matter; they use the platform separator, while the pinned row has the fixed
        ' "\SetupDirector/" prefix.
        Assert.Equal({"[User Install Folder]" & sep & "a.exe", "[User Install Folder]" & sep & "b.txt", "[User Install Folder]" & sep & "sub" & sep & "c.dll",
            "[User Install Folder]" & sep & "sub" & sep & "d.xyz"}, Rows().Skip(1).OrderBy(Function(r) r, StringComparer.Ordinal))
        Dim root As TreeNode = f.tvInstallFiles.Nodes(0)
        Assert.Equal("Staging Folder", root.Text)
        ' The subfolder is the root's last child, named with a leading separator.
        Assert.Equal(sep & "sub", root.Nodes(root.Nodes.Count - 1).Text)
        Dim icons As New Dictionary(Of String, Integer)
        For Each item As ListViewItem In f.lvInstallFiles.Items
            ' Keyed by extension, later rows overwrite earlier ones; the pinned Setup.exe shares
            ' .exe and icon 2 with a.exe, so nothing is lost.
            icons(Path.GetExtension(item.Text)) = item.ImageIndex
        Next
        ' Unknown extensions such as .xyz get icon 8; .dll gets 3.
        Assert.Equal({2, 4, 3, 8}, {icons(".exe"), icons(".txt"), icons(".dll"), icons(".xyz")})
        ' A row whose BackColor equals the list's own is mapped to Color.Empty, so the expectation
        ' does not depend on the list's default color.
        Assert.Equal({Color.LightCoral, Color.Empty, Color.PaleTurquoise}, f.lvInstallFiles.Items.Cast(Of ListViewItem).Take(3).Select(Function(i) If(i.BackColor = f.lvInstallFiles.BackColor, Color.Empty, i.BackColor)))

        ' Buttons mark the checked rows, the context menu the selected ones.
        Dim row As ListViewItem = f.lvInstallFiles.Items(1)
        ' Checked is set again before each click so every button finds the row checked, whatever
        ' the previous click left.
        For Each button As Button In {f.Button3, f.Button4, f.Button8, f.Button5}
            row.Checked = True
            button.PerformClick()
        Next
        ' Subitems 1 to 4 are the four mark columns; each button fills one of them with "X".
        Assert.Equal({"X", "X", "X", "X"}, row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Select(Function(s) s.Text))
        row.Checked = True
        f.Button6.PerformClick()
        Assert.Equal({"", "", "", ""}, row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Select(Function(s) s.Text))
        ' The context menu acts on the selected rows instead of the checked ones.
        row.Selected = True
        For Each item As MenuItem In {f.ctxMenuPlaceOnDesktop, f.ctxMenuAddToStartMenu, f.ctxMenuWindowService, f.ctxMenuCOMplus}
            item.PerformClick()
        Next
        Assert.Equal({"X", "X", "X", "X"}, row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Select(Function(s) s.Text))
        f.ctxMenuClearMarks.PerformClick()
        Assert.Equal({"", "", "", ""}, row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Select(Function(s) s.Text))
        f.ctxMenuMainApplication.PerformClick()
        Assert.Equal(row.Text, f.pi.MainApplication)
        ' Making a row the main application copies its text into pi.MainApplication and gives it
        ' icon 9.
        Assert.Equal(9, row.ImageIndex)
    End Sub

    <Fact>
    Public Sub A5_RowsPinnedBelowTheStagingRowsAreRewrittenAfterANewStagingFolder()
        ' Order matters here: staging first, then both pinned rows, then a second staging, so the
        ' pinned rows end up above the staged rows before they are rewritten.
        Dim folder As String = NewFolder()
        f.TabControl1.SelectedTab = f.tabFiles
        Using New Answerer(NewStaging())
            f.btnFilCreateStagingFolder.PerformClick()
        End Using
        f.TabControl1.SelectedTab = f.tabGeneral
        Using New Answerer(NewFile(Path.Combine(folder, "Setup.exe")), NewFile(Path.Combine(folder, "License.txt")))
            f.btnGenBrowseSetup.PerformClick()
            f.btnGenBrowseLicense.PerformClick()
        End Using
        f.TabControl1.SelectedTab = f.tabFiles
        Using New Answerer(NewStaging())
            f.btnFilCreateStagingFolder.PerformClick()
        End Using
        ' Snapshot of the staged rows below the two pinned ones, to prove the later browse leaves
        ' them untouched.
        Dim staged As String() = Rows().Skip(2).ToArray()
        f.TabControl1.SelectedTab = f.tabGeneral
        Using New Answerer(NewFile(Path.Combine(folder, "Other.exe")), NewFile(Path.Combine(folder, "License.htm")))
            f.btnGenBrowseSetup.PerformClick()
            f.btnGenBrowseLicense.PerformClick()
        End Using
        Assert.Equal({"[User Install Folder]\SetupDirector/Other.exe", "[User Install Folder]\SetupDirector/License.htm"}, Rows().Take(2))
        Assert.Equal(staged, Rows().Skip(2))
    End Sub

    <Fact>
    Public Sub A6_RegistryImportTurnsARegFileIntoEntries()
        f.TabControl1.SelectedTab = f.tabRegistry
        ' A key line, a string with doubled backslashes, a default value "@" and a hex dword.
        Dim reg As String = NewFile(Path.Combine(NewFolder(), "App.reg"), String.Join(vbCrLf, {"Windows Registry Editor Version 5.00", "",
            "[HKEY_LOCAL_MACHINE\SOFTWARE\Co\Prod]", """Path""=""C:\\Program Files\\Co""", "@=""Default""", """Count""=dword:0000001f", ""}))
        Using New Answerer(reg)
            f.btnRegImport.PerformClick()
        End Using
        ' The key line becomes its own entry with empty name and value, followed by one entry per
        ' value line.
        Assert.Equal(4, f.lvRegEntries.Items.Count)
        Assert.Equal("HKEY_LOCAL_MACHINE|SOFTWARE\Co\Prod||S|", RegRow(0))
        ' Doubled backslashes in the .reg string collapse to single ones.
        Assert.Equal("HKEY_LOCAL_MACHINE|SOFTWARE\Co\Prod|Path|S|C:\Program Files\Co", RegRow(1))
        ' "@" becomes an entry with an empty name.
        Assert.Equal("HKEY_LOCAL_MACHINE|SOFTWARE\Co\Prod||S|Default", RegRow(2))
        ' dword:0000001f is read as hex: 0x1f = 16 + 15 = 31, typed I.
        Assert.Equal("HKEY_LOCAL_MACHINE|SOFTWARE\Co\Prod|Count|I|31", RegRow(3))
    End Sub

    <Fact>
    Public Sub A7_InsertButtonsReplaceTheSelectionOrAppendButNotInIntegerMode()
        f.TabControl1.SelectedTab = f.tabRegistry
        f.tbGenCompany.Text = "New"
        f.tbGenProduct.Text = "Prod"
        f.tbRegKey.Text = "Software\Old\Old"
        ' GotFocus makes tbRegKey the box the insert buttons write into.
        CallPrivate("tbRegKey_GotFocus", Nothing, Nothing)
        ' "Software\" is 9 characters and "Old\" 4 more, so Select(13, 3) covers the last "Old",
        ' which the company name "New" replaces.
        f.tbRegKey.Select(13, 3)
        f.btnRegCompany.PerformClick()
        Assert.Equal("Software\Old\New", f.tbRegKey.Text)
        ' With an empty selection the separator and product buttons append at the end instead of
        ' inserting at the caret.
        f.tbRegKey.Select(0, 0)
        f.btnRegSeparator.PerformClick()
        f.btnRegProduct.PerformClick()
        Assert.Equal("Software\Old\New" & Path.DirectorySeparatorChar & "Prod", f.tbRegKey.Text)

        CallPrivate("tbRegValue_GotFocus", Nothing, Nothing)
        f.btnRegUserInstallDirectory.PerformClick()
        Assert.Equal("[User Install Folder]", f.tbRegValue.Text)
        ' In integer mode the Software button leaves the value unchanged.
        f.rbRegIntegerType.Checked = True
        f.btnRegSoftware.PerformClick()
        Assert.Equal("[User Install Folder]", f.tbRegValue.Text)
        Using a As New Answerer("OK")
            ' KeyPress rejects a letter by setting Handled, with one message box, and lets a digit
            ' through silently.
            Dim letter As New KeyPressEventArgs("a"c), digit As New KeyPressEventArgs("7"c)
            CallPrivate("tbRegValue_KeyPress", Nothing, letter)
            CallPrivate("tbRegValue_KeyPress", Nothing, digit)
            Assert.True(letter.Handled)
            Assert.False(digit.Handled)
            Assert.Equal({"Integer value type is selected."}, a.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub A7_EditorAddsModifiesReplacesDiscardsAndRemoves()
        f.TabControl1.SelectedTab = f.tabRegistry
        f.combRegRoot.Text = "HKEY_CURRENT_USER"
        f.tbRegKey.Text = "Software\Co"
        f.tbRegName.Text = "Name"
        f.tbRegValue.Text = "one"
        f.btnRegAdd.PerformClick()
        f.tbRegName.Text = "Other"
        f.btnRegAdd.PerformClick()
        Assert.Equal("HKEY_CURRENT_USER|Software\Co|Name|S|one", RegRow(0))

        f.lvRegEntries.Items(0).Selected = True
        ' Double-click loads the selected row into the editor and enables Replace alone, until
        ' Replace or Discard ends the edit.
        CallPrivate("lvRegEntries_DoubleClick", Nothing, Nothing)
        Assert.Equal({True, False, False, False, False}, {f.btnRegReplace.Enabled, f.btnRegModify.Enabled, f.btnRegAdd.Enabled, f.btnRegRemove.Enabled, f.btnRegImport.Enabled})
        Assert.Equal("Name", f.tbRegName.Text)
        f.rbRegIntegerType.Checked = True
        f.tbRegValue.Text = "5"
        f.btnRegReplace.PerformClick()
        Assert.Equal("HKEY_CURRENT_USER|Software\Co|Name|I|5", RegRow(0))
        Assert.Equal({False, True, True, True, True}, {f.btnRegReplace.Enabled, f.btnRegModify.Enabled, f.btnRegAdd.Enabled, f.btnRegRemove.Enabled, f.btnRegImport.Enabled})

        ' Discard after Modify clears all four fields and restores the normal button states.
        f.btnRegModify.PerformClick()
        f.btnRegDiscard.PerformClick()
        Assert.Equal({"", "", "", ""}, {f.combRegRoot.Text, f.tbRegKey.Text, f.tbRegName.Text, f.tbRegValue.Text})
        Assert.Equal({False, True, True, True, True}, {f.btnRegReplace.Enabled, f.btnRegModify.Enabled, f.btnRegAdd.Enabled, f.btnRegRemove.Enabled, f.btnRegImport.Enabled})
        ' Row 0 is still selected, so Remove deletes "Name" and leaves "Other".
        f.btnRegRemove.PerformClick()
        Assert.Equal(1, f.lvRegEntries.Items.Count)
        Assert.Equal("Other", f.lvRegEntries.Items(0).SubItems(2).Text)
    End Sub

    <Fact>
    Public Sub A8_ManifestRowsAndTheOverwriteQuestion()
        f.TabControl1.SelectedTab = f.tabRegistry
        ' The mark columns map in order to Desktop, StartMenu, InstallAsWindowsService and
        ' RegisterAsComPlus, as the assert after the manifest calls shows.
        f.lvInstallFiles.Items.Add("[User Install Folder]\app.exe").SubItems.AddRange({"X", "", "", "X"})
        f.combRegRoot.Text = "HKEY_LOCAL_MACHINE"
        f.rbRegIntegerType.Checked = True
        ' 3000000000 is above Int32.MaxValue, 2147483647; the manifest entry comes out as a
        ' non-string value with DwordValue 0.
        f.tbRegValue.Text = "3000000000"
        f.btnRegAdd.PerformClick()
        CallPrivate("CompleteFilesManifest")
        CallPrivate("CompleteRegistryManifest")
        ' Index 1 is read because the manifest arrays leave slot 0 empty.
        Dim file As SetUpManifest.InstallFile = f.pi.GetInstallFile(1)
        Assert.Equal({True, False, False, True}, {file.Desktop, file.StartMenu, file.InstallAsWindowsService, file.RegisterAsComPlus})
        Assert.False(f.pi.GetRegistryKey(1).ValueType)
        Assert.Equal(0, f.pi.GetRegistryKey(1).DwordValue)

        Dim source As String = NewFile(Path.Combine(NewFolder(), "a.txt"), "new")
        Dim destination As String = NewFolder()
        Dim target As String = NewFile(Path.Combine(destination, "a.txt"), "old")
        ' "Cancel" declines the overwrite question, so the copy returns False and the old text
        ' stays; "OK" lets the second copy overwrite it.
        Using a As New Answerer("Cancel", "OK")
            Assert.False(f.CopyFileToDestination(source, destination))
            Assert.Equal("old", IO.File.ReadAllText(target))
            Assert.True(f.CopyFileToDestination(source, destination))
            Assert.Equal("new", IO.File.ReadAllText(target))
            Assert.StartsWith("a.txt is already in '" & destination & "' OK to overwrite?", a.Messages(0))
        End Using
    End Sub

    <Fact>
    Public Sub A9_RegistrationSavesAWrongNumberAsInvalidAndGivesBackTheMainWindow()
        ' The key is named as the code names it, so that Mono hands this test the same key object.
        Dim key As Microsoft.Win32.RegistryKey = Registry.LocalMachine.CreateSubKey("Software\torveVan\SetupDirector\")
        ' Both values are cleared so the form starts out unregistered.
        key.DeleteValue("UserName", False)
        key.DeleteValue("LicenseNumber", False)
        Dim output As New StringWriter
        ' Captures the "name=value" lines that the Answerer's "@?" steps print.
        Console.SetOut(output)
        ' "@" steps act on the topmost form that is not a box, here the registration dialog: print
        ' a label's visibility, type name and number, click Register, then OK its message box.
        Using a As New Answerer("@?labRegMessageNotYet.Visible", "@tbRegUserName=Tester", "@tbRegLicenseNumber=AB-77", "@btnRegRegister", "OK")
            f.mnuRegEnterLicense.PerformClick()
        End Using
        ' The main form is enabled again once the dialog has closed.
        Assert.True(f.Enabled)
        Assert.Equal("Tester", key.GetValue("UserName"))
        ' The number is stored as typed, even though it is invalid.
        Assert.Equal("AB-77", key.GetValue("LicenseNumber"))
        ' Acquire License opens the browser on the vendor address; it is closed before the dialog.
        Using a As New Answerer("@?labRegMessageInvalid.Visible", "@?llAcquireLicense.Visible", "@llAcquireLicense_LinkClicked", "@?AxWebBrowser1.Text",
                                "@Close", "@btnRegClose")
            ' The browser form opened by the link is the top form, so "@Close" closes it before
            ' "@btnRegClose" reaches the dialog.
            f.mnuRegViewLicense.PerformClick()
        End Using
        Assert.True(f.Enabled)
        ' The next start reads the stored number with letters as no licence.
        Using g As New SetUpSetUp.Form1
            g.Show()
            Assert.True(g.mnuBuyLicense.Enabled)
        End Using
        ' Console output goes back to standard output with AutoFlush, so later output is not held
        ' in a buffer.
        Console.SetOut(New StreamWriter(Console.OpenStandardOutput()) With {.AutoFlush = True})
        Assert.Contains("labRegMessageNotYet.Visible=True", output.ToString())
        Assert.Contains("labRegMessageInvalid.Visible=True" & Environment.NewLine & "llAcquireLicense.Visible=True", output.ToString())
        Assert.Contains("AxWebBrowser1.Text=This page cannot be displayed: http://www.vendor.example", output.ToString())
        ' Removed again so the next test or run starts unregistered.
        key.DeleteValue("UserName", False)
        key.DeleteValue("LicenseNumber", False)
    End Sub

    <Fact>
    Public Sub A10_BuyLicenseSaysToVisitThePageWithoutInternetExplorer()
        ' With no valid number stored, Buy License is enabled.
        Assert.True(f.mnuBuyLicense.Enabled)
        Using a As New Answerer("OK")
            f.mnuBuyLicense.PerformClick()
            Assert.Equal({"Cannot start Internet Explorer. Please start your browser and visit http://www.vendor.example/SetupDirector/."}, a.Messages)
        End Using
    End Sub

End Class
