''' <summary>
''' 等待提示控件：查询或保存远程数据时在窗体上显示提示信息
''' </summary>
Public Class ucWaiterFor

    ''' <summary>
    ''' 立即显示提示信息；p_lngDelay 大于0时，在该毫秒数后自动隐藏
    ''' </summary>
    Public Sub ShowWaitFor(ByVal p_strMsg As String, Optional ByVal p_lngDelay As Long = 0)
        On Error GoTo L0
        ' Stopping the timer first keeps an auto-hide left from an earlier call from hiding this
        ' new message. Refresh paints it at once, before the caller goes on.
        Timer1.Enabled = False
        Label1.Text = p_strMsg
        Me.Visible = True
        Me.BringToFront()
        Me.Refresh()
        If p_lngDelay > 0 Then
            Timer1.Interval = CInt(p_lngDelay)
            Timer1.Enabled = True
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    '隐藏提示信息
    Public Sub CloseWaitFor()
        Timer1.Enabled = False
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Fires only when ShowWaitFor was given a delay.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        CloseWaitFor()
    End Sub
End Class
