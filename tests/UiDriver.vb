''' <summary>
''' Drives the program's modal dialogs from inside their own message loops.
''' </summary>
Friend Module UiDriver

    Private ReadOnly _timers As New List(Of Timer)

    ''' <summary>
    ''' Drops the handlers whose form never showed.
    ''' </summary>
    Sub StopAll()
        _timers.ForEach(Sub(t) t.Dispose())
        _timers.Clear()
    End Sub

    ''' <summary>
    ''' Runs act once on the first visible open form of type T, as soon as it shows.
    ''' </summary>
    Sub OnForm(Of T As Form)(act As Action(Of T))
        OnForm(Of T)(Function(x) True, act)
    End Sub

    Private Sub OnForm(Of T As Form)(isIt As Func(Of T, Boolean), act As Action(Of T))
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible AndAlso isIt(x))
                                 If f Is Nothing Then Exit Sub
                                 tmr.Dispose()
                                 act(f)
                             End Sub
        _timers.Add(tmr)
        tmr.Start()
    End Sub

    ''' <summary>
    ''' Closes the next message box and hands back its text through the returned list.
    ''' </summary>
    Function OnMessageBox() As List(Of String)
        Dim texts As New List(Of String)
        OnForm(Of Form)(Function(x) x.GetType().Name = "MessageBoxForm",
                        Sub(f)
                            texts.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                            f.Close()
                        End Sub)
        Return texts
    End Function

    ''' <summary>
    ''' Pumps messages until done is true or five seconds pass.
    ''' </summary>
    Function WaitFor(done As Func(Of Boolean)) As Boolean
        Dim sw = Diagnostics.Stopwatch.StartNew()
        Do Until done() OrElse sw.ElapsedMilliseconds > 5000
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return done()
    End Function

    Sub SignIn(userId As String)
        OnForm(Of LoginForm)(Sub(f)
                                 f.TxtUserId.Text = userId
                                 f.TxtPassword.Text = "pw"
                                 f.BtnOK.PerformClick()
                             End Sub)
    End Sub

    Sub PickStation(projectName As String, stationName As String)
        OnForm(Of DlgLoadStation)(Sub(f)
                                      f.CboProject.Text = projectName
                                      f.CboStation.Text = stationName
                                      f.BtnOK.PerformClick()
                                  End Sub)
    End Sub
End Module
