Imports System.Reflection
Imports Xunit

' The programs' windows and their shared state are used by one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the windows that the programs show modally (their screens, MsgBox, frmErreur) from a
''' timer that ticks inside the modal loop, so that no test waits on a dialog.
''' </summary>
Friend Module Ui
    Private ReadOnly waiting As New List(Of Timer)
    Private ReadOnly answered As New HashSet(Of Form)
    Private failure As Exception

    ''' <summary>The texts of the message boxes answered so far.</summary>
    Friend ReadOnly Messages As New List(Of String)

    ''' <summary>Runs answer on the next window of type T that the code under test shows.</summary>
    Friend Sub Answer(Of T As Form)(ByVal answer As Action(Of T))
        AnswerWhen(Function(f) TypeOf f Is T, Sub(f) answer(DirectCast(f, T)))
    End Sub

    ''' <summary>Notes the text of the next message box and answers it with result.</summary>
    Friend Sub AnswerMsgBox(Optional ByVal result As DialogResult = DialogResult.OK)
        AnswerWhen(Function(f) f.GetType().Name = "MessageBoxForm",
                   Sub(f)
                       Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                       f.DialogResult = result
                   End Sub)
    End Sub

    ''' <summary>Accepts the next colour dialog with OK, as a user who chose its colour.</summary>
    Friend Sub AnswerColorDialog()
        AnswerWhen(Function(f) f.GetType().Name = "DialogForm", Sub(f) Descendants(f).OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick())
    End Sub

    Private Function Descendants(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Descendants(c)))
    End Function

    Private Sub AnswerWhen(ByVal match As Func(Of Form, Boolean), ByVal answer As Action(Of Form))
        Dim timer As New Timer With {.Interval = 50}
        waiting.Add(timer)
        AddHandler timer.Tick,
            Sub()
                Dim shown = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso Not answered.Contains(f) AndAlso match(f))
                If shown Is Nothing Then Exit Sub
                timer.Stop()
                waiting.Remove(timer)
                answered.Add(shown)
                Try
                    answer(shown)
                Catch ex As Exception
                    failure = If(failure, ex)
                    For Each open In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
                        open.Close()
                    Next
                End Try
            End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Fails when an answer failed, or when the number of windows awaited that never showed is
    ''' other than unanswered; clears the messages.
    ''' </summary>
    Friend Sub Done(Optional ByVal unanswered As Integer = 0)
        Dim missed = waiting.Count
        waiting.ForEach(Sub(t) t.Stop())
        waiting.Clear()
        Messages.Clear()
        Dim caught = failure
        failure = Nothing
        If caught IsNot Nothing Then Throw New Xunit.Sdk.XunitException("A window's answer failed: " & caught.ToString())
        Assert.Equal(unanswered, missed)
    End Sub

    ''' <summary>Raises a control's event as a user's key or double-click would.</summary>
    Friend Sub Raise(ByVal target As Control, ByVal handler As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {e})
    End Sub

    ''' <summary>Whether the text box keeps the typed character.</summary>
    Friend Function Keeps(ByVal box As TextBox, ByVal key As Char) As Boolean
        Dim e As New KeyPressEventArgs(key)
        Raise(box, "OnKeyPress", e)
        Return Not e.Handled
    End Function
End Module
