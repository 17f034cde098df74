' Stand-in for WindowsApplication1.exe, the sample's client program that
' NetComponent.LaunchWindowsApplication1 starts with the URL as its argument. It only reports the
' argument it got: on its output and in WindowsApplication1.txt beside itself.
Imports System.IO

Module Program

    Sub Main(ByVal args() As String)
        Dim argument As String = String.Join(Environment.NewLine, args)
        Console.WriteLine(argument)
        File.WriteAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WindowsApplication1.txt"), argument)
    End Sub

End Module
