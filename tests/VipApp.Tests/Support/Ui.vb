Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' One thread runs every form of the tests, with its own message loop, as the program's single UI
''' thread would: Ui.Run hands a test's body to it and waits. While a form of the program waits in
''' ShowDialog or MsgBox, the answers registered with OnShown and MessageAnswer are given to it.
''' </summary>
Public NotInheritable Class Ui
    Private Shared m_control As Control
    Private Shared m_failure As ExceptionDispatchInfo
    Private Shared ReadOnly m_pending As New List(Of KeyValuePair(Of Type, Func(Of Form, Boolean)))

    ''' <summary>The text of every message box the program showed, in order.</summary>
    Public Shared ReadOnly Messages As New List(Of String)
    ''' <summary>How message boxes are answered (Yes also closes a box that only has OK).</summary>
    Public Shared MessageAnswer As DialogResult = DialogResult.Yes

    ''' <summary>Runs the action on the UI thread and waits; its exception is the test's.</summary>
    Public Shared Sub Run(ByVal action As Action)
        If m_control Is Nothing Then StartThread()
        Dim failure As ExceptionDispatchInfo = Nothing
        m_control.Invoke(New MethodInvoker(Sub()
                                               Try
                                                   action()
                                               Catch ex As Exception
                                                   failure = ExceptionDispatchInfo.Capture(ex)
                                               Finally
                                                   ' What the forms left undisposed (e.g. CreateGraphics) is finalized now, while
                                                   ' this thread waits, not while it draws: libgdiplus is not thread-safe.
                                                   GC.Collect()
                                                   GC.WaitForPendingFinalizers()
                                               End Try
                                           End Sub))
        If failure Is Nothing Then failure = m_failure
        m_failure = Nothing
        SyncLock m_pending
            m_pending.Clear()
        End SyncLock
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>
    ''' When a form of type T is shown (e.g. by ShowDialog), calls the handler on it until the
    ''' handler answers True; the handler typically fills fields and clicks a button that closes it.
    ''' </summary>
    Public Shared Sub OnShown(Of T As Form)(ByVal handler As Func(Of T, Boolean))
        SyncLock m_pending
            m_pending.Add(New KeyValuePair(Of Type, Func(Of Form, Boolean))(GetType(T), Function(f) handler(CType(f, T))))
        End SyncLock
    End Sub

    ''' <summary>As above, for a handler that is done after one call.</summary>
    Public Shared Sub OnShown(Of T As Form)(ByVal handler As Action(Of T))
        OnShown(Of T)(Function(f)
                          handler(f)
                          Return True
                      End Function)
    End Sub

    ''' <summary>Lets the message loop run (timers, queued events) for about the given time.</summary>
    Public Shared Sub Pump(Optional ByVal milliseconds As Integer = 300)
        Dim t As DateTime = DateTime.Now.AddMilliseconds(milliseconds)
        While DateTime.Now < t
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    Private Shared Sub StartThread()
        Dim ready As New ManualResetEvent(False)
        Dim th As New Thread(Sub()
                                 ' With a WinForms synchronization context on this thread, Mono's WCF client
                                 ' sometimes waits its whole timeout for a reply that has already come.
                                 WindowsFormsSynchronizationContext.AutoInstall = False
                                 m_control = New Control()
                                 m_control.CreateControl()
                                 Dim h As IntPtr = m_control.Handle
                                 Dim tmr As New System.Windows.Forms.Timer With {.Interval = 100}
                                 AddHandler tmr.Tick, AddressOf Answer
                                 tmr.Start()
                                 ready.Set()
                                 Application.Run()
                             End Sub)
        th.IsBackground = True
        th.SetApartmentState(ApartmentState.STA)
        th.Start()
        ready.WaitOne()
    End Sub

    Private Shared Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        Dim forms As New List(Of Form)
        For Each f As Form In Application.OpenForms
            forms.Add(f)
        Next
        For Each f As Form In forms
            If Not f.Visible Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Messages.Add(CStr(text.GetValue(f)))
                f.DialogResult = MessageAnswer
                Continue For
            End If
            Dim handler As KeyValuePair(Of Type, Func(Of Form, Boolean)) = Nothing
            SyncLock m_pending
                handler = m_pending.FirstOrDefault(Function(p) p.Key Is f.GetType())
                If handler.Key Is Nothing Then Continue For
                m_pending.Remove(handler)
            End SyncLock
            ' Posted rather than called here, so that a dialog the handler opens is answered too.
            Dim form As Form = f
            f.BeginInvoke(New MethodInvoker(Sub()
                                                Dim done As Boolean = True
                                                Try
                                                    done = handler.Value(form)
                                                Catch ex As Exception
                                                    m_failure = ExceptionDispatchInfo.Capture(ex)
                                                End Try
                                                If Not done Then
                                                    SyncLock m_pending
                                                        m_pending.Insert(0, handler)
                                                    End SyncLock
                                                End If
                                            End Sub))
        Next
    End Sub
End Class
