''' <summary>
''' Installer.exe: SetUpSetUp moves it out of the package's SetupDirector folder to
''' Install_[Product].exe beside the staging folder, so the package is started from there.
''' </summary>
Module Installer

    Sub Main()
        ' The staging folder is the folder beside this program that holds SetupDirector\Setup.exe.
        For Each folder As String In Directory.GetDirectories(Application.StartupPath)
            Dim setupFolder As String = Path.Combine(folder, "SetupDirector")
            If File.Exists(Path.Combine(setupFolder, "Setup.exe")) Then
                Dim setup As New Process
                setup.StartInfo.FileName = Path.Combine(setupFolder, "Setup.exe")
                setup.StartInfo.WorkingDirectory = setupFolder
                setup.Start()
                Return
            End If
        Next
        MsgBox("There is no SetupDirector" & Path.DirectorySeparatorChar & "Setup.exe beside " & Application.StartupPath & ".")
    End Sub

End Module
