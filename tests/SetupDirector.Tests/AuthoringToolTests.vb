' Drives the authoring program the way a user would: it starts it from its bin folder through
' Drive, then checks the Driver output, the registry and the files the program writes. Each test
' passes a list of steps. "@name" clicks or calls a member, "@name=value" sets a field, "@?name"
' prints a value, and bare words answer the next box or dialog in turn. The tests share a machine
' registry key and manifests under Sol, so they rely on the assembly setting that runs tests one
' at a time. ReadManifest reads back what the program wrote.
Imports SetUpManifest

''' <summary>
''' SetUpSetUp.exe, the authoring tool, started from run/SetUpSetUp/bin as a user starts it
''' (jobs that depend on the run layout or end the program).
''' </summary>
Public Class AuthoringToolTests

    ''' <summary>
    ''' Folder the program runs from; Drive copies Driver.exe into it for each run and deletes it
    ''' afterwards.
    ''' </summary>
    Private Shared ReadOnly Bin As String = Path.Combine(Sol, "SetUpSetUp", "bin")
    ''' <summary>
    ''' Machine-wide key the program is expected to create when it starts.
    ''' </summary>
    Private Const RegistryPath As String = "Software\torveVan\SetupDirector"

    <Fact>
    Public Sub A1_StartCreatesTheRegistryKeyAndDefaultsTheSetupLocation()
        ' Passing False means no error when the key is already gone, so the test begins from a
        ' first-start state either way.
        Registry.LocalMachine.DeleteSubKeyTree(RegistryPath, False)
        ' The queries read the title, tab count, user name, menu state and default setup location;
        ' Button2 then closes the program, which prints Ended.
        Dim output As String = Drive(Bin, "SetUpSetUp.exe", {"@?Text", "@?TabControl1.TabCount", "@?pi.UserName", "@?mnuBuyLicense.Enabled",
            "@?tbGenSetupLocation.Text", "@Button2"})
        ' The expected default joins Sol to a literal backslash path, so the check needs that
        ' exact text even off Windows.
        For Each line As String In {"Text=Setup Setupper", "TabControl1.TabCount=3", "pi.UserName=not registered", "mnuBuyLicense.Enabled=True",
            "tbGenSetupLocation.Text=" & Sol & "\Setup\bin\Setup.exe", "Ended"}
            Assert.Contains(line, output)
        Next
        ' If the key was never made, OpenSubKey returns Nothing and this line throws; otherwise a
        ' DateInstalled value must be present.
        Assert.NotNull(Registry.LocalMachine.OpenSubKey(RegistryPath).GetValue("DateInstalled"))
    End Sub

    <Fact>
    Public Sub A3_PreviewWritesATestRunManifestAndStartsSetup()
        ' Deleted first so the manifest read below can only come from this run.
        File.Delete(Path.Combine(Sol, "Setup.manifest"))
        ' The preview waits for Setup.exe; the test ends this checkout's Setup.exe, by its process
        ' id, once it is seen running.
        Dim setupExe As String = Path.Combine(Sol, "Setup", "bin", "Setup.exe")
        ' Set by the watcher thread and read only after Join.
        Dim seen As Boolean = False
        Dim closer As New Threading.Thread(Sub()
                                               ' 300 passes with a 200 ms sleep give the watcher
                                               ' about 60 seconds to find Setup.exe before it gives
                                               ' up with seen still False.
                                               For i As Integer = 1 To 300
                                                   ' Each /proc entry's cmdline holds a process's
                                                   ' arguments separated by NUL characters; matching
                                                   ' the full Setup.exe path finds the process whatever
                                                   ' launcher started it.
                                                   For Each proc As String In Directory.GetDirectories("/proc")
                                                       ' Entries that are not processes, or processes that
                                                       ' end mid-read, raise IOException and are skipped.
                                                       Try
                                                           If File.ReadAllText(Path.Combine(proc, "cmdline")).Split(ChrW(0)).Contains(setupExe) Then
                                                               ' A process entry's folder name is its id; killing
                                                               ' that process lets the waiting preview return.
                                                               Process.GetProcessById(CInt(Path.GetFileName(proc))).Kill()
                                                               seen = True
                                                               Return
                                                           End If
                                                       Catch ex As IOException
                                                       End Try
                                                   Next
                                                   Threading.Thread.Sleep(200)
                                               Next
                                           End Sub)
        closer.Start()
        ' Company and product are filled in before the preview button; Button2 closes the program
        ' after the preview returns.
        Dim output As String = Drive(Bin, "SetUpSetUp.exe", {"@tbGenCompany=Co", "@tbGenProduct=Prod", "@btnGenShowSetup", "@Button2"})
        ' Waits for the watcher, so seen holds its final value when it is checked.
        closer.Join()
        Assert.True(seen)
        Assert.Contains("Ended", output)
        Dim pi As ProductInfo = ReadManifest(Path.Combine(Sol, "Setup.manifest"))
        ' TestRun marks the manifest as a preview; W4 shows that such a manifest makes the wizard
        ' install nothing.
        Assert.True(pi.TestRun)
        Assert.Equal("Prod", pi.Product)
        ' Removed so no other run reads this preview manifest.
        File.Delete(Path.Combine(Sol, "Setup.manifest"))
    End Sub

    <Fact>
    Public Sub A8_FinishPackagesTheStagingFolderAndWritesTheManifest()
        ' Staging lies inside this folder, and Install_Prod.exe is expected beside Staging.
        Dim package As String = NewFolder()
        Dim staging As String = Path.Combine(package, "Staging")
        NewFile(Path.Combine(staging, "app.exe"))
        NewFile(Path.Combine(staging, "sub", "lib.dll"))
        ' The licence lies outside the staging folder; the program copies it into SetupDirector
        ' and points the manifest there.
        Dim licence As String = NewFile(Path.Combine(NewFolder(), "License.txt"))
        ' The licence path answers the file dialog and the staging path answers the folder prompt;
        ' Button1 moves on between steps, Yes answers a question and OK the completion message.
        Dim output As String = Drive(Bin, "SetUpSetUp.exe", {"@tbGenCompany=Co", "@tbGenProduct=Prod", "@btnGenBrowseLicense", licence,
            "@Button1", "@btnFilCreateStagingFolder", staging, "@Button1", "Yes", "@Button1", "OK"})
        Assert.Contains("Message: Setup 'setup.exe' has completed successfully.", output)
        Assert.Contains("Ended", output)

        Dim setupDirector As String = Path.Combine(staging, "SetupDirector")
        For Each f As String In {"Setup.exe", "License.txt", "AxInterop.SHDocVw.dll", "Interop.SHDocVw.dll", "SetUpManifest.dll", "Configurator99.exe",
            "Interop.IWshRuntimeLibrary.dll", "Setup.manifest"}
            Assert.True(File.Exists(Path.Combine(setupDirector, f)), f)
        Next
        ' Installer.exe must not remain in SetupDirector.
        Assert.False(File.Exists(Path.Combine(setupDirector, "Installer.exe")))
        Assert.True(File.Exists(Path.Combine(package, "Install_Prod.exe")))
        For Each f As String In {"Uninstall.exe", "SetUpManifest.dll", "Interop.IWshRuntimeLibrary.dll"}
            Assert.True(File.Exists(Path.Combine(staging, "Uninstaller", f)), f)
        Next
        Dim pi As ProductInfo = ReadManifest(Path.Combine(setupDirector, "Setup.manifest"))
        Assert.False(pi.TestRun)
        Assert.Equal("Co", pi.Company)
        ' A backslash sits before SetupDirector and the platform separator after it, so on Mono
        ' and Windows the expected text differs only in that last character.
        Assert.Equal("[User Install Folder]\SetupDirector" & Path.DirectorySeparatorChar & "License.txt", pi.LicenseAgreement)
        ' No image was picked: the image fields stay empty.
        Assert.Equal({"", "", ""}, {pi.BackGroundImage, pi.LogoImage, pi.SetupImage})
        ' Slot 0 of InstallFiles holds no entry (as L1 shows), so Skip(1) leaves the real rows in
        ' order.
        Dim rows As String() = pi.InstallFiles.Skip(1).Select(Function(r) r.InstallFilePath).ToArray()
        Dim sep As Char = Path.DirectorySeparatorChar
        ' Expected order: the licence, then the staged files with subfolders kept, then the
        ' uninstaller files with Setup.manifest last; the text after Uninstaller keeps a literal
        ' backslash.
        Assert.Equal({"[User Install Folder]\SetupDirector" & sep & "License.txt", "[User Install Folder]" & sep & "app.exe",
            "[User Install Folder]" & sep & "sub" & sep & "lib.dll", "[User Install Folder]" & sep & "Uninstaller\Uninstall.exe",
            "[User Install Folder]" & sep & "Uninstaller\SetUpManifest.dll", "[User Install Folder]" & sep & "Uninstaller\Interop.IWshRuntimeLibrary.dll",
            "[User Install Folder]" & sep & "Uninstaller\Setup.manifest"}, rows)
        ' Index 4 counts the empty slot, so it is the Uninstall.exe row, which must be marked for
        ' the Start menu.
        Assert.True(pi.InstallFiles(4).StartMenu)

        ' With no licence picked either, the licence field stays empty too. A Finish cancelled at the
        ' overwrite question and done again lists the uninstaller once.
        Dim bare As String = Path.Combine(NewFolder(), "Staging")
        NewFile(Path.Combine(bare, "app.exe"))
        ' This existing SetupDirector\Setup.exe is what triggers the overwrite question during
        ' Finish.
        NewFile(Path.Combine(bare, "SetupDirector", "Setup.exe"))
        ' No licence is browsed; Cancel answers the overwrite question, and the repeated Finish
        ' ends with two OK answers.
        Drive(Bin, "SetUpSetUp.exe", {"@tbGenCompany=Co", "@tbGenProduct=Bare", "@Button1", "@btnFilCreateStagingFolder", bare, "@Button1", "Yes",
            "@Button1", "Cancel", "@Button1", "OK", "OK"})
        pi = ReadManifest(Path.Combine(bare, "SetupDirector", "Setup.manifest"))
        Assert.Equal("", pi.LicenseAgreement)
        ' Assert.Single shows the cancelled Finish left no uninstaller row that would be listed
        ' again.
        Assert.Single(pi.InstallFiles.Skip(1).Where(Function(r) r.InstallFilePath.EndsWith("Uninstall.exe")))
    End Sub

    <Fact>
    Public Sub A11_HelpShowsTheReadMePageAndAbout()
        ' The text shown in the browser control is compared with this whole file.
        Dim readMe As String = File.ReadAllText(Path.Combine(Sol, "ReadMe.htm"))
        ' The link and MenuItem4 each open the page, so its text is printed twice; MenuItem5 opens
        ' About, whose version label is read before btnOK closes it.
        Dim output As String = Drive(Bin, "SetUpSetUp.exe", {"@LinkLabel1_LinkClicked", "@?AxWebBrowser1.Text", "@Close", "@MenuItem4", "@?AxWebBrowser1.Text",
            "@Close", "@MenuItem5", "@?labVersion.Text", "@btnOK", "@Button2"})
        ' Splitting on the expected line yields one more piece than there are matches, so minus
        ' one counts how often the page was shown. For example, two matches give three pieces, and
        ' the count is 2.
        Assert.Equal(2, output.Split({"AxWebBrowser1.Text=" & readMe}, StringSplitOptions.None).Length - 1)
        ' The label must show the built file's product version, which must contain no '+' part.
        Dim version As String = FileVersionInfo.GetVersionInfo(Path.Combine(Bin, "SetUpSetUp.exe")).ProductVersion
        Assert.DoesNotContain("+", version)
        ' Ending the expected text at NewLine proves nothing follows the version on that line.
        Assert.Contains("labVersion.Text=Version " & version & Environment.NewLine, output)
        Assert.Contains("Ended", output)
    End Sub

    <Fact>
    Public Sub A12_FileExitEndsTheProgram()
        ' Ended in the output shows this menu item alone closes the program.
        Assert.Contains("Ended", Drive(Bin, "SetUpSetUp.exe", {"@mnuFileExit"}))
    End Sub

End Class
