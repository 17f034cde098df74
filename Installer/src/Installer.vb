''' <summary>
''' Installer.exe: SetUpSetUp moves it out of the package's SetupDirector folder to
''' Install_[Product].exe beside the staging folder, so the package is started from there.
''' </summary>
Module Installer

    Sub Main()
        ' This program's own file name, Install_[Product].exe, names the product of its package.
        Dim ownName As String = Path.GetFileNameWithoutExtension(Reflection.Assembly.GetExecutingAssembly().Location)
        ' The staging folder is the folder beside this program that holds SetupDirector\Setup.exe
        ' and a Setup.manifest of that product; SetUpManifest.dll is not beside this program.
        For Each folder As String In Directory.GetDirectories(Application.StartupPath)
            Dim setupFolder As String = Path.Combine(folder, "SetupDirector")
            Dim manifest As String = Path.Combine(setupFolder, "Setup.manifest")
            If File.Exists(Path.Combine(setupFolder, "Setup.exe")) AndAlso File.Exists(manifest) Then
                Dim doc As New Xml.XmlDocument
                doc.Load(manifest)
                Dim product As Xml.XmlNode = doc.SelectSingleNode("/ProductInfo/Product")
                If product IsNot Nothing AndAlso "Install_" & product.InnerText = ownName Then
                    Dim setup As New Process
                    setup.StartInfo.FileName = Path.Combine(setupFolder, "Setup.exe")
                    setup.StartInfo.WorkingDirectory = setupFolder
                    setup.Start()
                    Return
                End If
            End If
        Next
        MsgBox("There is no SetupDirector" & Path.DirectorySeparatorChar & "Setup.exe beside " & Application.StartupPath & ".")
    End Sub

End Module
