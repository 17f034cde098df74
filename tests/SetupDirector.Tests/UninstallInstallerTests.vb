''' <summary>
''' Uninstall.exe, run from an installed Uninstaller folder, and Installer.exe as
''' Install_[Product].exe beside a package.
''' </summary>
Public Class UninstallInstallerTests

    <Fact>
    Public Sub U1_UninstallRemovesWhatConfigurator99Installed()
        Dim destination As String = Nothing
        Dim package As String = InstallerEngineTests.NewInstall(destination)
        Drive(Path.Combine(package, "SetupDirector"), "Configurator99.exe", {"OK", "OK"})
        ' Uninstall.exe runs from the installed Uninstaller folder, so it and the two libraries it
        ' needs are copied in from the solution's build output.
        Dim uninstaller As String = Path.Combine(destination, "Uninstaller")
        For Each f As String In {"Uninstall/bin/Uninstall.exe", "Uninstall/bin/SetUpManifest.dll", "Uninstall/bin/Interop.IWshRuntimeLibrary.dll"}
            File.Copy(Path.Combine(Sol, f), Path.Combine(uninstaller, Path.GetFileName(f)))
        Next
        ' These files should exist after the install. The three images are created here with
        ' NewFile, so the test also checks that uninstalling removes extra files in the
        ' Uninstaller folder.
        Dim installed As String() = {Path.Combine(destination, "app.exe"), Path.Combine(destination, "bin", "lib.dll"), Path.Combine(destination, "bin", "svc.exe"),
            Path.Combine(Home, "Desktop", "app.lnk"), Path.Combine(Home, ".config", "Programs", "Co", "Prod", "app.lnk"),
            Path.Combine(destination, "SetupLog.log"), Path.Combine(destination, "BatchSetup.bat"), NewFile(Path.Combine(uninstaller, "5Sky.png")),
            NewFile(Path.Combine(uninstaller, "logo.png")), NewFile(Path.Combine(uninstaller, "setup.png"))}
        ' Mono keeps a registry key as this process first read it: the values are read once, at the end.
        Dim key As String = "Software\SetupDirectorTests\Prod"

        ' Declining the prompt must leave every installed file in place. The prompt names the
        ' product and the destination folder.
        Dim output As String = Drive(uninstaller, "Uninstall.exe", {"No"})
        Assert.Contains("Message: Remove Prod from " & destination & "?", output)
        Assert.All(installed, Sub(f) Assert.True(File.Exists(f), f))

        ' Replies go in order: "Yes" confirms the removal and "OK" closes the completion message.
        output = Drive(uninstaller, "Uninstall.exe", {"Yes", "OK"})
        Assert.Contains("Message: Prod has been removed.", output)
        Assert.All(installed, Sub(f) Assert.False(File.Exists(f), f))
        ' Removing the shortcut is not enough; the product's own Start-menu folder must be gone
        ' too.
        Assert.False(Directory.Exists(Path.Combine(Home, ".config", "Programs", "Co", "Prod")))
        ' The key should remain but hold no values. Deleting it afterwards, with False so a
        ' missing key does not throw, keeps later runs clean.
        Assert.Empty(Registry.LocalMachine.OpenSubKey(key).GetValueNames())
        Registry.LocalMachine.DeleteSubKeyTree(key, False)

        ' The previous run also removed Setup.manifest, so a third run only reports that it is
        ' missing.
        output = Drive(uninstaller, "Uninstall.exe", {"OK"})
        Assert.Contains("Message: " & uninstaller & Path.DirectorySeparatorChar & "Setup.manifest not found.", output)
    End Sub

    <Fact>
    Public Sub I1_InstallerStartsItsOwnPackagesSetup()
        Dim folder As String = NewFolder()
        ' Installer.exe is copied under a product name. With no SetupDirector folder beside it, it
        ' can only report that Setup.exe is absent.
        File.Copy(Path.Combine(Sol, "Configurator99", "bin", "Installer.exe"), Path.Combine(folder, "Install_Prod.exe"))
        Dim output As String = Drive(folder, "Install_Prod.exe", {"OK"})
        Assert.Contains("Message: There is no SetupDirector" & Path.DirectorySeparatorChar & "Setup.exe beside " & folder & ".", output)

        ' Two packages side by side, each with a stand-in Setup.exe that only writes
        ' WindowsApplication1.txt beside itself when started: each Install_[Product].exe starts the
        ' one whose manifest names its product.
        File.Copy(Path.Combine(folder, "Install_Prod.exe"), Path.Combine(folder, "Install_Other.exe"))
        For Each product As String In {"Prod", "Other"}
            ' The staging folder names differ from the product names, so only the manifest ties
            ' each Setup.exe to its product.
            Dim setupDirector As String = Path.Combine(folder, product & "Staging", "SetupDirector")
            Directory.CreateDirectory(setupDirector)
            File.Copy(Path.Combine(TestBin, "WindowsApplication1.exe"), Path.Combine(setupDirector, "Setup.exe"))
            WriteManifest(New SetUpManifest.ProductInfo With {.Product = product}, Path.Combine(setupDirector, "Setup.manifest"))
        Next
        ' The order is the reverse of creation, so a match cannot come from folder order.
        For Each product As String In {"Other", "Prod"}
            output = Drive(folder, "Install_" & product & ".exe", {})
            Assert.DoesNotContain("Message:", output)
            ' The file is polled for rather than checked once. The product name is passed as the
            ' failure message.
            Assert.True(WaitForFile(Path.Combine(folder, product & "Staging", "SetupDirector", "WindowsApplication1.txt")), product)
        Next
    End Sub

End Class
