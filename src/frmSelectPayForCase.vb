''' <summary>
''' 选择充值金额：列出固定金额充值方案(VIP_PayForCase.CaseType 2)的各档金额。The caller sets
''' m_strPayCaseListNo (VIP_PayForCase.ListNo), then reads m_blnUpdateFlag and m_fltSelPayVal.
''' </summary>
Public Class frmSelectPayForCase
    Public m_strPayCaseListNo As String
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Holds the ItemPayVal of the confirmed row, and stays 0 when the form is cancelled.
    ''' </summary>
    Public m_fltSelPayVal As Double

    Private Sub frmSelectPayForCase_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmSelectPayForCase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        ' The results are reset on every Load, so a reused instance cannot return a stale choice
        ' after being cancelled.
        m_blnUpdateFlag = False
        m_fltSelPayVal = 0
        Call RefreshCaseItem()
    End Sub

    ''' <summary>
    ''' 本分店及所有分店(Chain_No为空)适用的各档金额，与 frmInputCash 读取的档位相同
    ''' </summary>
    Private Sub RefreshCaseItem()
        On Error GoTo L0
        Dim i As Integer
        Dim itemA As ListViewItem

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        ListView1.Items.Clear()
        sqlstr = "SELECT ListNo,ItemPayVal,ItemFreeVal,Send_IntegVal,Chain_No FROM VIP_PayForCaseItem" & _
                 " WHERE CListNo=? And (Chain_No=? Or Chain_No='') Order By ItemPayVal ASC"
        ' Val turns a non-numeric m_strPayCaseListNo into 0 instead of raising an error. The chain
        ' parameter comes from main_ParamList.m_strSelChainNo, so the rows are those of the
        ' selected branch plus those with an empty Chain_No.
        mds = GetDateSet(sqlstr, New Object() {CLng(Val(m_strPayCaseListNo)), Trim(main_ParamList.m_strSelChainNo)}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For i = 0 To mds.Tables(0).Rows.Count - 1
                    itemA = New ListViewItem
                    If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemPayVal")) Then
                        itemA.Text = Trim(mds.Tables(0).Rows(i).Item("ItemPayVal").ToString)
                        ' Tag keeps the raw column value so that Button1_Click converts the number
                        ' itself, not the trimmed display text. A null amount becomes 0, and
                        ' confirming that row returns 0 with the flag set to True.
                        itemA.Tag = mds.Tables(0).Rows(i).Item("ItemPayVal")
                    Else
                        itemA.Text = "0"
                        itemA.Tag = 0
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemFreeVal")) Then
                        itemA.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("ItemFreeVal").ToString))
                    Else
                        ' A single space stands in for a missing bonus or points value, so the
                        ' column stays present but blank.
                        itemA.SubItems.Add(" ")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(i).Item("Send_IntegVal")) Then
                        itemA.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Send_IntegVal").ToString))
                    Else
                        itemA.SubItems.Add(" ")
                    End If
                    ' A Chain_No that is null or blank is shown as 所有分店, which marks a tier valid
                    ' for every branch.
                    If Not IsDBNull(mds.Tables(0).Rows(i).Item("Chain_No")) AndAlso Trim(mds.Tables(0).Rows(i).Item("Chain_No")) <> "" Then
                        itemA.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Chain_No")))
                    Else
                        itemA.SubItems.Add("所有分店")
                    End If
                    ListView1.Items.Add(itemA)
                Next
            End If
            mds.Clear()
        End If
        ' The rows are sorted by ascending ItemPayVal, so the preselected row is the smallest
        ' amount.
        If ListView1.Items.Count > 0 Then ListView1.Items(0).Selected = True
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择充值金额！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        ' CDbl reads the Tag stored in RefreshCaseItem, and the flag is set only after that
        ' conversion succeeds.
        m_fltSelPayVal = CDbl(ListView1.SelectedItems(0).Tag)
        m_blnUpdateFlag = True
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Call Button1_Click(sender, e)
    End Sub

End Class
