' Runs a test's body on a thread of its own, as the program runs its forms there, and answers each
' message box the body raises with the button the test names, keeping its text.
Imports System.Threading

Friend Module UI
    Public ReadOnly Messages As New List(Of String)

    Public Sub Run(ByVal body As Action, Optional ByVal answer As DialogResult = DialogResult.OK)
        Dim failure As Exception = Nothing
        Messages.Clear()
        Dim t As New Thread(
            Sub()
                Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
                AddHandler timer.Tick, Sub() AnswerMessageBoxes(answer)
                timer.Start()
                Try
                    body()
                Catch ex As Exception
                    failure = ex
                End Try
                timer.Stop()
            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Private Sub AnswerMessageBoxes(ByVal answer As DialogResult)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Dim text = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Messages.Add(f.Text & ": " & If(text Is Nothing, "", CStr(text.GetValue(f))))
                f.DialogResult = answer
            End If
        Next
    End Sub
End Module
