<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shared by the tests: runs a form's handler while a timer answers the message boxes and modal
''' dialogs that it opens, as a user's click would.
''' </summary>
Public Module TestSupport

    ''' <summary>
    ''' Runs action; every 100 ms a timer on this thread closes any open modal form (a MsgBox, a
    ''' ShowDialog) with the given result and records its text. Returns the texts seen, in order.
    ''' </summary>
    Public Function AnsweringDialogs(ByVal action As Action, Optional ByVal answer As DialogResult = DialogResult.OK) As List(Of String)
        Dim seen As New List(Of String)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.Modal Then
                                       Dim message = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                       seen.Add(If(message Is Nothing, f.Text, CStr(message.GetValue(f))))
                                       f.DialogResult = answer
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>Lets queued window messages and timers run, for about ms milliseconds.</summary>
    Public Sub Pump(Optional ByVal ms As Integer = 200)
        Dim sw = Stopwatch.StartNew()
        While sw.ElapsedMilliseconds < ms
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub
End Module
