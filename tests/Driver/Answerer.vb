''' <summary>
''' Answers, from a test, the modal boxes that the code under test shows, in order: a message box by
''' the text of the button to click ("OK", "Yes", "No", "Cancel"; with no step left, its first
''' button), a file or folder dialog by the path to pick. A timer on the UI thread does it, inside
''' the box's own message loop. A step "@name", "@name=value" or "@?name" is done on the top form
''' that is not a box: it clicks a control (a dotted path of fields) or calls a method by name
''' (arguments Nothing), sets a control's Checked (True/False) or Text, or prints "name=value" (a
''' dotted path of fields and properties).
''' </summary>
Public Class Answerer
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly steps As Queue(Of String)
    Private WithEvents timer As New Timer With {.Interval = 100}
    Private busy As Boolean
    Private ReadOnly answered As New HashSet(Of Form)
    Private seen As New HashSet(Of Form)

    Public Sub New(ByVal ParamArray steps() As String)
        Me.steps = New Queue(Of String)(steps)
        timer.Start()
    End Sub

    ' A WithEvents control is a field named with a leading underscore behind its property.
    Private Shared Function Member(ByVal target As Object, ByVal name As String) As Object
        Const Any As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        Dim t As Type = target.GetType()
        While t IsNot Nothing
            Dim f As FieldInfo = If(t.GetField(name, Any), t.GetField("_" & name, Any))
            If f IsNot Nothing Then Return f.GetValue(target)
            t = t.BaseType
        End While
        Dim p As PropertyInfo = target.GetType().GetProperty(name, Any)
        Return If(p Is Nothing, Nothing, p.GetValue(target))
    End Function

    Private Shared Function Path(ByVal target As Object, ByVal names As String) As Object
        For Each name As String In names.Split("."c)
            If target IsNot Nothing Then target = Member(target, name)
        Next
        Return target
    End Function

    Private Sub timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
        Dim forms As Form() = Application.OpenForms.Cast(Of Form)().ToArray()
        Dim isBox As Func(Of Form, Boolean) = Function(f) f.GetType().Name = "MessageBoxForm" OrElse f.GetType().Name = "DialogForm"
        Dim top As Form = forms.Where(Function(f) Not isBox(f)).LastOrDefault()
        ' A box is answered once it has been shown for a tick (a dialog sets itself up as it shows),
        ' and only once, though it may stay open for a moment after its answer.
        Dim showing As Form() = forms.Where(Function(f) isBox(f) AndAlso f.Visible AndAlso Not answered.Contains(f)).ToArray()
        Dim boxes As Form() = showing.Where(Function(f) seen.Contains(f)).ToArray()
        seen = New HashSet(Of Form)(showing)
        Dim nextStep As String = If(steps.Count > 0, steps.Peek(), "")
        If boxes.Length > 0 AndAlso Not nextStep.StartsWith("@") Then
            Dim box As Form = boxes.Last()
            answered.Add(box)
            AddHandler box.VisibleChanged, Sub(o, args) If Not box.Visible Then answered.Remove(box)
            If box.GetType().Name = "MessageBoxForm" Then
                Dim text As String = CStr(Member(box, "msgbox_text"))
                Messages.Add(text)
                Console.WriteLine("Message: " & text)
                Dim buttons As Button() = CType(Member(box, "buttons"), Button()).Where(Function(b) b IsNot Nothing).ToArray()
                Dim answer As String = If(steps.Count > 0, steps.Dequeue(), buttons(0).Text)
                buttons.First(Function(b) b.Text = answer).PerformClick()
            ElseIf TypeOf Member(box, "owner") Is FolderBrowserDialog Then
                CType(Member(box, "owner"), FolderBrowserDialog).SelectedPath = steps.Dequeue()
                box.DialogResult = DialogResult.OK
            Else
                CType(Path(box, "owner.fileNameComboBox"), ComboBox).Text = steps.Dequeue()
                CType(Path(box, "owner.openSaveButton"), Button).PerformClick()
            End If
        ElseIf nextStep.StartsWith("@") AndAlso top IsNot Nothing AndAlso Not busy Then
            ' Done from the message queue, not inside this tick, so that a box it opens is answered.
            steps.Dequeue()
            busy = True
            top.BeginInvoke(New Action(Sub() DoStep(top, nextStep.Substring(1))))
        End If
    End Sub

    Private Sub DoStep(ByVal top As Form, ByVal stepText As String)
        busy = False
        Dim name As String = stepText.Split("="c)(0)
        If name.StartsWith("?") Then
            Console.WriteLine(name.Substring(1) & "=" & CStr(Path(top, name.Substring(1))))
        ElseIf stepText.Contains("=") Then
            Dim value As String = stepText.Substring(name.Length + 1)
            If value = "True" OrElse value = "False" Then
                CallByName(Path(top, name), "Checked", CallType.Let, CBool(value))
            Else
                CallByName(Path(top, name), "Text", CallType.Let, value)
            End If
        ElseIf Member(top, name.Split("."c)(0)) IsNot Nothing Then
            CallByName(Path(top, name), "PerformClick", CallType.Method)
        Else
            Dim handler As MethodInfo = top.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
            handler.Invoke(top, New Object(handler.GetParameters().Length - 1) {})
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub

End Class
