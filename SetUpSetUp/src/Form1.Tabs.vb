Imports System.IO
Imports Microsoft.Win32
Imports System.Text.RegularExpressions
Imports System.Xml.Serialization
Imports SetUpManifest

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Derives folders from the startup path by walking up parents. For example, a startup folder
    ''' C:\Sol\Proj\bin gives ProjectFolder C:\Sol\Proj and SolutionFolder C:\Sol. That value later
    ''' produces the default setup location C:\Sol\Setup\bin\Setup.exe.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ProjectFolder = Directory.GetParent(Application.StartupPath).ToString
        SolutionFolder = Directory.GetParent(ProjectFolder).ToString
        LabelTab1Help.Text = "The Company/Product Suite and Product Name are required fields"


        PgmFolder = Application.StartupPath
        ' AppFolder is two levels above the startup folder, so it equals SolutionFolder by value.
        ' It is the base for the Sample Graphics and Sample Licenses folders that the browse
        ' dialogs open in.
        AppFolder = Directory.GetParent(Directory.GetParent(PgmFolder).ToString).ToString
        ' The placeholder token set here is the same text that BuildTree and the browse handlers
        ' put in front of every install-list row.
        pi.InstallationSource = "[User Install Folder]"
        'Get startup date & user info from corresponding locations in the registry
        Dim reg As Microsoft.Win32.RegistryKey
        Dim regLocal As Microsoft.Win32.RegistryKey = Registry.LocalMachine
        Dim iRegDate As String
        ' The key is opened writable. When it is missing, it is created and DateInstalled is
        ' stamped with the current time. As a result, only the first run records the date, and
        ' later runs read the stored value.
        reg = Registry.LocalMachine.OpenSubKey("Software\torveVan\SetupDirector\", True)
        If reg Is Nothing Then
            reg = regLocal.CreateSubKey("Software\torveVan\SetupDirector\")
            reg.SetValue("DateInstalled", Date.Now)
        End If
        iRegDate = reg.GetValue("DateInstalled")
        ' The defaults "not registered" and "0" apply when the values are absent, such as on a
        ' freshly created key; a stored number that is not an Int32 counts as 0.
        Me.pi.UserName = reg.GetValue("UserName", "not registered")
        Integer.TryParse(reg.GetValue("LicenseNumber", "0"), Me.pi.LicenseKey)
        ' The buy-licence menu is disabled only when the stored key equals the key that
        ' pi.GetLicenseKey computes from the stored user name.
        If pi.LicenseKey = pi.GetLicenseKey(pi.UserName) Then mnuBuyLicense.Enabled = False

        tbGenSetupLocation.Text = SolutionFolder & "\Setup\bin\Setup.exe"

    End Sub
    ''' <summary>
    ''' Copies the four identity fields into pi. btnGenShowSetup_Click repeats these same
    ''' assignments before it serializes pi.
    ''' </summary>
    Private Sub btnUpdateProductInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        pi.Company = tbGenCompany.Text
        pi.Product = tbGenProduct.Text
        pi.Version = tbGenVersion.Text
        pi.Edition = tbGenEdition.Text
    End Sub


    '*****************************
    '***** MENU PROCESSING *******
    '*****************************

    Private Sub mnuFileOpenGeneralTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpenGeneralTab.Click
        TabControl1.SelectedTab = tabGeneral
    End Sub

    ''' <summary>
    ''' Gates entry to the Files tab on company, product and setup location all being non-empty.
    ''' Tab1Done is set only when all three are filled.
    ''' </summary>
    Private Sub mnuFileOpenFileTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpenFileTab.Click
        '*** Validation check
        If tbGenCompany.Text = "" Or tbGenProduct.Text = "" Or tbGenSetupLocation.Text = "" Then
            MsgBox("Please complete required fields before advancing to the next tab.")
            Exit Sub
        End If
        Tab1Done = True
        TabControl1.SelectedTab = tabFiles
    End Sub

    Private Sub mnuFileOpenRegistryTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpenRegistryTab.Click
        '**************************************************************************
        '*** Validation check. Cannot proceed if user has not set product info
        '**************************************************************************
        If tbGenCompany.Text = "" Or tbGenProduct.Text = "" Or tbGenSetupLocation.Text = "" Then
            ' Tab1Done is recomputed from the current text rather than trusted from an earlier
            ' visit. Clearing a required field after reaching the Files tab therefore blocks the
            ' Registry tab again.
            Tab1Done = False
        Else
            Tab1Done = True
        End If
        If Not Tab1Done Then
            MsgBox("Please complete required fields before advancing to the next tab.")
            Exit Sub
        End If

        '***************************************************************
        '*** Validation check. Cannot proceed if user has not selected
        '*** any files to be copied.
        '***************************************************************
        If Not Tab2Done Then
            ' Tab2Done becomes True only when BuildTree finds at least one file under the staging
            ' folder. Picking a new staging folder resets it.
            MsgBox("Deployment files have not been selected.")
            Exit Sub
        End If

        '****************************************************
        '*** Validation check. User has to set main program.
        '****************************************************
        If pi.MainApplication Is Nothing Then
            ' A missing main application is only a warning. Answering Yes continues to the
            ' Registry tab, and only No stops here.
            Dim rslt As MsgBoxResult = MsgBox("Main application has not been set. Do you want to proceed without setting the main application?", MsgBoxStyle.YesNo)
            'If user selects "No", exit procedure. This will give the opportunity to set the main program
            If rslt = MsgBoxResult.No Then Exit Sub
        End If

        TabControl1.SelectedTab = tabRegistry

    End Sub

    '**********************************************************************
    '***** TAB 1 - PRODUCT INFO BUTTON HANDLERS ***************************
    '**********************************************************************

    Private Sub btnGenBrowseSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenBrowseSetup.Click
        ' FlagSetup holds the install-list row index for the setup program, and a negative value
        ' means no row exists yet. The first pick appends a LightCoral row, which RemoveLVI
        ' preserves when the staging folder changes. Later picks rewrite that same row and clear
        ' its four marker columns.
        With OpenFileDialog1
            .Filter = "Program files|*.exe"
            .InitialDirectory = Application.StartupPath
            If .ShowDialog = DialogResult.OK Then
                tbGenSetupLocation.Text = .FileName
                If FlagSetup < 0 Then
                    ' The row text is the token plus SetupDirector plus the file name only. For
                    ' example, picking D:\Build\Setup.exe gives "[User Install
                    ' Folder]\SetupDirector\Setup.exe".
                    lvInstallFiles.Items.Add("[User Install Folder]\SetupDirector" & Path.DirectorySeparatorChar & Path.GetFileName(.FileName))

                    lvInstallFiles.Items.Item(lvInstallFiles.Items.Count - 1).ImageIndex = 2
                    lvInstallFiles.Items.Item(lvInstallFiles.Items.Count - 1).BackColor = Color.LightCoral
                    ' These four empty subitems create columns 1 to 4, which the marker buttons
                    ' later fill with "X". Rewriting an existing row relies on these columns
                    ' already being present.
                    lvInstallFiles.Items.Item(lvInstallFiles.Items.Count - 1).SubItems.Add("")
                    lvInstallFiles.Items.Item(lvInstallFiles.Items.Count - 1).SubItems.Add("")
                    lvInstallFiles.Items.Item(lvInstallFiles.Items.Count - 1).SubItems.Add("")
                    lvInstallFiles.Items.Item(lvInstallFiles.Items.Count - 1).SubItems.Add("")
                    FlagSetup = lvInstallFiles.Items.Count - 1
                Else
                    lvInstallFiles.Items.Item(FlagSetup).Text = "[User Install Folder]\SetupDirector" & Path.DirectorySeparatorChar & Path.GetFileName(.FileName)
                    lvInstallFiles.Items.Item(FlagSetup).SubItems(1).Text = ""
                    lvInstallFiles.Items.Item(FlagSetup).SubItems(2).Text = ""
                    lvInstallFiles.Items.Item(FlagSetup).SubItems(3).Text = ""
                    lvInstallFiles.Items.Item(FlagSetup).SubItems(4).Text = ""
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Only the text box is set here. The path reaches pi when btnGenShowSetup_Click copies the
    ''' General tab fields.
    ''' </summary>
    Private Sub btnGenBrowseBG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenBrowseBG.Click
        With OpenFileDialog1
            .Filter = "Image files|*.jpg;*.jpeg;*.gif;*.png;*.tif;*.bmp|All files (*.*)|*.*"
            .InitialDirectory = AppFolder & Path.DirectorySeparatorChar & "Sample Graphics"
            If .ShowDialog = DialogResult.OK Then tbGenBgmFile.Text = .FileName
        End With
    End Sub

    Private Sub btnGenBrowseLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenBrowseLogo.Click
        With OpenFileDialog1
            .Filter = "Image files|*.jpg;*.jpeg;*.gif;*.png;*.tif;*.bmp|All files (*.*)|*.*"
            .InitialDirectory = AppFolder & Path.DirectorySeparatorChar & "Sample Graphics"
            If .ShowDialog = DialogResult.OK Then tbGenLogoImage.Text = .FileName
        End With
    End Sub

    Private Sub btnGenBrowseSetupImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenBrowseSetupImage.Click
        With OpenFileDialog1
            .Filter = "Image files|*.jpg;*.jpeg;*.gif;*.png;*.tif;*.bmp|All files (*.*)|*.*"
            .InitialDirectory = AppFolder & Path.DirectorySeparatorChar & "Sample Graphics"
            If .ShowDialog = DialogResult.OK Then tbGenSetupImage.Text = .FileName
        End With
    End Sub

    ''' <summary>
    ''' Follows the same pinned-row pattern as the setup browse, using FlagLicense. The icon is 4
    ''' for .txt and 5 otherwise, which matches BuildTree's mapping for .txt and .htm/.html files.
    ''' </summary>
    Private Sub btnGenBrowseLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenBrowseLicense.Click
        With OpenFileDialog1
            .Filter = "License files (*.txt or *.htm)|*.txt;*.htm;*.html|All files (*.*)|*.*"
            .InitialDirectory = AppFolder & Path.DirectorySeparatorChar & "Sample Licenses"
            If .ShowDialog = DialogResult.OK Then
                tbGenLicenseFile.Text = .FileName
                If FlagLicense < 0 Then
                    lvInstallFiles.Items.Add("[User Install Folder]\SetupDirector" & Path.DirectorySeparatorChar & Path.GetFileName(.FileName))
                    If Path.GetExtension(.FileName).ToLower = ".txt" Then
                        lvInstallFiles.Items.Item(lvInstallFiles.Items.Count - 1).ImageIndex = 4
                    Else
                        lvInstallFiles.Items.Item(lvInstallFiles.Items.Count - 1).ImageIndex = 5
                    End If

                    lvInstallFiles.Items.Item(lvInstallFiles.Items.Count - 1).BackColor = Color.LightCoral
                    lvInstallFiles.Items.Item(lvInstallFiles.Items.Count - 1).SubItems.Add("")
                    lvInstallFiles.Items.Item(lvInstallFiles.Items.Count - 1).SubItems.Add("")
                    lvInstallFiles.Items.Item(lvInstallFiles.Items.Count - 1).SubItems.Add("")
                    lvInstallFiles.Items.Item(lvInstallFiles.Items.Count - 1).SubItems.Add("")
                    FlagLicense = lvInstallFiles.Items.Count - 1
                Else
                    lvInstallFiles.Items.Item(FlagLicense).Text = "[User Install Folder]\SetupDirector" & Path.DirectorySeparatorChar & Path.GetFileName(.FileName)
                    If Path.GetExtension(.FileName).ToLower = ".txt" Then
                        lvInstallFiles.Items.Item(FlagLicense).ImageIndex = 4
                    Else
                        lvInstallFiles.Items.Item(FlagLicense).ImageIndex = 5
                    End If
                    lvInstallFiles.Items.Item(FlagLicense).SubItems(1).Text = ""
                    lvInstallFiles.Items.Item(FlagLicense).SubItems(2).Text = ""
                    lvInstallFiles.Items.Item(FlagLicense).SubItems(3).Text = ""
                    lvInstallFiles.Items.Item(FlagLicense).SubItems(4).Text = ""
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Copies every General tab field into pi and flags TestRun. It then serializes pi to
    ''' Setup.manifest, launches Setup.exe and blocks the form until that process exits.
    ''' </summary>
    Private Sub btnGenShowSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenShowSetup.Click
        '******************************************************************
        '*** Transfer Tab 1 data to ProductInfo object
        '******************************************************************
        pi.Company = tbGenCompany.Text
        pi.Product = tbGenProduct.Text
        pi.Version = tbGenVersion.Text
        pi.Edition = tbGenEdition.Text
        pi.BackGroundImage = tbGenBgmFile.Text
        pi.LogoImage = tbGenLogoImage.Text
        pi.SetupImage = tbGenSetupImage.Text
        pi.SetupMessage = tbGenSetupMessage.Text
        pi.LicenseAgreement = tbGenLicenseFile.Text
        pi.TestRun = True

        ' Serializing the ProductInfo object into an XML manifest file

        Dim fsProductInfoOutput As FileStream
        Dim s As New XmlSerializer(GetType(ProductInfo))

        ' Saving the XML manifest in Setup directory of SetUpDirector solution
        Dim sPath As String
        ' sPath is two levels above the startup folder. From C:\Sol\Proj\bin, the manifest becomes
        ' C:\Sol\Setup.manifest and the program C:\Sol\Setup\bin\Setup.exe, run with working
        ' directory C:\Sol\Setup\bin.
        sPath = Directory.GetParent(Directory.GetParent(Application.StartupPath).ToString).ToString
        ' Build test path only. Real XML file will go to [InstallPath]/Setup/Bin/setup.manifest
        fsProductInfoOutput = New FileStream(sPath & Path.DirectorySeparatorChar & "Setup.manifest", FileMode.Create)
        s.Serialize(fsProductInfoOutput, pi)
        ' The stream is closed before the process starts, so the written XML is flushed and the
        ' file handle is released when Setup.exe reads it.
        fsProductInfoOutput.Close()

        ' Calling the Setup.EXE application

        Dim p As New System.Diagnostics.Process
        ' Test run; need to point to Setup directory of SetUpDirector solution. 
        ' Built version will point to [InstallPath]/Setup/Bin/setup.exe
        p.StartInfo.FileName = Path.GetFullPath(sPath & "\Setup\bin\Setup.exe")
        p.StartInfo.WorkingDirectory = Path.GetDirectoryName(p.StartInfo.FileName)
        p.Start()
        ' WaitForExit runs on the UI thread, so the form does not respond until the previewed
        ' setup window closes.
        p.WaitForExit()
    End Sub

    '***************************************************************************
    '*** The following code takes care of tab 2 (FILES) ************************
    '***************************************************************************
    Private Sub btnFilCreateStagingFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilCreateStagingFolder.Click
        With FolderBrowserDialog1
            .RootFolder = Environment.SpecialFolder.Desktop
            .SelectedPath = "c:\"
            .Description = "Select the Staging Folder"

            If .ShowDialog = DialogResult.OK Then
                ' Directory.GetParent returns Nothing for a root such as "C:\", so .FullName
                ' throws. The catch turns that into the drive-root message and leaves the previous
                ' staging folder in place.
                Try
                    Dim parentDir As String = Directory.GetParent(.SelectedPath).FullName
                Catch ex As Exception
                    MsgBox("Staging folder cannot be a drive root path.")
                    Exit Sub
                End Try
                tbFilStagingFolder.Text = .SelectedPath
                StagingFolder = .SelectedPath
                ' The order matters. Old staging rows are dropped, but the pinned LightCoral rows
                ' stay. Tab2Done is reset so that a folder with no files leaves the Registry tab
                ' blocked.
                RemoveLVI()
                tvInstallFiles.Nodes.Clear()
                Tab2Done = False
                ' BeginUpdate and EndUpdate suspend repainting while the recursion adds possibly
                ' many nodes.
                tvInstallFiles.BeginUpdate()

                '*** Populate "Information Treeview" with all deployment files and folders
                '*** Add root node
                Dim root As New TreeNode
                root.Text = "Staging Folder"
                root.ImageIndex = 0
                root.SelectedImageIndex = 1
                '*** Add root to treeview
                tvInstallFiles.Nodes.Add(root)
                '*** Call recursive function to populate all nodes
                BuildTree(root, .SelectedPath)
                tvInstallFiles.EndUpdate()
                tvInstallFiles.ExpandAll()

            End If
        End With
    End Sub

    ''' <summary>
    ''' Adds every file in dir before recursing into each subdirectory, so the list fills
    ''' depth-first with a folder's own files ahead of its subfolders' files. Each file becomes a
    ''' tree node holding its full path and a list row whose staging prefix is swapped for the
    ''' install token.
    ''' </summary>
    Private Sub BuildTree(ByVal tn As TreeNode, ByVal dir As String)
        Dim fn As String

        '*** This routine is called recursively to build the nodes in tvInstallFiles.
        '*** For each directory, every file is checked and added to treeview and listview
        '*** When this call is completed, a similar process is used to call this routine
        '*** for each directory


        '*** For each file, add appropriate node
        For Each fn In Directory.GetFiles(dir)
            Dim nsub As New TreeNode
            nsub.Text = fn
            ' The extension is lower-cased, so ".EXE" and ".exe" map alike. Any extension not
            ' named in the chain gets icon 8.
            Dim Ext As String = Path.GetExtension(fn).ToLower
            If Ext = ".exe" Then
                nsub.ImageIndex = 2
                nsub.SelectedImageIndex = 2
            ElseIf Ext = ".dll" OrElse Ext = ".tlb" Then
                nsub.ImageIndex = 3
                nsub.SelectedImageIndex = 3
            ElseIf Ext = ".txt" Then
                nsub.ImageIndex = 4
                nsub.SelectedImageIndex = 4
            ElseIf Ext = ".htm" OrElse Ext = ".html" OrElse Ext = ".xml" Then
                nsub.ImageIndex = 5
                nsub.SelectedImageIndex = 5
            ElseIf Ext = ".jpg" OrElse Ext = ".gif" OrElse Ext = ".bmp" OrElse Ext = ".png" OrElse Ext = ".tif" OrElse Ext = ".jpeg" OrElse Ext = ".ico" Then
                nsub.ImageIndex = 6
                nsub.SelectedImageIndex = 6
            ElseIf Ext = ".reg" Then
                nsub.ImageIndex = 7
                nsub.SelectedImageIndex = 7
            Else
                nsub.ImageIndex = 8
                nsub.SelectedImageIndex = 8
            End If
            '*** Add node to treeview
            tn.Nodes.Add(nsub)

            '*** Add item to listview
            lvInstallFiles.Items.Add(fn.Replace(tbFilStagingFolder.Text, "[User Install Folder]"))
            ' String.Replace swaps every occurrence of the staging path, with case-sensitive
            ' matching. For example, with staging C:\Stage, the file C:\Stage\bin\App.exe becomes
            ' "[User Install Folder]\bin\App.exe".
            lvInstallFiles.Items.Item(lvInstallFiles.Items.Count - 1).ImageIndex = nsub.ImageIndex
            lvInstallFiles.Items.Item(lvInstallFiles.Items.Count - 1).SubItems.Add("")
            lvInstallFiles.Items.Item(lvInstallFiles.Items.Count - 1).SubItems.Add("")
            lvInstallFiles.Items.Item(lvInstallFiles.Items.Count - 1).SubItems.Add("")
            lvInstallFiles.Items.Item(lvInstallFiles.Items.Count - 1).SubItems.Add("")
            ' Change color of "alternate rows" to PaleTurquoise
            If lvInstallFiles.Items.Count Mod 2 = 1 Then
                ' Count is read after the add, so an odd count means the new row sits at an even
                ' index. Rows 0, 2, 4 and so on are shaded.
                lvInstallFiles.Items.Item(lvInstallFiles.Items.Count - 1).BackColor = Color.PaleTurquoise
            End If
            '*** set foreground & background color
            nsub.BackColor = Color.Black
            nsub.ForeColor = Color.White
            ' Set inside the file loop, so Tab2Done turns True only when some level of the staging
            ' tree holds at least one file.
            Tab2Done = True
        Next

        For Each d As String In Directory.GetDirectories(dir)
            Dim newTreeNode As New TreeNode
            ' Folder nodes show the path relative to the staging folder. For example, C:\Stage\bin
            ' shows as "\bin".
            newTreeNode.Text = d.Replace(tbFilStagingFolder.Text, "")
            newTreeNode.ImageIndex = 0
            newTreeNode.SelectedImageIndex = 1
            tn.Nodes.Add(newTreeNode)
            BuildTree(newTreeNode, d)
        Next

    End Sub

    ''' <summary>
    ''' Walks backwards so that removing an item does not shift the indexes still to be visited.
    ''' LightCoral is the marker for rows pinned by the setup and licence browse handlers, and those
    ''' rows are never removed here; FlagSetup and FlagLicense follow their rows as rows above them go.
    ''' </summary>
    Private Sub RemoveLVI()
        Dim i As Integer
        '*** First remove all items  that are not part of the "zero" items
        For i = lvInstallFiles.Items.Count - 1 To 0 Step -1
            If Not lvInstallFiles.Items.Item(i).BackColor.Equals(Color.LightCoral) Then
                lvInstallFiles.Items.Item(i).Remove()
                If i < FlagSetup Then FlagSetup -= 1
                If i < FlagLicense Then FlagLicense -= 1
            End If
        Next
        '*** Then change color of remaining rows back to default
        For Each LVI As ListViewItem In lvInstallFiles.Items
            If LVI.BackColor.Equals(Color.LightCoral) Then
                Continue For
            Else
                If LVI.Index Mod 2 = 1 Then
                    LVI.BackColor = Color.LightCyan
                Else
                    LVI.BackColor = Color.White
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Checked rows act as the selection. Each one gets "X" in column 1, and its check is cleared
    ''' so the next marker action starts from an empty selection.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        '*** 
        '*** Mark ALL USERS in listview (from dropdown menu)
        '*** 
        For Each lvi As ListViewItem In lvInstallFiles.Items
            If lvi.Checked Then
                lvi.SubItems(1).Text = "X"
                lvi.Checked = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Follows the same pattern as Button3, writing into column 2.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        '*** 
        '*** Mark CURRENT USER in listview (from dropdown menu)
        '*** 
        For Each lvi As ListViewItem In lvInstallFiles.Items
            If lvi.Checked Then
                lvi.SubItems(2).Text = "X"
                lvi.Checked = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Follows the same pattern, writing into column 3.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        '*** 
        '*** Mark USER INSTALL FOLDER in listview (from dropdown menu)
        '*** 
        For Each lvi As ListViewItem In lvInstallFiles.Items
            If lvi.Checked Then
                lvi.SubItems(3).Text = "X"
                lvi.Checked = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Follows the same pattern, writing into column 4.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        '*** 
        '*** Mark SHARED DLL in listview (from dropdown menu)
        '*** 
        For Each lvi As ListViewItem In lvInstallFiles.Items
            If lvi.Checked Then
                lvi.SubItems(4).Text = "X"
                lvi.Checked = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears all four marker columns on checked rows and unchecks them.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        '*** 
        '*** Remove all (X)'s from listview (from dropdown menu)
        '*** 
        For Each lvi As ListViewItem In lvInstallFiles.Items
            If lvi.Checked Then
                lvi.SubItems(1).Text = ""
                lvi.SubItems(2).Text = ""
                lvi.SubItems(3).Text = ""
                lvi.SubItems(4).Text = ""
                lvi.Checked = False
            End If
        Next
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Dispatches on the selected page's TabIndex property value. It is captured once, so even
        ' if a handler switches tabs, only one of the three branches runs.
        Dim CurrentPage As Integer = TabControl1.SelectedTab.TabIndex

        ' A value of 0 runs the Files-tab gate, 2 runs the Registry-tab gate, and 1 calls
        ' FinishOff.
        If CurrentPage = 0 Then mnuFileOpenFileTab_Click(Nothing, Nothing)
        If CurrentPage = 2 Then mnuFileOpenRegistryTab_Click(Nothing, Nothing)
        If CurrentPage = 1 Then FinishOff()
    End Sub

    ''' <summary>
    ''' The End statement stops the process at once, without raising the form's closing events.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click, mnuFileExit.Click
        End
    End Sub

    '*****************************************************************************************************
    '*** The following routines take care of Tab #3 (Registry) processing 
    '*** for registry items
    '*****************************************************************************************************

    Private Sub btnRegImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegImport.Click
        ' Clears the registry fields, then calls ReadRegFile repeatedly. Each call adds at most
        ' one entry and returns True. When the file runs out, the reader is closed and False ends
        ' the loop. rg is a form-level field shared with ReadRegFile.
        combRegRoot.Text = ""
        tbRegKey.Text = ""
        tbRegName.Text = ""
        tbRegValue.Text = ""
        With OpenFileDialog1
            .Filter = "Registry files|*.reg|All files (*.*)|*.*"
            If .ShowDialog = DialogResult.OK Then
                regFile = .FileName
                rg = File.OpenText(.FileName)
                '*** Read items until end of file
                While ReadRegFile(rg)
                End While
            End If
        End With
        LabelTab3Help.Text = "If the .REG file contains any hard-coded folder name, replace it with 'User Install Folder'. Select the line and click 'Modify'."
    End Sub

    ''' <summary>
    ''' Reads lines until one matches, then handles that single line and returns True. Lines
    ''' matching no pattern, such as a header or blank line, are skipped. The loop peeks the field
    ''' rg but reads from sr, which btnRegImport_Click passes as rg, so both are the same reader.
    ''' </summary>
    Private Function ReadRegFile(ByVal sr As IO.StreamReader) As Boolean
        '*** Look for Full key (i.e. "[Something]"
        '*** or *BOTH* Name & Value for exported directory ([Something]@=Something"
        '*** or *BOTH* Name & Value for exported item ("something"="something")
        Dim fKey As New Regex("\[[^\]]")
        ' For the line "Path"="C:\\App", name is Path and value is "C:\\App" with its quotes kept.
        ' ProcessRegNameValue strips those quotes.
        Dim fNameValue As New Regex("""(?<name>.+[^""])""=(?<value>.+)")
        ' For @="Hello", value is "Hello" with its quotes, and it is passed on with an empty name.
        Dim fValueOnly As New Regex("@=(?<value>.+)")
        Dim mtch As Match
        Dim mtchNV As Match

        Do While rg.Peek <> -1
            regLine = sr.ReadLine
            '*** Full KEY found for export command "[Something]"
            If fKey.IsMatch(regLine) Then
                '***   first add previous section to listview
                '***   this is the "end" of the previous item and beginning of a new one.
                ProcessRegKey(regLine)
                ' Each matched line is turned into an entry by invoking the Add button's handler
                ' with whatever the fields now hold.
                btnRegAdd_Click(Nothing, Nothing)
                Return True

            End If
            '*** Name/Value found for export directory (@="something")
            For Each mtch In fValueOnly.Matches(regLine)
                ProcessRegNameValue("", mtch.Groups("value").Value)
                btnRegAdd_Click(Nothing, Nothing)
                Return True
            Next

            '*** Name/Value found for export command ("something"="something")
            For Each mtchNV In fNameValue.Matches(regLine)
                ProcessRegNameValue(mtchNV.Groups("name").Value, mtchNV.Groups("value").Value)
                btnRegAdd_Click(Nothing, Nothing)
                Return True
            Next
            '*************************************************

        Loop
        ' The reader is closed only on reaching end of file. False then stops the caller's While
        ' loop.
        rg.Close()
        Return False
    End Function

    ''' <summary>
    ''' Every root name is tested independently, so a later match overwrites an earlier one. For
    ''' example, "[HKEY_CURRENT_USER\Software\Demo]" yields root HKEY_CURRENT_USER and key
    ''' "Software\Demo". A line with no known root leaves tbRegKey's earlier text, which then only
    ''' loses its brackets.
    ''' </summary>
    Private Sub ProcessRegKey(ByVal key As String)
        '******************************************************************************
        '*** The routine takes a KEY and splits out its portions (root & key)
        '*** Found to work for both export AND import. For import, it starts when 
        '*** the value is found (@=Something)
        '******************************************************************************
        Debug.WriteLine("The KEY: " & key)
        If key.IndexOf("HKEY_CLASSES_ROOT", 0) >= 0 Then
            combRegRoot.Text = "HKEY_CLASSES_ROOT"
            tbRegKey.Text = key.Replace("HKEY_CLASSES_ROOT\", "")
        End If
        If key.IndexOf("HKEY_CURRENT_USER", 0) >= 0 Then
            combRegRoot.Text = "HKEY_CURRENT_USER"
            tbRegKey.Text = key.Replace("HKEY_CURRENT_USER\", "")
        End If
        If key.IndexOf("HKEY_LOCAL_MACHINE", 0) >= 0 Then
            combRegRoot.Text = "HKEY_LOCAL_MACHINE"
            tbRegKey.Text = key.Replace("HKEY_LOCAL_MACHINE\", "")
        End If
        If key.IndexOf("HKEY_USERS", 0) >= 0 Then
            combRegRoot.Text = "HKEY_USERS"
            tbRegKey.Text = key.Replace("HKEY_USERS\", "")
        End If
        If key.IndexOf("HKEY_CURRENT_CONFIG", 0) >= 0 Then
            combRegRoot.Text = "HKEY_CURRENT_CONFIG"
            tbRegKey.Text = key.Replace("HKEY_CURRENT_CONFIG\", "")
        End If
        '*** Remove brackets
        tbRegKey.Text = tbRegKey.Text.Replace("[", "")
        tbRegKey.Text = tbRegKey.Text.Replace("]", "")

        ' Name and value are cleared so the entry added for a key line carries only root and key.
        tbRegName.Text = ""
        tbRegValue.Text = ""


    End Sub

    ''' <summary>
    ''' A quoted value loses its outer quotes and has doubled backslashes collapsed, so "C:\\App"
    ''' becomes C:\App. A dword value is hex, and dword:0000001f becomes "&amp;H0000001f", then 31.
    ''' Other value forms leave tbRegValue and the type buttons as they were.
    ''' </summary>
    Private Sub ProcessRegNameValue(ByVal nam As String, ByVal vlu As String)
        tbRegName.Text = nam
        '*** String type value
        If vlu.StartsWith("""") And vlu.EndsWith("""") Then
            tbRegValue.Text = vlu.Substring(1, vlu.Length - 2)
            tbRegValue.Text = tbRegValue.Text.Replace("\\", "\")
            rbRegStringType.Checked = True
        End If
        '*** Integer type value
        If vlu.StartsWith("dword:") Then
            Dim iValue As Integer = CInt(Val("&H" + vlu.Replace("dword:", "")))
            tbRegValue.Text = CStr(iValue)
            rbRegIntegerType.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' The GotFocus handlers remember the last edited box. Clicking the company button moves focus
    ''' to the button, so btnRegCompany_Click needs this record to know its target.
    ''' </summary>
    Private Sub tbRegKey_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRegKey.GotFocus
        LastFocus = FocusOn.Key
    End Sub

    Private Sub tbRegValue_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRegValue.GotFocus
        LastFocus = FocusOn.Value
    End Sub

    Private Sub tbRegName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRegName.GotFocus
        LastFocus = FocusOn.Name
    End Sub

    ''' <summary>
    ''' Only the selected span is replaced. With key "Software\Old\Old", the last "Old" selected and
    ''' company "New", the result is "Software\Old\New". With nothing selected, the company name is
    ''' appended. Nothing happens while the integer type is chosen.
    ''' </summary>
    Private Sub btnRegCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegCompany.Click
        '*** If Integer is selected as value, then we only allow text to be replaced by company name
        '*** if the text is changed outside of a selection (i.e. a word in the middle)
        '*** otherwise, if the selected text is a number and allow us to proceed with 
        '*** its replacement, this will cause en error if user types in a number in the textbox
        If rbRegIntegerType.Checked Then Exit Sub
        Select Case LastFocus
            Case FocusOn.Key
                If tbRegKey.SelectionLength > 0 Then
                    tbRegKey.SelectedText = tbGenCompany.Text
                Else
                    tbRegKey.Text += tbGenCompany.Text
                End If

            Case FocusOn.Name
                If tbRegName.SelectionLength > 0 Then
                    tbRegName.SelectedText = tbGenCompany.Text
                Else
                    tbRegName.Text += tbGenCompany.Text
                End If
            Case FocusOn.Value
                If tbRegValue.SelectionLength > 0 Then
                    tbRegValue.SelectedText = tbGenCompany.Text
                Else
                    tbRegValue.Text += tbGenCompany.Text
                End If
        End Select
        '************************************************************
    End Sub

End Class
