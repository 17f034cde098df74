Imports System.Xml.Serialization
Imports SetUpManifest

' The forms share one UI thread and the programs share the registry: the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the programs of this product as a user starts them: from their own folder, through their own
''' Main, with Driver.exe copied beside them to answer their boxes and do the steps (see Answerer).
''' </summary>
Public Module Programs

    Public ReadOnly TestBin As String = Path.GetDirectoryName(New Uri(GetType(Programs).Assembly.CodeBase).LocalPath)
    ''' <summary>run/, the solution folder of the built programs.</summary>
    Public ReadOnly Sol As String = Directory.GetParent(Directory.GetParent(TestBin).FullName).FullName
    ''' <summary>HOME of the programs run here, so their Desktop and Start menu are the tests' own.</summary>
    Public ReadOnly Home As String = Path.Combine(Path.GetTempPath(), "SetupDirectorTests", "home")

    Public Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "SetupDirectorTests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Runs PROGRAM in FOLDER to its end (90 s at most) and returns what the Driver printed: one
    ''' "Message: ..." line per message box, "name=value" per "@?" step, "Ended" (see Driver) and
    ''' "ExitCode=N" last.
    ''' While it runs, the message boxes titled one of OTHERS, which the programs it starts show,
    ''' are answered with Return (xdotool).
    ''' </summary>
    Public Function Drive(ByVal folder As String, ByVal program As String, ByVal steps() As String, Optional ByVal others() As String = Nothing) As String
        File.Copy(Path.Combine(TestBin, "Driver.exe"), Path.Combine(folder, "Driver.exe"), True)
        Dim output As New Text.StringBuilder
        Dim p As New Process
        p.StartInfo.FileName = "mono"
        p.StartInfo.Arguments = "Driver.exe " & program & String.Concat(steps.Select(Function(s) " """ & s & """"))
        p.StartInfo.WorkingDirectory = folder
        p.StartInfo.UseShellExecute = False
        p.StartInfo.RedirectStandardOutput = True
        p.StartInfo.EnvironmentVariables("MONO_IOMAP") = "all"
        p.StartInfo.EnvironmentVariables("HOME") = Home
        p.StartInfo.EnvironmentVariables("TMPDIR") = folder
        AddHandler p.OutputDataReceived, Sub(s, e) output.AppendLine(e.Data)
        p.Start()
        p.BeginOutputReadLine()
        Dim until As Date = Date.Now.AddSeconds(90)
        While Not p.WaitForExit(500) AndAlso Date.Now < until
            For Each title As String In If(others, {})
                Process.Start(New ProcessStartInfo("xdotool", "search --name ""^" & title & "$"" windowfocus --sync key Return") With {.UseShellExecute = False}).WaitForExit(5000)
            Next
        End While
        If Not p.HasExited Then p.Kill()
        p.WaitForExit()
        File.Delete(Path.Combine(folder, "Driver.exe"))
        Return output.ToString() & "ExitCode=" & p.ExitCode
    End Function

    ''' <summary>
    ''' A package as SetUpSetUp makes it: PACKAGE/SetupDirector holds Setup.exe, Configurator99.exe,
    ''' their DLLs and Setup.manifest; the product's files lie beside it, in PACKAGE.
    ''' </summary>
    Public Function NewPackage(ByVal pi As ProductInfo) As String
        Dim package As String = Path.Combine(NewFolder(), "Staging")
        Dim setupDirector As String = Path.Combine(package, "SetupDirector")
        Directory.CreateDirectory(setupDirector)
        For Each f As String In {"Setup/bin/Setup.exe", "Setup/bin/SetUpManifest.dll", "Setup/bin/AxInterop.SHDocVw.dll", "Setup/bin/Interop.SHDocVw.dll", "Configurator99/bin/Configurator99.exe", "Configurator99/bin/Interop.IWshRuntimeLibrary.dll"}
            File.Copy(Path.Combine(Sol, f), Path.Combine(setupDirector, Path.GetFileName(f)))
        Next
        pi.UserName = "not registered"
        WriteManifest(pi, Path.Combine(setupDirector, "Setup.manifest"))
        Return package
    End Function

    Public Sub WriteManifest(ByVal pi As ProductInfo, ByVal fileName As String)
        Using fs As New FileStream(fileName, FileMode.Create)
            Call New XmlSerializer(GetType(ProductInfo)).Serialize(fs, pi)
        End Using
    End Sub

    Public Function ReadManifest(ByVal fileName As String) As ProductInfo
        Using fs As New FileStream(fileName, FileMode.Open)
            Return CType(New XmlSerializer(GetType(ProductInfo)).Deserialize(fs), ProductInfo)
        End Using
    End Function

    ''' <summary>Waits up to 10 s for a file that a started program writes.</summary>
    Public Function WaitForFile(ByVal path As String) As Boolean
        For i As Integer = 1 To 100
            If File.Exists(path) Then Return True
            Threading.Thread.Sleep(100)
        Next
        Return False
    End Function

    Public Function NewFile(ByVal path As String, ByVal Optional text As String = "content") As String
        Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
        File.WriteAllText(path, text)
        Return path
    End Function

End Module
