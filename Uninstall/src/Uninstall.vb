''' <summary>
''' Uninstall.exe: installed as [User Install Folder]\Uninstaller\Uninstall.exe beside its own copy
''' of Setup.manifest, it removes what Configurator99 installed from that manifest: the files, the
''' Desktop and Start-menu shortcuts, SetupLog.log, BatchSetup.bat, the images Setup.exe saved and
''' the registry values.
''' </summary>
Module Uninstall

    Sub Main()
        Dim pi As SetUpManifest.ProductInfo
        Dim manifest As String = Application.StartupPath & Path.DirectorySeparatorChar & "Setup.manifest"
        If Not File.Exists(manifest) Then
            MsgBox(manifest & " not found.")
            Return
        End If
        Dim readStream As New FileStream(manifest, FileMode.Open)
        pi = CType(New XmlSerializer(GetType(SetUpManifest.ProductInfo)).Deserialize(readStream), SetUpManifest.ProductInfo)
        readStream.Close()

        If MsgBox("Remove " & pi.Product & " from " & pi.InstallationDestination & "?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return

        Dim shell As New IWshRuntimeLibrary.WshShell()
        Dim CompanyFolder As String = shell.SpecialFolders.Item("Programs") & "\" & pi.Company & "\" & pi.Product
        ' Slot 0 of both manifest arrays is empty; each path is found as Configurator99's MoveFiles
        ' finds it, and each shortcut is named as AddToDesktop and AddToStartMenu name it.
        For i As Integer = 1 To pi.InstallFilesLength - 1
            Dim InstallFile As SetUpManifest.InstallFile = pi.GetInstallFile(i)
            Dim fileTargetFolder As String = Path.GetDirectoryName(InstallFile.InstallFilePath.Replace("[User Install Folder]", ""))
            If fileTargetFolder.Length > 1 Then
                fileTargetFolder &= Path.DirectorySeparatorChar
            Else
                fileTargetFolder = "\"
            End If
            Dim shortcutName As String = Path.GetFileNameWithoutExtension(InstallFile.InstallFilePath) & ".lnk"
            DeleteFile(pi.InstallationDestination & fileTargetFolder & Path.GetFileName(InstallFile.InstallFilePath))
            If InstallFile.Desktop Then DeleteFile(shell.SpecialFolders.Item("Desktop") & "\" & shortcutName)
            If InstallFile.StartMenu Then DeleteFile(CompanyFolder & "\" & shortcutName)
        Next
        ' Configurator99 also writes its log and its batch job into the destination.
        DeleteFile(pi.InstallationDestination & "\SetupLog.log")
        DeleteFile(pi.InstallationDestination & "\BatchSetup.bat")
        ' Setup.exe saves its three images into the Uninstaller folder under the manifest's file names.
        For Each image As String In New String() {pi.BackGroundImage, pi.LogoImage, pi.SetupImage}
            DeleteFile(pi.InstallationDestination & "\Uninstaller\" & Path.GetFileName(image))
        Next
        If Directory.Exists(CompanyFolder) AndAlso Directory.GetFileSystemEntries(CompanyFolder).Length = 0 Then
            Directory.Delete(CompanyFolder)
        End If

        For i As Integer = 1 To pi.RegistryKeyLength - 1
            Dim reg As SetUpManifest.RegistryKey = pi.GetRegistryKey(i)
            Dim Key As RegistryKey = RootKey(reg.ID).OpenSubKey(reg.Key, True)
            If Key IsNot Nothing Then
                Key.DeleteValue(reg.FieldName, False)
                Key.Close()
            End If
        Next
        MsgBox(pi.Product & " has been removed.")
    End Sub

    Private Sub DeleteFile(ByVal fileName As String)
        ' On Windows this program and the DLLs it has loaded cannot delete themselves: they stay.
        Try
            If File.Exists(fileName) Then File.Delete(fileName)
        Catch ex As UnauthorizedAccessException
        End Try
    End Sub

    ''' <summary>
    ''' The root key named by a manifest entry's ID, as Configurator99's UpdateRegistry picks it.
    ''' </summary>
    Private Function RootKey(ByVal id As String) As RegistryKey
        Select Case id
            Case "HKEY_CLASSES_ROOT"
                Return Registry.ClassesRoot
            Case "HKEY_CURRENT_USER"
                Return Registry.CurrentUser
            Case "HKEY_USERS"
                Return Registry.Users
            Case "HKEY_CURRENT_CONFIG"
                Return Registry.CurrentConfig
            Case Else
                Return Registry.LocalMachine
        End Select
    End Function

End Module
