' Drives the program's forms as a user would. A modal dialog blocks the thread that opened it, so a timer that
' ticks inside the dialog's own message loop hands each dialog that opens, in order, to the next answer.
Module Driver
    Public Messages As New List(Of String)

    Public Sub Drive(act As Action, ParamArray answers() As Action(Of Form))
        Dim pending As New Queue(Of Action(Of Form))(answers)
        Dim before() As Form = VisibleForms()
        Dim answered As New List(Of Form)
        Dim failure As Exception = Nothing
        Dim deadline As Date = Now.AddSeconds(30)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim opened = VisibleForms().Except(before)
                If Now > deadline Then
                    failure = If(failure, New TimeoutException(pending.Count & " dialog(s) never opened or a dialog never closed"))
                    For Each dialog As Form In opened : dialog.Hide() : Next
                    Return
                End If
                Dim newest As Form = opened.Except(answered).LastOrDefault()
                If newest Is Nothing OrElse pending.Count = 0 Then Return
                answered.Add(newest)
                Dim answer As Action(Of Form) = pending.Dequeue()
                ' Not run in the tick itself: a dialog the answer opens needs the timer to tick again.
                newest.BeginInvoke(Sub()
                                       Try
                                           answer(newest)
                                       Catch ex As Exception
                                           failure = ex
                                       End Try
                                   End Sub)
            End Sub
        timer.Start()
        act()
        WaitFor(Function() pending.Count = 0 AndAlso Not answered.Any(Function(dialog) dialog.Visible), 31)
        timer.Dispose()
        If failure IsNot Nothing Then Throw failure
    End Sub

    ' Pumps the thread's messages, so that the program's awaited requests go on, until the condition holds.
    Public Sub WaitFor(condition As Func(Of Boolean), Optional iSeconds As Integer = 20)
        Dim deadline As Date = Now.AddSeconds(iSeconds)
        Do Until condition() OrElse Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Private Function VisibleForms() As Form()
        Return Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToArray()
    End Function

    ' The answer to a MsgBox: keeps its text and presses OK.
    Public Sub PressOk(box As Form)
        Messages.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
        box.DialogResult = DialogResult.OK
        box.Close()
    End Sub
End Module
