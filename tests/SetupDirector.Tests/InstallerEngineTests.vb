' Builds a package with NewInstall, runs the installer engine from its SetupDirector folder
' through Drive, and checks what the engine leaves behind. That covers copied files, shortcuts
' under the tests' Home, a batch file, a log and registry values. NewInstall writes the same
' manifest to SetupDirector and to Uninstaller, places the product files in the package and clears
' the registry key, so each test starts with nothing installed. The engine shows an unlicensed
' notice and a missing-file message, which two OK steps answer. The second test checks that a
' click at the notice ends the run, and that without a manifest the run does not end by itself.
Imports SetUpManifest

''' <summary>
''' Configurator99.exe, the installer engine, run from a package's SetupDirector folder as Setup.exe
''' starts it.
''' </summary>
Public Class InstallerEngineTests

    ''' <summary>
    ''' The manifest's two registry values go under this key; the tests delete it before and after.
    ''' </summary>
    Private Const Key As String = "Software\SetupDirectorTests\Prod"
    ''' <summary>
    ''' NewPackage sets the user name to 'not registered', which CheckLicense refuses (see L2), so
    ''' every run here expects this notice.
    ''' </summary>
    Private Const Unlicensed As String = "Message: This copy of SetupDirector is NOT LICENSED for distribution."

    ''' <summary>
    ''' A package of app.exe (Desktop and Start menu, both chosen in Setup), bin/lib.dll (COM+),
    ''' bin\svc.exe (Windows service), an uninstaller row and a SetupDirector row, and a string and a
    ''' dword value; the three images that Setup.exe saves for the uninstaller.
    ''' </summary>
    Public Shared Function NewInstall(ByRef destination As String) As String
        ' The paths mix / and \ after the token. C1 expects the copied files under the / form, and
        ' the registry value with the \ it was given. PauseBatch accounts for the final Pause line
        ' of the batch.
        Dim pi As New ProductInfo With {.Company = "Co", .Product = "Prod", .PauseBatch = True, .IncludeUninstall = True,
            .UserSelectDesktopShortcut = True, .UserSelectStartMenu = True, .BackGroundImage = "[User Install Folder]\SetupDirector/5Sky.png",
            .LogoImage = "[User Install Folder]\SetupDirector/logo.png", .SetupImage = "[User Install Folder]\SetupDirector/setup.png"}
        ' The row order fixes the batch order C1 checks: the COM+ row gives the regasm line first
        ' and the service row gives the InstallUtil line second.
        For Each row As InstallFile In {New InstallFile With {.InstallFilePath = "[User Install Folder]/app.exe", .Desktop = True, .StartMenu = True},
                New InstallFile With {.InstallFilePath = "[User Install Folder]/bin/lib.dll", .RegisterAsComPlus = True},
                New InstallFile With {.InstallFilePath = "[User Install Folder]/bin\svc.exe", .InstallAsWindowsService = True},
                New InstallFile With {.InstallFilePath = "[User Install Folder]/Uninstaller\Setup.manifest"},
                New InstallFile With {.InstallFilePath = "[User Install Folder]\SetupDirector/Setup.exe"}}
            pi.AddInstallFile(row)
        Next
        ' ValueType True stores StringValue; C1 expects the token replaced by the destination.
        pi.AddRegistryKey(New RegistryKey With {.ID = "HKEY_LOCAL_MACHINE", .Key = Key, .FieldName = "Path", .ValueType = True, .StringValue = "[User Install Folder]\app.exe"})
        ' With ValueType left False, DwordValue 42 is written, and it reads back as an Integer.
        pi.AddRegistryKey(New RegistryKey With {.ID = "HKEY_LOCAL_MACHINE", .Key = Key, .FieldName = "Count", .DwordValue = 42})
        ' Installed does not exist yet, so its absence later shows nothing was installed.
        destination = Path.Combine(NewFolder(), "Installed")
        pi.InstallationDestination = destination
        Dim package As String = NewPackage(pi)
        ' Set after NewPackage wrote its own copy, so the two manifests written next carry both
        ' source and destination.
        pi.InstallationSource = package
        WriteManifest(pi, Path.Combine(package, "SetupDirector", "Setup.manifest"))
        Directory.CreateDirectory(Path.Combine(package, "Uninstaller"))
        ' This copy is what the Uninstaller\Setup.manifest row puts into the destination.
        WriteManifest(pi, Path.Combine(package, "Uninstaller", "Setup.manifest"))
        For Each f As String In {"app.exe", "bin/lib.dll", "bin/svc.exe"}
            ' Each file's text is its own relative path, so C1 can tell that every file reached
            ' the right place.
            NewFile(Path.Combine(package, f), f)
        Next
        Registry.LocalMachine.DeleteSubKeyTree(Key, False)
        Return package
    End Function

    <Fact>
    Public Sub C1_InstallCopiesFilesMakesShortcutsBatchAndRegistry()
        Dim destination As String = Nothing
        Dim package As String = NewInstall(destination)
        ' The two OK steps answer the unlicensed notice and the missing-file message; nothing else
        ' drives the form.
        Dim output As String = Drive(Path.Combine(package, "SetupDirector"), "Configurator99.exe", {"OK", "OK"})
        Assert.Contains(Unlicensed, output)
        Assert.Contains("Message: Cannot find the specified file", output)
        Assert.Contains("Ended", output)
        For Each f As String In {"app.exe", "bin/lib.dll", "bin/svc.exe"}
            Assert.Equal(f, File.ReadAllText(Path.Combine(destination, f)))
        Next
        Assert.True(File.Exists(Path.Combine(destination, "Uninstaller", "Setup.manifest")))
        Assert.False(Directory.Exists(Path.Combine(destination, "SetupDirector")))
        Assert.Contains("copied to ==>", File.ReadAllText(Path.Combine(destination, "SetupLog.log")))

        ' A backslash is expected before app.exe although the row itself uses /.
        Dim target As String = destination & "\app.exe"
        ' Because Drive sets HOME to Home, shortcuts go to its Desktop folder and to the per-user
        ' Programs folder under .config, grouped by company and product.
        Dim shortcuts As String() = {Path.Combine(Home, "Desktop", "app.lnk"), Path.Combine(Home, ".config", "Programs", "Co", "Prod", "app.lnk")}
        Assert.All(shortcuts, Sub(f) Assert.Contains("TargetPath=" & target, File.ReadAllLines(f)))
        Dim batch As String() = File.ReadAllLines(Path.Combine(destination, "BatchSetup.bat"))
        ' Three lines: regasm for the COM+ row, InstallUtil for the service row, and Pause;
        ' EndsWith skips the tool-folder prefix.
        Assert.Equal(3, batch.Length)
        ' The destination is joined to the row's /bin/lib.dll part as written.
        Assert.EndsWith("\regasm """ & destination & "/bin/lib.dll"" /codebase", batch(0))
        Assert.EndsWith("\InstallUtil """ & destination & "/bin/svc.exe""", batch(1))
        Assert.Equal("Pause", batch(2))
        Dim values As Microsoft.Win32.RegistryKey = Registry.LocalMachine.OpenSubKey(Key)
        Assert.Equal(destination & "\app.exe", values.GetValue("Path"))
        Assert.Equal(42, values.GetValue("Count"))

        ' With both choices unticked in Setup, no shortcut is made.
        Array.ForEach(shortcuts, AddressOf File.Delete)
        Dim manifest As String = Path.Combine(package, "SetupDirector", "Setup.manifest")
        Dim pi As ProductInfo = ReadManifest(manifest)
        ' Clearing both user choices in the manifest must suppress the shortcuts, even though
        ' app.exe's row still asks for both.
        pi.UserSelectDesktopShortcut = False
        pi.UserSelectStartMenu = False
        WriteManifest(pi, manifest)
        Assert.Contains("Ended", Drive(Path.Combine(package, "SetupDirector"), "Configurator99.exe", {"OK", "OK"}))
        Assert.All(shortcuts, Sub(f) Assert.False(File.Exists(f), f))
        Registry.LocalMachine.DeleteSubKeyTree(Key, False)
    End Sub

    <Fact>
    Public Sub C1_InstallStopsWithoutAManifest_C2_AClickEndsIt()
        Dim destination As String = Nothing
        Dim package As String = NewInstall(destination)
        Dim setupDirector As String = Path.Combine(package, "SetupDirector")
        ' The click comes while the unlicensed notice is shown, before anything is installed.
        Dim output As String = Drive(setupDirector, "Configurator99.exe", {"@Form1_Click"})
        Assert.Contains("Ended", output)
        Assert.False(Directory.Exists(destination))

        File.Delete(Path.Combine(setupDirector, "Setup.manifest"))
        ' No steps are given; the run must neither print Ended nor exit with 0, so Drive's
        ' 90-second limit kills it.
        output = Drive(setupDirector, "Configurator99.exe", {})
        Assert.DoesNotContain("Ended", output)
        Assert.DoesNotContain("ExitCode=0", output)
        Assert.False(Directory.Exists(destination))
    End Sub

End Class
