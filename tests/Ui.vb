Imports System.Reflection

''' <summary>
''' Runs the tests' window work on one thread, as the program runs its window on one, and gives each
''' test the program's main form, loaded from default settings with no stations.
''' </summary>
Friend Module Ui

    Private ReadOnly Work As New Concurrent.BlockingCollection(Of Action)()
    Private ReadOnly Worker As Threading.Thread = StartWorker()

    Private Function StartWorker() As Threading.Thread
        Dim thread As New Threading.Thread(Sub()
                                               For Each job As Action In Work.GetConsumingEnumerable()
                                                   job()
                                               Next
                                           End Sub) With {.IsBackground = True}
        thread.SetApartmentState(Threading.ApartmentState.STA)
        thread.Start()
        Return thread
    End Function

    Friend Sub OnUiThread(ByVal body As Action)
        Dim failure As Exception = Nothing
        Using done As New Threading.ManualResetEventSlim()
            Work.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' Runs body with a fresh main form; defaults first, so no earlier test's settings or stations count.
    ''' </summary>
    Friend Sub WithForm(ByVal body As Action(Of MainForm))
        OnUiThread(Sub()
                       SettingsStore.Default.Reset()
                       IO.File.Delete(MainForm.StationsFile)
                       Dim form As MainForm = ShowForm()
                       Try
                           body(form)
                       Finally
                           ___zalroto.My.MyProject.Forms.MainForm = Nothing
                       End Try
                   End Sub)
    End Sub

    ''' <summary>
    ''' Shows the program's main form, its default instance, as the program starts it.
    ''' </summary>
    Friend Function ShowForm() As MainForm
        Dim form As MainForm = ___zalroto.My.MyProject.Forms.MainForm
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' Closes the form and shows the next one, as a new run of the program does.
    ''' </summary>
    Friend Function Restart(ByVal form As MainForm) As MainForm
        form.Dispose()
        SettingsStore.Default.Reload()
        Return ShowForm()
    End Function

    ''' <summary>
    ''' Adds a station through the add-station dialog that the main form opens.
    ''' </summary>
    Friend Sub AddStation(ByVal form As MainForm, ByVal name As String, ByVal url As String)
        form.ButtonX10.PerformClick()
        Dim dialog As AddStationForm = ___zalroto.My.MyProject.Forms.AddStationForm
        dialog.NameBox.Text = name
        dialog.UrlBox.Text = url
        dialog.OkButton.PerformClick()
    End Sub

    ''' <summary>
    ''' Sets the first alarm to this second and lets the clock tick, as when the alarm time comes.
    ''' </summary>
    Friend Sub RingNow(ByVal form As MainForm)
        Do While Date.Now.Millisecond > 600
            Threading.Thread.Sleep(50)
        Loop
        form.TimeSelector1.SelectedTime = TimeSpan.FromSeconds(Math.Floor(Date.Now.TimeOfDay.TotalSeconds))
        Raise(form.Timer1, "OnTick")
    End Sub

    ''' <summary>
    ''' Calls a method the target keeps to itself: an OnEvent method that raises one of its events, or a form's own member.
    ''' </summary>
    Friend Sub Raise(ByVal target As Object, ByVal method As String, ByVal ParamArray args As Object())
        Dim found As MethodInfo = target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic)
        Try
            found.Invoke(target, If(args.Length = 0, New Object() {EventArgs.Empty}, args))
        Catch ex As TargetInvocationException
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
    End Sub

    ''' <summary>
    ''' Answers the next modal dialog with the given result once it is up; returns the texts it showed.
    ''' </summary>
    Friend Function AnswerDialog(ByVal result As DialogResult) As List(Of String)
        Dim shown As New List(Of String)
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each open As Form In Application.OpenForms
                                       If open.Modal Then
                                           timer.Stop()
                                           shown.Add(open.Text)
                                           For Each c As Control In open.Controls
                                               shown.Add(c.Text)
                                           Next
                                           open.DialogResult = result
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Return shown
    End Function

End Module
