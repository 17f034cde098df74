' Runs the setup wizard from a package built by NewPackage and checks its pages, fields and side
' effects through Drive. Branded and AddImages supply a manifest that names three images by the
' Token prefix, plus the 8-pixel PNGs it points to. Tests move between pages with
' llNext_LinkClicked and reach page fields through the page2, page3 and page4 names. When a run
' reaches the installer, Configurator99 is passed as a box title so Drive presses Return on those
' boxes. Several tests rewrite Setup.manifest between runs to reach the missing-manifest,
' licence-kind, test-run and restart cases.
Imports System.Drawing
Imports SetUpManifest

''' <summary>
''' Setup.exe, the wizard, run from a package's SetupDirector folder as Installer.exe starts it.
''' </summary>
Public Class SetupWizardTests

    ''' <summary>
    ''' Prefix for every image and licence path in these manifests; the files it names are placed in
    ''' the package's SetupDirector folder, beside Setup.exe.
    ''' </summary>
    Private Const Token As String = "[User Install Folder]\SetupDirector/"

    ''' <summary>A manifest with the three images in the package, as SetUpSetUp names them.</summary>
    Private Shared Function Branded() As ProductInfo
        Return New ProductInfo With {.Company = "Co", .Product = "Prod", .Version = "2.1", .Edition = "Pro",
            .SetupMessage = "Installs the product.", .BackGroundImage = Token & "5Sky.png", .LogoImage = Token & "logo.png",
            .SetupImage = Token & "setup.png", .IncludeUninstall = True}
    End Function

    Private Shared Sub AddImages(ByVal package As String)
        For Each name As String In {"5Sky.png", "logo.png", "setup.png"}
            ' Each image is an 8-by-8 PNG, so a width of 8 in W1 shows that file was loaded.
            Call New Bitmap(8, 8).Save(Path.Combine(package, "SetupDirector", name), Imaging.ImageFormat.Png)
        Next
    End Sub

    <Fact>
    Public Sub W1_StartShowsTheManifestAndReportsAMissingOne()
        Dim package As String = NewPackage(Branded())
        AddImages(package)
        Dim setupDirector As String = Path.Combine(package, "SetupDirector")
        ' The queries read the title, labels, fore colour and the three image widths, then llExit
        ' ends the wizard.
        Dim output As String = Drive(setupDirector, "Setup.exe", {"@?Text", "@?lblWelCome.Text", "@?lblCompany.Text", "@?lblProduct.Text",
            "@?lblVersion.Text", "@?lblEdition.Text", "@?lblSetupMessage.Text", "@?ForeColor.Name", "@?PictureBox1.Image.Width",
            "@?PictureBox2.Image.Width", "@?BackgroundImage.Width", "@llExit_LinkClicked"})
        ' No Message line means no image or field raised a box.
        Assert.DoesNotContain("Message:", output)
        For Each line As String In {"Text=Prod Setup", "lblWelCome.Text=Welcome to Prod Setup", "lblCompany.Text=Co", "lblProduct.Text=Prod",
            "lblVersion.Text=2.1", "lblEdition.Text=Pro", "lblSetupMessage.Text=Installs the product.", "ForeColor.Name=LightSkyBlue",
            "PictureBox1.Image.Width=8", "PictureBox2.Image.Width=8", "BackgroundImage.Width=8", "Ended"}
            Assert.Contains(line, output)
        Next

        ' Without a manifest beside it, Setup reads the one in Sol (two folders up), and reports none there.
        Dim sol As String = Directory.GetParent(package).FullName
        ' This local sol is the folder above Staging, two levels up from SetupDirector, not the
        ' module's Sol.
        File.Move(Path.Combine(setupDirector, "Setup.manifest"), Path.Combine(sol, "Setup.manifest"))
        Assert.Contains("lblCompany.Text=Co", Drive(setupDirector, "Setup.exe", {"@?lblCompany.Text", "@llExit_LinkClicked"}))
        File.Delete(Path.Combine(sol, "Setup.manifest"))
        ' With none, Setup ends after saying so.
        output = Drive(setupDirector, "Setup.exe", {"OK"})
        ' The message names the expected path beside Setup.exe, not the fallback one.
        Assert.Contains("Message: " & setupDirector & Path.DirectorySeparatorChar & "Setup.manifest not found.", output)
        Assert.Contains("Ended", output)
    End Sub

    <Fact>
    Public Sub W2_LicencePageShowsTheLicenceAndWaitsForAccept()
        Dim package As String = NewPackage(New ProductInfo With {.Company = "Co", .Product = "Prod", .LicenseAgreement = Token & "License.txt"})
        Dim setupDirector As String = Path.Combine(package, "SetupDirector")
        ' A .txt licence is expected in the text box, with the browser control hidden.
        NewFile(Path.Combine(setupDirector, "License.txt"), "Text licence terms")
        ' Next reaches the licence page. A second Next without accepting brings the agree message,
        ' answered with OK, and leaves configuration hidden. Ticking rbAccept and pressing Next
        ' shows configuration and its default install folder.
        Dim output As String = Drive(setupDirector, "Setup.exe", {"@llNext_LinkClicked", "@?page2.tbLicense.Text", "@?page2.AxWebBrowser1.Visible",
            "@llNext_LinkClicked", "OK", "@?page3.PanelConfiguration.Visible", "@page2.rbAccept=True", "@llNext_LinkClicked",
            "@?page3.PanelConfiguration.Visible", "@?page3.tbInstallFolder.Text", "@llExit_LinkClicked"})
        Assert.Contains("page2.tbLicense.Text=Text licence terms", output)
        Assert.Contains("page2.AxWebBrowser1.Visible=False", output)
        Assert.Contains("Message: You must agree with the license agreement if you want to continue.", output)
        ' The two queries are adjacent in the output, so the panel went from hidden to shown
        ' across the accept.
        Assert.Contains("page3.PanelConfiguration.Visible=False" & Environment.NewLine & "page3.PanelConfiguration.Visible=True", output)
        ' The default joins C:\Program Files, company and product with the platform separator.
        Assert.Contains("page3.tbInstallFolder.Text=C:\Program Files" & Path.DirectorySeparatorChar & "Co" & Path.DirectorySeparatorChar & "Prod", output)

        ' Any other licence goes to the browser control; no licence goes straight to the configuration page.
        Dim manifest As String = Path.Combine(setupDirector, "Setup.manifest")
        WriteManifest(New ProductInfo With {.UserName = "x", .LicenseAgreement = Token & "License.htm"}, manifest)
        NewFile(Path.Combine(setupDirector, "License.htm"), "<p>HTML licence</p>")
        ' A .htm licence is read into the browser control instead.
        Assert.Contains("page2.AxWebBrowser1.Text=<p>HTML licence</p>", Drive(setupDirector, "Setup.exe", {"@llNext_LinkClicked", "@?page2.AxWebBrowser1.Text", "@llExit_LinkClicked"}))
        ' Empty art and licence fields, as SetUpSetUp writes them when nothing was picked: no image is
        ' looked for, and none is saved into the Uninstaller folder after the install.
        Directory.CreateDirectory(Path.Combine(package, "Uninstaller"))
        ' Empty strings, not absent elements, stand for unpicked images and licence.
        WriteManifest(New ProductInfo With {.UserName = "x", .IncludeUninstall = True, .BackGroundImage = "", .LogoImage = "", .SetupImage = "", .LicenseAgreement = ""}, manifest)
        ' The licence page stays hidden and configuration follows at once; the install folder is
        ' set inside the package so the installer's run stays in the test folder.
        output = Drive(setupDirector, "Setup.exe", {"@llNext_LinkClicked", "@?page2.PanelLicense.Visible", "@?page3.PanelConfiguration.Visible",
            "@page3.tbInstallFolder=" & Path.Combine(package, "Installed"), "@llNext_LinkClicked", "@?lblSetupMessage.Text", "@llExit_LinkClicked"}, {"Configurator99"})
        Assert.DoesNotContain("Message:", output)
        Assert.Contains("page2.PanelLicense.Visible=False" & Environment.NewLine & "page3.PanelConfiguration.Visible=True", output)
        ' The completion text together with no Message line shows the install finished without an
        ' image error.
        Assert.Contains("lblSetupMessage.Text=Setup has been completed successfully.", output)
    End Sub

    <Fact>
    Public Sub W3_ConfigurationWritesTheManifestsRunsTheInstallerAndLaunchesTheApplication()
        Dim pi As ProductInfo = Branded()
        ' The row below marks the main application for both shortcuts, but the user's choices on
        ' page3 decide which ones are made.
        pi.MainApplication = "[User Install Folder]/WindowsApplication1.exe"
        pi.AddInstallFile(New InstallFile With {.InstallFilePath = pi.MainApplication, .Desktop = True, .StartMenu = True})
        pi.AddInstallFile(New InstallFile With {.InstallFilePath = "[User Install Folder]/Uninstaller\Uninstall.exe"})
        Dim package As String = NewPackage(pi)
        AddImages(package)
        ' When launched, this program writes WindowsApplication1.txt in its folder, which is how
        ' the launch is detected below.
        File.Copy(Path.Combine(TestBin, "WindowsApplication1.exe"), Path.Combine(package, "WindowsApplication1.exe"))
        NewFile(Path.Combine(package, "Uninstaller", "Uninstall.exe"))
        Dim destination As String = Path.Combine(Directory.GetParent(package).FullName, "Installed")
        Dim desktopShortcut As String = Path.Combine(Home, "Desktop", "WindowsApplication1.lnk")
        Dim startMenuShortcut As String = Path.Combine(Home, ".config", "Programs", "Co", "Prod", "WindowsApplication1.lnk")
        ' Home is shared between runs, so shortcuts left by an earlier run are removed first.
        For Each shortcut As String In {desktopShortcut, startMenuShortcut}
            If File.Exists(shortcut) Then File.Delete(shortcut)
        Next

        ' Only cbDeskTop is ticked; the Start-menu choice stays off, as the manifest checks
        ' confirm.
        Dim output As String = Drive(Path.Combine(package, "SetupDirector"), "Setup.exe", {"@llNext_LinkClicked", "@page3.tbInstallFolder=" & destination,
            "@page3.cbDeskTop=True", "@llNext_LinkClicked", "@?lblSetupMessage.Text", "@?cbLaunchApplication.Visible", "@btnLaunchApplication"}, {"Configurator99"})
        Assert.Contains("lblSetupMessage.Text=Setup has been completed successfully.", output)
        Assert.Contains("cbLaunchApplication.Visible=True", output)
        Assert.Contains("Ended", output)
        ' Both copies must hold the chosen folder as user folder and destination, plus the two
        ' shortcut choices.
        For Each manifest As String In {Path.Combine(package, "SetupDirector", "Setup.manifest"), Path.Combine(package, "Uninstaller", "Setup.manifest")}
            Dim written As ProductInfo = ReadManifest(manifest)
            Assert.Equal(destination, written.UserInstallFolder)
            Assert.Equal(destination, written.InstallationDestination)
            Assert.True(written.UserSelectDesktopShortcut)
            Assert.False(written.UserSelectStartMenu)
        Next
        ' The log in the destination shows the installer ran there.
        Assert.True(File.Exists(Path.Combine(destination, "SetupLog.log")))
        ' Only the Desktop was chosen: the marked main application gets no Start-menu shortcut.
        Assert.True(File.Exists(desktopShortcut))
        Assert.False(File.Exists(startMenuShortcut))
        ' The images named in the manifest must appear in the installed Uninstaller folder; W2's
        ' empty fields produce none.
        For Each image As String In {"5Sky.png", "logo.png", "setup.png"}
            Assert.True(File.Exists(Path.Combine(destination, "Uninstaller", image)), image)
        Next
        ' OK with "Launch the Application" checked starts the installed main application.
        Dim launched As String = Path.Combine(destination, "WindowsApplication1.txt")
        ' The reply file appearing in the destination shows the installed copy, not the package
        ' copy, was started.
        Assert.True(WaitForFile(launched))
    End Sub

    <Fact>
    Public Sub W4_FinishPageStatesInATestRunAndTheRestartPage()
        Dim package As String = NewPackage(New ProductInfo With {.Company = "Co", .Product = "Prod", .TestRun = True})
        Dim setupDirector As String = Path.Combine(package, "SetupDirector")
        ' The manifest text is saved to be compared after the run.
        Dim manifest As String = File.ReadAllText(Path.Combine(setupDirector, "Setup.manifest"))
        ' In a test run, two Next presses reach the finish page.
        Dim output As String = Drive(setupDirector, "Setup.exe", {"@llNext_LinkClicked", "@llNext_LinkClicked", "@?btnLaunchApplication.Visible",
            "@?btnLaunchApplication.Enabled", "@?cbLaunchApplication.Visible", "@?page4.PanelRestartWindows.Visible", "@llExit_LinkClicked"})
        ' The launch button is shown but disabled, and the checkbox and restart panel are hidden,
        ' in that output order.
        Assert.Contains("btnLaunchApplication.Visible=True" & Environment.NewLine & "btnLaunchApplication.Enabled=False" & Environment.NewLine &
            "cbLaunchApplication.Visible=False" & Environment.NewLine & "page4.PanelRestartWindows.Visible=False", output)
        ' A test run writes no manifest and starts no installer.
        Assert.Equal(manifest, File.ReadAllText(Path.Combine(setupDirector, "Setup.manifest")))
        ' No Uninstaller folder means no installer ran.
        Assert.False(Directory.Exists(Path.Combine(package, "Uninstaller")))

        ' RebootRequired shows the restart panel; btnRebootNow writes reboot.bat beside Setup.exe,
        ' and OK answers the box that follows.
        WriteManifest(New ProductInfo With {.UserName = "x", .TestRun = True, .RebootRequired = True}, Path.Combine(setupDirector, "Setup.manifest"))
        output = Drive(setupDirector, "Setup.exe", {"@llNext_LinkClicked", "@llNext_LinkClicked", "@?page4.PanelRestartWindows.Visible", "@page4.btnRebootNow", "OK"})
        Assert.Contains("page4.PanelRestartWindows.Visible=True", output)
        Assert.Contains("Ended", output)
        ' The expected command depends on the platform the tests run on.
        Dim command As String = If(Environment.OSVersion.Platform = PlatformID.Win32NT, "Shutdown.exe -r", "RUNDLL32 SHELL32.DLL,SHExitWindowsEx 2")
        Assert.Equal(command, File.ReadAllText(Path.Combine(setupDirector, "reboot.bat")).Trim())
    End Sub

    <Fact>
    Public Sub W5_SetupDirectorLinkSaysToVisitThePageWithoutInternetExplorer()
        Dim package As String = NewPackage(New ProductInfo With {.Company = "Co", .Product = "Prod"})
        ' Without Internet Explorer, the link shows a message naming the page; OK answers it, and
        ' llExit then ends the wizard.
        Dim output As String = Drive(Path.Combine(package, "SetupDirector"), "Setup.exe", {"@llSetupDirector_LinkClicked", "OK", "@llExit_LinkClicked"})
        Assert.Contains("Message: Cannot start Internet Explorer. Please start your browser and visit http://www.setupdirector-vendor.example/SetupDirector/.", output)
        Assert.Contains("Ended", output)
    End Sub

End Class
