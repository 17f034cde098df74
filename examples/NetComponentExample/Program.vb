Imports SampleNetComponent

''' <summary>
''' Uses NetComponent as a COM client would and prints what it answered. Run it from its own folder:
''' WindowsApplication1.exe, the client program that NetComponent starts, lies beside it.
''' </summary>
Module Program

    Private WithEvents component As New NetComponent

    Sub Main()
        component.SetString("Hello")
        Console.WriteLine("GetString: " & component.GetString())
        component.ReadWriteProperty = "Property"
        Console.WriteLine("ReadWriteProperty: " & component.ReadWriteProperty)

        Dim cancel As Boolean = False
        component.RaiseTheEvent("Example event", cancel)
        Console.WriteLine("Cancel after SampleEvent: " & cancel)

        component.setURL("http://localhost/page?a=1&b=""two""")
        Console.WriteLine("GetURL: " & component.GetURL())

        Try
            component.ThrowTheException()
        Catch ex As Exception
            Console.WriteLine("ThrowTheException: HRESULT " & Hex(ex.HResult))
        End Try

        ' NetComponent finds WindowsApplication1.exe through HKLM Software\SampleProject InstalledFolder.
        Dim reply As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WindowsApplication1.txt")
        File.Delete(reply)
        Registry.LocalMachine.CreateSubKey("Software\SampleProject").SetValue("InstalledFolder", AppDomain.CurrentDomain.BaseDirectory)
        component.LaunchWindowsApplication1()
        For i As Integer = 1 To 100
            If File.Exists(reply) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Console.WriteLine("WindowsApplication1 was started with: " & File.ReadAllText(reply))
    End Sub

    Private Sub component_SampleEvent(ByVal arg As String, ByRef Cancel As Boolean) Handles component.SampleEvent
        Console.WriteLine("SampleEvent: " & arg)
        Cancel = True
    End Sub

End Module
