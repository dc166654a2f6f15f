''' <summary>
''' Drives the library's modal dialogs from a test: each step runs on a timer tick inside the
''' message loop of whatever dialog is open, so a step may itself open a message box.
''' </summary>
Friend Module mDriver
    Private Failure As Exception
    Private Timers As New List(Of Timer)

    ''' <summary>
    ''' Runs the steps 300 ms apart. A failing step is kept for Done and every open form closed.
    ''' </summary>
    Sub Steps(ParamArray Actions() As Action)
        Failure = Nothing
        For i As Integer = 0 To Actions.Length
            Dim Act As Action = If(i < Actions.Length, Actions(i), Sub() Throw New TimeoutException("A dialog stayed open."))
            Dim Tmr As New Timer With {.Interval = If(i < Actions.Length, 300 * (i + 1), 300 * i + 15000)}
            AddHandler Tmr.Tick, Sub()
                                     Tmr.Stop()
                                     Try
                                         Act()
                                     Catch ex As Exception
                                         If Failure Is Nothing Then Failure = ex
                                         For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
                                             frm.Close()
                                         Next
                                     End Try
                                 End Sub
            Timers.Add(Tmr)
            Tmr.Start()
        Next
    End Sub

    ''' <summary>
    ''' Stops what is left of the steps and throws the first failure.
    ''' </summary>
    Sub Done()
        For Each Tmr As Timer In Timers
            Tmr.Dispose()
        Next
        Timers.Clear()
        If Failure IsNot Nothing Then Throw New Exception("A step failed.", Failure)
    End Sub

    Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T).Last
    End Function

    ''' <summary>
    ''' Answers the open message box and gives back its caption.
    ''' </summary>
    Function Answer(ByVal Result As DialogResult) As String
        Dim Box As Form = Application.OpenForms.Cast(Of Form).Last(Function(f) f.GetType.Name = "MessageBoxForm")
        Answer = Box.Text
        Box.DialogResult = Result
    End Function

    ''' <summary>
    ''' Raises a control's event as a user's action would, through its protected On... method.
    ''' </summary>
    Sub Raise(ByVal Ctrl As Control, ByVal EventName As String, Optional ByVal Args As EventArgs = Nothing)
        GetType(Control).GetMethod("On" & EventName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Ctrl, {If(Args, EventArgs.Empty)})
    End Sub
End Module
