<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helper: the program's windows run on one UI thread of their own, as in the program, and
''' the message boxes they show meanwhile are answered (the next queued answer, else the first
''' button) and their texts kept.
''' </summary>
Public Module UI
    Private mInvoker As Control
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Answers As New Queue(Of DialogResult)
    ''' <summary>Called once for each modal window of the program that opens (not message boxes).</summary>
    Public OnDialog As Action(Of Form)

    Public Sub Run(action As Action)
        If mInvoker Is Nothing Then Start()
        Dim err As Exception = Nothing
        mInvoker.Invoke(New MethodInvoker(Sub()
                                              ' Fonts the windows left are freed now, while this thread waits: Mono's libgdiplus frees them unsafely
                                              ' on the finalizer thread while this one draws, and at times corrupts its heap (double free).
                                              GC.Collect() : GC.WaitForPendingFinalizers()
                                              Try
                                                  action()
                                              Catch ex As Exception
                                                  err = ex
                                              End Try
                                          End Sub))
        If err IsNot Nothing Then Throw New Exception(err.ToString, err)
    End Sub

    Public Function Run(Of T)(f As Func(Of T)) As T
        Dim r As T
        Run(Sub() r = f())
        Return r
    End Function

    ''' <summary>The message boxes' texts since the last call, joined by new lines.</summary>
    Public Function TakeMessages() As String
        SyncLock Messages
            Dim s = String.Join(vbLf, Messages)
            Messages.Clear()
            Return s
        End SyncLock
    End Function

    Private Sub Start()
        Dim ready As New ManualResetEvent(False)
        Dim startError As Exception = Nothing
        ' No X input method: Mono's XIM is a known cause of crashes with windows on a thread other than the main one (one
        ' was seen here in XCreateIC), and it keeps an input context for every window it made; typing needs none.
        Environment.SetEnvironmentVariable("MONO_WINFORMS_XIM_STYLE", "disabled")
        Dim t As New Thread(Sub()
                                Try
                                    mInvoker = New Control
                                    mInvoker.CreateControl()
                                Catch ex As Exception
                                    ' Mono's first display connection failed: the windows can't run in this test host.
                                    startError = ex
                                    ready.Set()
                                    Return
                                End Try
                                ' An error of a window's event ends up as a message, as the program's users would see it.
                                Application.SetUnhandledExceptionMode(UnhandledExceptionMode.CatchException)
                                AddHandler Application.ThreadException, Sub(s, ex)
                                                                            SyncLock Messages
                                                                                Messages.Add(ex.Exception.Message)
                                                                            End SyncLock
                                                                        End Sub
                                Dim timer As New System.Windows.Forms.Timer With {.Interval = 150}
                                AddHandler timer.Tick, AddressOf AnswerDialogs
                                timer.Start()
                                ready.Set()
                                Application.Run()
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        ready.WaitOne()
        If startError IsNot Nothing Then
            mInvoker = Nothing
            Throw New Exception("The UI thread did not start.", startError)
        End If
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() StopWindows(t)
    End Sub

    ''' <summary>
    ''' Ends the windows' thread, its windows disposed, before the test domain unloads: Mono then finalizes every object
    ''' of the domain, fonts the windows still use among them, and libgdiplus must not free those while the windows draw
    ''' (a double free in GdipDeleteFont was seen there).
    ''' </summary>
    Private Sub StopWindows(t As Thread)
        mInvoker.BeginInvoke(New MethodInvoker(AddressOf Application.ExitThread))
        t.Join(30000)
        GC.Collect() : GC.WaitForPendingFinalizers()
    End Sub

    Private ReadOnly mSeen As New HashSet(Of Form)

    Private Sub AnswerDialogs(sender As Object, e As EventArgs)
        Const Flags = BindingFlags.NonPublic Or BindingFlags.Instance
        ' A default instance shown again (ShowDialog on the same form) is a new dialog.
        mSeen.RemoveWhere(Function(f) Not f.Visible)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If f.GetType.FullName = "System.Windows.Forms.MessageBox+MessageBoxForm" Then
                If Not f.Visible Then Continue For
                SyncLock Messages
                    Messages.Add(CStr(f.GetType.GetField("msgbox_text", Flags).GetValue(f)))
                End SyncLock
                Dim buttons = CType(f.GetType.GetField("buttons", Flags).GetValue(f), Button()).Where(Function(b) b IsNot Nothing)
                Dim answer = If(Answers.Count > 0, Answers.Dequeue.ToString, buttons.First.Text)
                buttons.First(Function(b) b.Text.Replace("&", "") = answer).PerformClick()
            ElseIf f.Modal AndAlso f.Visible AndAlso OnDialog IsNot Nothing AndAlso mSeen.Add(f) Then
                ' Posted, so that message boxes the dialog shows are answered by the next ticks.
                Dim handler = OnDialog
                mInvoker.BeginInvoke(New MethodInvoker(Sub() handler(f)))
            End If
        Next
    End Sub
End Module
