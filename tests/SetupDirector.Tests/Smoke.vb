Public Class Smoke
    <Fact>
    Public Sub Probe()
        Console.WriteLine("STARTUP " & Application.StartupPath & " CWD " & Environment.CurrentDirectory)
        Using a As New Driver.Answerer("Yes")
            Dim r = MsgBox("hello?", MsgBoxStyle.YesNo)
            Assert.Equal(MsgBoxResult.Yes, r)
            Assert.Equal("hello?", a.Messages(0))
        End Using
        Throw New Exception("STARTUP " & Application.StartupPath & " CWD " & Environment.CurrentDirectory)
    End Sub
End Class
