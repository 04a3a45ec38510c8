<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs each test on one thread kept for them, as the program's UI thread (with its My.Application and
''' My.Forms), started with the given command line, and answers the modal message boxes it opens.
''' </summary>
Friend Class Ui
    Private Shared ReadOnly tests As New Concurrent.BlockingCollection(Of Action)
    Private Shared ReadOnly uiThread As Thread = StartUiThread()

    ' The text of each message box shown, in order.
    Friend ReadOnly Shown As New List(Of String)
    ' The button to press in each message box, in order; when none is left, the first button.
    Friend ReadOnly Answers As New Queue(Of String)

    Private Shared Function StartUiThread() As Thread
        Dim thread As New Thread(
            Sub()
                SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                For Each test As Action In tests.GetConsumingEnumerable()
                    test()
                Next
            End Sub) With {.IsBackground = True}
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        Return thread
    End Function

    Friend Sub Run(ByVal body As Action, ByVal ParamArray args() As String)
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim
        Dim recordFailure As ThreadExceptionEventHandler = Sub(sender, e) failure = If(failure, e.Exception)
        tests.Add(
            Sub()
                Dim boxWatch As New System.Windows.Forms.Timer With {.Interval = 100}
                Try
                    GetType(ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.NonPublic Or BindingFlags.Instance) _
                        .SetValue(Program.Application, New ReadOnlyCollection(Of String)(args))
                    AddHandler Application.ThreadException, recordFailure
                    AddHandler boxWatch.Tick, AddressOf AnswerBoxes
                    boxWatch.Start()
                    body()
                Catch ex As Exception
                    failure = If(failure, ex)
                Finally
                    ' Lets what the test started settle, then closes every window it left open.
                    PumpUntil(Function() False, 1)
                    boxWatch.Dispose()
                    RemoveHandler Application.ThreadException, recordFailure
                    For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
                        form.Dispose()
                    Next
                    done.Set()
                End Try
            End Sub)
        done.Wait()
        If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
    End Sub

    ' Pumps the UI thread's messages until the condition holds; False after the given time.
    Friend Shared Function PumpUntil(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 30) As Boolean
        Dim deadline As Date = Date.Now.AddSeconds(seconds)
        Do Until condition()
            If Date.Now > deadline Then Return False
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return True
    End Function

    Private Sub AnswerBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
            If Not box.Visible Then Continue For
            Shown.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
            Dim buttons = box.Controls.OfType(Of Button)()
            Dim answer As String = If(Answers.Count > 0, Answers.Dequeue(), buttons.First().Text)
            buttons.First(Function(b) b.Text = answer).PerformClick()
        Next
    End Sub
End Class
