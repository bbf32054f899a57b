' Shared by the CALRENO tests: they run one at a time, as the program's forms are shared, and
' Answer plays the user at the windows a job opens.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Dialogs
    ''' <summary>Runs act while a timer answers each window it opens as a user would: reply gets the
    ''' window and returns True when it has answered it; otherwise its AcceptButton is pressed, or it
    ''' is closed. A reply that throws closes its window and fails the test once act returns.
    ''' Returns the names of the windows seen, in order.</summary>
    Public Function Answer(act As Action, Optional reply As Func(Of Form, Boolean) = Nothing) As List(Of String)
        Dim before = Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible).ToList()
        Dim seen As New List(Of String), timer As New Timer With {.Interval = 200}, failure As Exception = Nothing
        AddHandler timer.Tick,
            Sub()
                Dim f = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Visible)
                If f Is Nothing OrElse before.Contains(f) Then Return
                timer.Stop()
                seen.Add(f.GetType().Name)
                f.BeginInvoke(
                    Sub()
                        timer.Start()
                        Try
                            If reply IsNot Nothing AndAlso reply(f) Then Return
                        Catch ex As Exception
                            If failure Is Nothing Then failure = ex
                            f.Close()
                            Return
                        End Try
                        If f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick() Else f.Close()
                    End Sub)
            End Sub
        timer.Start()
        Try
            act()
        Finally
            timer.Dispose()
        End Try
        If failure IsNot Nothing Then Throw New Exception("A window's answer failed", failure)
        Return seen
    End Function
End Module
