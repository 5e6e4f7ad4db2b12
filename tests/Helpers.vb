''' <summary>
''' Drives the forms as a user would, on the test's own thread: raises a control's own events,
''' pumps its messages, and answers the modal dialogs the code opens.
''' </summary>
Module Helpers

    Sub Raise(ByVal control As Object, ByVal onEvent As String, ByVal e As EventArgs)
        control.GetType().GetMethod(onEvent, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(control, New Object() {e})
    End Sub

    Sub Pump(ByVal done As Func(Of Boolean), ByVal seconds As Integer)
        Dim until As DateTime = Now.AddSeconds(seconds)
        Do Until done() OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' Runs act; a dialog titled caption that it opens is handed to answer (or closed) and True is
    ''' returned. A dialog with another title is closed too, so no test hangs on it.
    ''' </summary>
    Function DialogShown(ByVal caption As String, ByVal act As Action, Optional ByVal answer As Action(Of Form) = Nothing) As Boolean
        Dim seen As Boolean = False
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form))
                    If f.Modal Then
                        timer.Stop()
                        seen = seen OrElse f.Text = caption
                        If f.Text = caption AndAlso answer IsNot Nothing Then answer(f) Else f.Close()
                    End If
                Next
            End Sub
        timer.Start()
        act()
        timer.Dispose()
        Return seen
    End Function

    Function NewForm() As frmMain
        Dim frm As New frmMain
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

End Module
