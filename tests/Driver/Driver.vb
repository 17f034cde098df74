''' <summary>
''' Driver.exe PROGRAM.exe [STEP ...]: copied beside a program of this product, it runs that
''' program's own Main in this process (so Application.StartupPath is the program's folder) while an
''' Answerer answers its boxes and does the steps. The program's End ends this process: "Ended" is
''' printed when the process ends by End or by the end of Main (not by an unhandled exception).
''' </summary>
Module Driver

    Sub Main(ByVal args() As String)
        Dim program As Assembly = Assembly.LoadFrom(IO.Path.Combine(Application.StartupPath, args(0)))
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub(sender, e) Console.WriteLine("Ended")
        Dim answers As New Answerer(args.Skip(1).ToArray())
        Dim entry As MethodInfo = program.EntryPoint
        entry.Invoke(Nothing, If(entry.GetParameters().Length = 0, Nothing, New Object() {New String() {}}))
    End Sub

End Module
