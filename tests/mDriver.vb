''' <summary>
''' Drives the library's modal dialogs from a test: each step runs on a timer tick inside the
''' message loop of whatever dialog is open, so a step may itself open a message box.
''' </summary>
Friend Module mDriver
    Private Failure As Exception
    Private Timers As New List(Of Timer)

    Sub Steps(ParamArray Actions() As Action)
        StepsEvery(300, Actions)
    End Sub

    ''' <summary>
    ''' Runs the steps Interval ms apart. A failing step is kept for Done and every open form
    ''' closed; so is a dialog still open 15 s after the last step.
    ''' </summary>
    Sub StepsEvery(ByVal Interval As Integer, ParamArray Actions() As Action)
        Failure = Nothing
        For i As Integer = 0 To Actions.Length
            Dim Act As Action = If(i < Actions.Length, Actions(i), Sub() Throw New TimeoutException("A dialog stayed open."))
            Dim Tmr As New Timer With {.Interval = If(i < Actions.Length, Interval * (i + 1), Interval * i + 15000)}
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

    ''' <summary>
    ''' Writes a program Name into a new folder that records its first argument in the file
    ''' Received; gives back the folder.
    ''' </summary>
    Function Recorder(ByVal Name As String, ByVal Received As String) As String
        Dim Folder As String = IO.Path.Combine(IO.Path.GetTempPath, IO.Path.GetRandomFileName)
        IO.Directory.CreateDirectory(Folder)
        IO.File.WriteAllText(IO.Path.Combine(Folder, Name), "#!/bin/sh" & vbLf & "echo ""$1"" > " & Received & vbLf)
        Shell("chmod +x " & IO.Path.Combine(Folder, Name), AppWinStyle.Hide, True)
        Return Folder
    End Function

    ''' <summary>
    ''' Waits up to five seconds for a recorder to write the file, and gives back what it wrote.
    ''' </summary>
    Function Recorded(ByVal Received As String) As String
        For Wait As Integer = 1 To 50
            If IO.File.Exists(Received) AndAlso FileLen(Received) > 0 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return IO.File.ReadAllText(Received).Trim
    End Function
End Module
