' Tests the shared manifest classes and the sample component directly, without starting the
' programs under test. L1 sends a ProductInfo through WriteManifest and ReadManifest and back, and
' L2 checks CheckLicense. The N1 tests use NetComponent's string, URL, event, exception and launch
' members. The last test relies on WindowsApplication1.exe in the test folder writing the argument
' it receives into WindowsApplication1.txt, and on the machine key Software\SampleProject.
Imports SetUpManifest
Imports SampleNetComponent

''' <summary>
''' The two libraries: the manifest classes every program shares, and the sample COM component.
''' </summary>
Public Class LibraryTests

    <Fact>
    Public Sub L1_ManifestRoundTripKeepsTheEmptySlotAndTheEntries()
        Dim pi As New ProductInfo With {.Company = "Co", .Product = "Prod", .MainApplication = "[User Install Folder]\app.exe"}
        ' A new ProductInfo already holds one empty slot at index 0, and added entries follow it.
        Assert.Equal(1, pi.InstallFilesLength)
        pi.AddInstallFile(New InstallFile With {.InstallFilePath = "[User Install Folder]\app.exe", .Desktop = True})
        pi.AddInstallFile(New InstallFile With {.InstallFilePath = "[User Install Folder]\bin\lib.dll", .RegisterAsComPlus = True})
        pi.AddRegistryKey(New RegistryKey With {.ID = "HKEY_LOCAL_MACHINE", .Key = "Software\Co", .FieldName = "Count", .DwordValue = 7})
        Dim manifest As String = Path.Combine(NewFolder(), "Setup.manifest")
        WriteManifest(pi, manifest)
        Dim back As ProductInfo = ReadManifest(manifest)

        Assert.Equal("Co", back.Company)
        Assert.Equal("[User Install Folder]\app.exe", back.MainApplication)
        ' One empty slot plus two added files gives 3; likewise 2 for the single registry key.
        Assert.Equal(3, back.InstallFilesLength)
        ' The empty slot survives serialisation as Nothing, not as a default object.
        Assert.Null(back.GetInstallFile(0))
        Assert.True(back.GetInstallFile(1).Desktop)
        Assert.Equal("[User Install Folder]\bin\lib.dll", back.GetInstallFile(2).InstallFilePath)
        Assert.True(back.GetInstallFile(2).RegisterAsComPlus)
        Assert.Equal(2, back.RegistryKeyLength)
        Assert.Null(back.GetRegistryKey(0))
        Assert.Equal(7, back.GetRegistryKey(1).DwordValue)
    End Sub

    <Fact>
    Public Sub L2_CheckLicenseRefusesANumberThatIsNotTheUsersKey()
        Dim pi As New ProductInfo With {.UserName = "not registered"}
        ' The user name 'not registered' fails with no key, and again with the arbitrary 12345.
        Assert.False(pi.CheckLicense())
        pi.LicenseKey = 12345
        Assert.False(pi.CheckLicense())
    End Sub

    <Fact>
    Public Sub N1_NetComponentAnswersAsItsClientsUseIt()
        Dim component As New NetComponent
        component.SetString("x")
        ' SetString appends a fixed suffix naming the component, and ReadWriteProperty returns the
        ' result.
        Assert.Equal("x from 'NetComponent'", component.ReadWriteProperty)
        component.setURL("http://localhost/a")
        Assert.Equal("http://localhost/a", component.GetURL())

        ' The handler sets the ByRef flag when the argument is 'stop'; RaiseTheEvent must pass
        ' that change back to the caller's variable.
        AddHandler component.SampleEvent, Sub(arg As String, ByRef stopIt As Boolean) stopIt = (arg = "stop")
        Dim cancel As Boolean
        component.RaiseTheEvent("stop", cancel)
        Assert.True(cancel)

        Dim ex As Exception = Assert.ThrowsAny(Of Exception)(Sub() component.ThrowTheException())
        ' The hex literal is an Integer with the top bit set, compared with HResult as an Integer.
        Assert.Equal(&H80001234, ex.HResult)
    End Sub

    <Fact>
    Public Sub N1_LaunchWindowsApplication1PassesTheUrlAsOneQuotedArgument()
        ' WindowsApplication1.exe (the stand-in) lies beside the tests; a bare name is found in the
        ' current folder under Mono.
        Dim reply As String = Path.Combine(TestBin, "WindowsApplication1.txt")
        ' Deleted first so WaitForFile succeeds only on a fresh reply.
        File.Delete(reply)
        ' The key gives the test folder as the program's installed folder.
        Registry.LocalMachine.CreateSubKey("Software\SampleProject").SetValue("InstalledFolder", TestBin)
        ' The URL holds a space, embedded quotes, a backslash before a quote and a trailing
        ' backslash, all of which command-line quoting must escape; the reply must match it
        ' exactly.
        Dim url As String = "C:\a b\say ""hi\"" \"
        Dim component As New NetComponent
        component.setURL(url)
        Environment.CurrentDirectory = TestBin
        component.LaunchWindowsApplication1()
        ' WaitForFile allows up to 10 seconds for the launched program to write its reply.
        Assert.True(WaitForFile(reply))
        Assert.Equal(url, File.ReadAllText(reply))

        ' Without the key, the program is looked up from the current folder.
        File.Delete(reply)
        Registry.LocalMachine.DeleteSubKeyTree("Software\SampleProject")
        Call New NetComponent().LaunchWindowsApplication1()
        ' Only the reply's existence is checked on this second launch.
        Assert.True(WaitForFile(reply))
    End Sub

End Class
