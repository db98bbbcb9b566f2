' Runs a test's body on a thread of its own, as the program runs its forms there. Each message box
' the body raises is answered with the button the test names and its text kept; a dialog the test
' expects is handed, once shown, to the test's own steps.
Imports System.Threading

Friend Module UI
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly steps As New Dictionary(Of Type, Action(Of Form))
    Private ReadOnly handled As New HashSet(Of Form)
    Public Answer As DialogResult
    ''' <summary>Answers for the next message boxes, in turn, before Answer.</summary>
    Public ReadOnly Answers As New Queue(Of DialogResult)

    Public Sub Run(ByVal body As Action, Optional ByVal answerWith As DialogResult = DialogResult.OK)
        Dim failure As Exception = Nothing
        Messages.Clear()
        steps.Clear()
        handled.Clear()
        Answers.Clear()
        Answer = answerWith
        Dim t As New Thread(
            Sub()
                Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
                AddHandler timer.Tick, AddressOf Tick
                timer.Start()
                Try
                    body()
                Catch ex As Exception
                    failure = ex
                End Try
                timer.Stop()
                ' The thread's forms, shown or hidden dialogs alike and those a failed step
                ' left open, go with it: left to the finalizer, a form lays out its disposed
                ' owner and ends the process.
                Dim forms = Global.norbelor.My.MyProject.Forms
                For Each field In forms.GetType().GetFields(Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    Dim f = TryCast(field.GetValue(forms), Form)
                    If f IsNot Nothing Then f.Dispose()
                Next
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    f.Dispose()
                Next
            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        ' The test's fonts are finalized between tests, not while the next test's windows make
        ' theirs: a run once ended mid-suite in libgdiplus freeing a font twice (GdipDeleteFont).
        GC.Collect()
        GC.WaitForPendingFinalizers()
        If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
    End Sub

    ''' <summary>Runs the steps on the next shown form of type T (a modal dialog, say).</summary>
    Public Sub OnShown(Of T As Form)(ByVal act As Action(Of T))
        steps(GetType(T)) = Sub(f) act(CType(f, T))
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                If Not handled.Add(f) Then Continue For
                Dim textField = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Messages.Add(f.Text & ": " & If(textField Is Nothing, "", CStr(textField.GetValue(f))))
                f.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), Answer)
            ElseIf steps.ContainsKey(f.GetType()) Then
                Dim act = steps(f.GetType())
                steps.Remove(f.GetType())
                ' Run after this tick, so that dialogs the steps open are answered by later ticks.
                f.BeginInvoke(act, f)
            End If
        Next
    End Sub
End Module
