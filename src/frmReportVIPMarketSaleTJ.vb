' Builds two VIP membership reports in list views. On load it sets both date pickers to today and
' fills the branch and member-type combo boxes through InitBasic. When the data source type is 0
' it then fills ListView1 through RefreshMarketVIP. RefreshMarketVIPSitedTJ fills ListView2 with
' per-member totals for one branch over the picked date range. Both refresh routines read their
' filters from the text of ComboBox1, TextChain and ComboBox2, keep only the code before the first
' "|", build the SQL by concatenation, and reuse the shared sqlstr and mds, clearing mds
' afterwards.
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports DevComponents.DotNetBar
Imports System.Windows.Forms

Partial Public Class frmReportVIPMarketSaleTJ
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Optional exact-match filter for RefreshMarketVIPSitedTJ: when it holds non-blank text, a
    ''' member is kept if that text equals its VIP_No, Sub_No or Sub_Name.
    ''' </summary>
    Friend WithEvents TextBoxX2 As DevComponents.DotNetBar.Controls.TextBoxX

    Private Sub frmReportVIPMarketSaleTJ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        DateTimePicker1.Value = Today
        DateTimePicker2.Value = Today
        '营业分店只有可以查看所有分店时才能选择
        If main_ParamList.m_blnIsAllChain And main_ParamList.m_blnReportCanSelChain Then
            ' This Enabled flag is read inside InitBasic, so it must be set before InitBasic runs;
            ' it decides whether other branches are queried at all.
            ComboBox1.Enabled = True
        Else
            ComboBox1.Enabled = False
        End If
        ' InitBasic has to run before any refresh, because the refresh routines parse the combo
        ' texts that InitBasic sets.
        Call InitBasic()
        ' For any other data source type, ListView1 stays empty after loading.
        If main_ParamList.m_intDataSourceType = 0 Then Call RefreshMarketVIP()
    End Sub

    ''' <summary>
    ''' 营业分店(ComboBox1,"No|Name")与会员类型(ComboBox2)
    ''' </summary>
    Private Sub InitBasic()
        ' Any failure closes the wait overlay and discards the error without a message. The combos
        ' may then hold only "<所有>" and the current branch.
        On Error GoTo L0
        Dim lngTemp As Long, i As Long
        Dim strTemp As String
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        ' The current branch is always added second, in "No|Name" form, even when ComboBox1 is
        ' disabled. Example: number "001" and name "Main" give "001|Main".
        strTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(strTemp)
        ' A single query supplies both lists. IdTemp is 1 for branch rows and 2 for member-type
        ' rows, and sorting by it puts branch rows first.
        sqlstr = "Select 2 As IdTemp,'会员类型' As Basic_Type,Type_Name As ItemText,'' As ItemNo From VIP_Type"
        If ComboBox1.Enabled Then
            ' The branch half leaves out the current branch through the Chain_No<>? placeholder,
            ' because that branch was already added above. UNION also removes duplicate rows.
            sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor Where Chain_No<>? UNION " & sqlstr
        End If
        sqlstr = sqlstr & " Order By IdTemp"
        ' A parameter array is passed only when the query contains the placeholder, that is, when
        ' the branch half was added.
        If ComboBox1.Enabled Then
            mds = GetDateSet(sqlstr, New Object() {Trim(main_ParamList.m_strSelChainNo)}, True)
        Else
            mds = GetDateSet(sqlstr, True)
        End If
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                lngTemp = mds.Tables(0).Rows.Count - 1
                For i = 0 To lngTemp
                    ' Rows are told apart by the Basic_Type text, not by IdTemp. Member-type rows
                    ' with a null name are skipped.
                    If Trim(mds.Tables(0).Rows(i).Item("Basic_Type").ToString) = "分店名称" Then
                        ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(i).Item("ItemNo").ToString) & "|" & Trim(mds.Tables(0).Rows(i).Item("ItemText").ToString))
                    ElseIf Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemText")) Then
                        ComboBox2.Items.Add(Trim(mds.Tables(0).Rows(i).Item("ItemText").ToString))
                    End If
                Next
            End If
            mds.Clear()
        End If
        strTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' Setting the text selects the current branch whether or not the combo is enabled, so
        ' later refreshes default to it.
        ComboBox1.Text = strTemp
        ComboBox2.Text = "<所有>"
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub frmReportVIPMarketSaleTJ_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The fixed margins of 7 and 27 pixels allow for the form border, so the tab control fills
        ' the rest of the client area below its top.
        GroupBox1.Width = Me.Width - 7
        TabControl1.Width = GroupBox1.Width
        TabControl1.Height = Me.Height - TabControl1.Top - 27
    End Sub

    Private Sub TabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        ' The group box fills its tab panel, and the list sits inside it with small fixed insets.
        GroupBoxA.Width = TabControlPanel1.Width - 6
        GroupBoxA.Height = TabControlPanel1.Height - GroupBoxA.Top - 3
        ListView1.Width = GroupBoxA.Width - 4
        ListView1.Height = GroupBoxA.Height - 10
    End Sub

    Private Sub TabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        GroupBoxB.Width = TabControlPanel2.Width - 6
        GroupBoxB.Height = TabControlPanel2.Height - GroupBoxB.Top - 3
        ListView2.Width = GroupBoxB.Width - 4
        ListView2.Height = GroupBoxB.Height - 10
    End Sub

    Private Sub TabControlPanel4_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel4.Resize
        GroupBoxD.Width = TabControlPanel4.Width - 6
        GroupBoxD.Height = TabControlPanel4.Height - GroupBoxD.Top - 3
        ' Doubling PanelP3.Left gives the panel an equal right margin. ListView4 then fills the
        ' panel, less 2 pixels.
        PanelP3.Width = GroupBoxD.Width - PanelP3.Left * 2
        PanelP3.Height = GroupBoxD.Height - PanelP3.Top - 6
        ListView4.Width = PanelP3.Width - 2
        ListView4.Height = PanelP3.Height - 2
    End Sub

    Private Sub RefreshMarketVIP()
        On Error GoTo labError
        Dim nIndex As Integer
        Dim item As ListViewItem
        Dim intPos As Long, i As Long
        ' The shop code is the text before the first "|": "001|Main" gives "001". "<所有>" is left
        ' as it is and blanked further down. Text without "|" becomes empty, which means no
        ' filter.
        Dim mstrShop As String = VB.Trim(ComboBox1.Text)
        If mstrShop <> "<所有>" Then
            intPos = VB.InStr(mstrShop, "|")
            If intPos > 0 Then
                mstrShop = VB.Mid(mstrShop, 1, intPos - 1)
            Else
                mstrShop = ""
            End If
        End If
        ' TextChain is parsed the same way. An empty code means the query reads every top-level
        ' member instead of one branch's.
        Dim mstrChain As String = VB.Trim(TextChain.Text)
        If mstrChain <> "<所有>" Then
            intPos = VB.InStr(mstrChain, "|")
            If intPos > 0 Then
                mstrChain = VB.Mid(mstrChain, 1, intPos - 1)
            Else
                mstrChain = ""
            End If
        End If
        Dim mstrVIPType As String = VB.Trim(Me.ComboBox2.Text)
        ' "<所有>" in any filter is turned into an empty string, and the query builder treats an
        ' empty string as "no condition".
        If mstrVIPType = "<所有>" Then mstrVIPType = ""

        If mstrShop = "<所有>" Then mstrShop = ""
        If mstrChain = "<所有>" Then mstrChain = ""

        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        ' The selected row index is saved before the list is cleared, so the same position can be
        ' selected again after reloading.
        nIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            nIndex = ListView1.SelectedItems(0).Index
        End If

        Me.ListView1.Items.Clear()

        Dim TotalCount As Long = 0 '会员总人数
        Dim TotalCountB As Long = 0 '会员下线总人数
        Dim TotalCountC As Long = 0 '会员下下线总人数
        Dim n As Long

        sqlstr = "SELECT a.Sub_No,b.Sub_Name,c.VIP_Type,b.Sub_Sex,b.Sub_IDType,b.Sub_IDNo,b.Sub_TelNo,b.Sub_State,SumCount,"
        ' The same function is called with levels 2 and 3 to produce SumCountB and SumCountC.
        ' These feed the downline and second-level-downline totals.
        sqlstr += " dbo.DP_GetLowerSubVIPCount(a.Sub_No,2)AS SumCountB,dbo.DP_GetLowerSubVIPCount(a.Sub_No,3)AS SumCountC"
        If mstrChain.Length > 0 Then
            ' Single quotes in the code are doubled so the value stays inside its SQL string
            ' literal.
            sqlstr &= " FROM dbo.DP_GetTopSubVIP('" & VB.Replace(mstrChain, "'", "''") & "') a,VIP_Item b,VIP_Main c WHERE b.Sub_No = a.Sub_No AND c.VIP_No=b.VIP_No"
        Else
            sqlstr += " FROM dbo.DP_GetTopSubVIPALL() a,VIP_Item b,VIP_Main c WHERE b.Sub_No = a.Sub_No AND c.VIP_No=b.VIP_No"
        End If
        If mstrVIPType.Length > 0 Then
            sqlstr &= " AND c.VIP_Type='" & VB.Replace(mstrVIPType, "'", "''") & "'"
        End If
        sqlstr += " ORDER BY a.Sub_No ASC"
        mds = GetDateSet(sqlstr, True)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                ' intPos now holds the row count, and is then reused as the last index. With 3
                ' rows the loop runs 0..2 and the totals label reads "合计: 3".
                intPos = mds.Tables(0).Rows.Count
                If intPos > 0 Then
                    intPos -= 1
                    For i = 0 To intPos
                        item = New ListViewItem
                        ' Null text columns are shown as a single space, and null counts as "0"
                        ' without being added to the totals. This way every row has the same 11
                        ' cells, in line with the columns.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Sub_No")) = False Then
                            item.Text = mds.Tables(0).Rows(i).Item("Sub_No").ToString()
                        Else
                            item.Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Sub_Name")) = False Then
                            item.SubItems.Add(VB.Trim(mds.Tables(0).Rows(i).Item("Sub_Name")))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("VIP_Type")) = False Then
                            item.SubItems.Add(VB.Trim(mds.Tables(0).Rows(i).Item("VIP_Type")))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Sub_Sex")) = False Then
                            item.SubItems.Add(VB.Trim(mds.Tables(0).Rows(i).Item("Sub_Sex")))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Sub_TelNo")) = False Then
                            item.SubItems.Add(VB.Trim(mds.Tables(0).Rows(i).Item("Sub_TelNo")))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Sub_IDType")) = False Then
                            item.SubItems.Add(VB.Trim(mds.Tables(0).Rows(i).Item("Sub_IDType")))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Sub_IDNo")) = False Then
                            item.SubItems.Add(VB.Trim(mds.Tables(0).Rows(i).Item("Sub_IDNo")))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Sub_State")) = False Then
                            item.SubItems.Add(VB.Trim(mds.Tables(0).Rows(i).Item("Sub_State")))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("SumCount")) = False Then
                            ' The value is converted to Long before it is shown and added into the
                            ' running total.
                            n = mds.Tables(0).Rows(i).Item("SumCount")
                            item.SubItems.Add(VB.Trim(n.ToString))
                            TotalCount += n
                        Else
                            item.SubItems.Add("0")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("SumCountB")) = False Then
                            n = mds.Tables(0).Rows(i).Item("SumCountB")
                            item.SubItems.Add(VB.Trim(n.ToString))
                            TotalCountB += n
                        Else
                            item.SubItems.Add("0")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("SumCountC")) = False Then
                            n = mds.Tables(0).Rows(i).Item("SumCountC")
                            item.SubItems.Add(VB.Trim(n.ToString))
                            TotalCountC += n
                        Else
                            item.SubItems.Add("0")
                        End If

                        Me.ListView1.Items.Add(item)
                    Next
                    ' The totals row has 7 blank cells under name, type, sex, phone, ID type, ID
                    ' number and state. Its last three cells line up with the count columns.
                    item = New ListViewItem
                    item.Text = "合计: " & VB.Trim((intPos + 1).ToString)
                    item.SubItems.Add(" ")
                    item.SubItems.Add(" ")
                    item.SubItems.Add(" ")
                    item.SubItems.Add(" ")
                    item.SubItems.Add(" ")
                    item.SubItems.Add(" ")
                    item.SubItems.Add(" ")
                    item.SubItems.Add(VB.Trim(TotalCount.ToString))
                    item.SubItems.Add(VB.Trim(TotalCountB.ToString))
                    item.SubItems.Add(VB.Trim(TotalCountC.ToString))
                    item.BackColor = Color.Cyan
                    ' The row's own style is used for every subitem, so the cyan background covers
                    ' the whole totals row.
                    item.UseItemStyleForSubItems = True
                    Me.ListView1.Items.Add(item)
                End If
            End If
            ' The shared dataset is cleared once its rows have been copied into the list.
            mds.Clear()
        End If
        ' The saved index is selected again only if it still exists. The totals row counts as a
        ' row, so the index can land on it.
        If Me.ListView1.Items.Count > nIndex Then
            Me.ListView1.Items(nIndex).Selected = True
        End If
        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
' Any error closes the wait overlay and its description is shown. The list may be left partly
' filled.
labError:
        Call UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
        Err.Clear()
    End Sub

    Private Sub RefreshMarketVIPSitedTJ()
        On Error GoTo labError
        Dim nIndex As Integer
        Dim item As ListViewItem
        Dim intPos As Long, i As Long
        ' The branch code is parsed from ComboBox1 exactly as in RefreshMarketVIP. Here it is
        ' required, not optional.
        Dim mstrShop As String = VB.Trim(ComboBox1.Text)
        If mstrShop <> "<所有>" Then
            intPos = VB.InStr(mstrShop, "|")
            If intPos > 0 Then
                mstrShop = VB.Mid(mstrShop, 1, intPos - 1)
            Else
                mstrShop = ""
            End If
        End If
        Dim mstrChain As String = VB.Trim(TextChain.Text)
        If mstrChain <> "<所有>" Then
            intPos = VB.InStr(mstrChain, "|")
            If intPos > 0 Then
                mstrChain = VB.Mid(mstrChain, 1, intPos - 1)
            Else
                mstrChain = ""
            End If
        End If

        Dim mstrVIPType As String = VB.Trim(Me.ComboBox2.Text)
        If mstrVIPType = "<所有>" Then mstrVIPType = ""

        If mstrShop = "<所有>" Then mstrShop = ""
        If mstrChain = "<所有>" Then mstrChain = ""

        ' With no specific branch the routine returns before the overlay is shown, and leaves
        ' ListView2 as it is.
        If mstrShop = "" Then
            MsgBox("请选择要查询数据的分店！", MsgBoxStyle.Exclamation, "提示")
            Call UcWaiterFor1.CloseWaitFor()
            Exit Sub
        End If
        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        nIndex = 0
        If Me.ListView2.SelectedItems.Count > 0 Then
            nIndex = Me.ListView2.SelectedItems(0).Index
        End If

        Me.ListView2.Items.Clear()
        ' The money and score totals are Double, while the day and time totals are Long, matching
        ' how each column is read below.
        Dim NewSumVal As Double = 0
        Dim TotalDays As Long = 0
        Dim TotalTime As Long = 0 'TimeCount
        Dim TotalScore As Double = 0
        Dim n As Long
        Dim nVal As Double
        Dim X As Integer

        sqlstr = "SELECT a.Sub_No,b.Sub_Name,c.VIP_Type,b.Sub_Sex,b.Sub_IDType,b.Sub_IDNo,b.Sub_TelNo,b.Sub_State,a.SumVal,a.SumDays,a.TimeCount,a.VIPScore"
        ' The start date is passed as a bare date and the end date with " 23:59:59" appended.
        ' Picking the same day for both therefore covers that whole day.
        sqlstr &= " FROM dbo.DP_GetSubVIPSitedTJ('" & VB.Replace(mstrShop, "'", "''") & "','" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "','" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & " 23:59:59') a,VIP_Item b,VIP_Main c"
        ' len(b.ParentSubNo)>0 keeps only members that have a parent member recorded.
        sqlstr += " WHERE b.Sub_No = a.Sub_No And c.VIP_No = b.VIP_No AND len(b.ParentSubNo)>0"

        If mstrVIPType.Length > 0 Then
            sqlstr &= " AND c.VIP_Type='" & VB.Replace(mstrVIPType, "'", "''") & "'"
        End If
        If mstrChain.Length > 0 Then
            ' In this report TextChain only narrows the results to members whose VIP_Main.Chain_No
            ' matches. It does not choose a different source function.
            sqlstr &= " AND c.Chain_No='" & VB.Replace(mstrChain, "'", "''") & "'"
        End If
        If VB.Trim(TextBoxX2.Text).Length > 0 Then
            ' The search text is trimmed and quote-doubled once for each of the three fields it
            ' can match.
            sqlstr &= " AND (b.VIP_No='" & VB.Replace(VB.Trim(TextBoxX2.Text), "'", "''") & "' OR b.Sub_No='" & VB.Replace(VB.Trim(TextBoxX2.Text), "'", "''") & "' OR b.Sub_Name='" & VB.Replace(VB.Trim(TextBoxX2.Text), "'", "''") & "')"
        End If

        sqlstr += " ORDER BY a.Sub_No ASC"
        mds = GetDateSet(sqlstr, True)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                ' X holds the row count and then the last index. The totals label shows X + 1.
                X = mds.Tables(0).Rows.Count
                If X > 0 Then
                    X -= 1
                    For i = 0 To X
                        item = New ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Sub_No")) = False Then
                            item.Text = mds.Tables(0).Rows(i).Item("Sub_No").ToString()
                        Else
                            item.Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Sub_Name")) = False Then
                            item.SubItems.Add(VB.Trim(mds.Tables(0).Rows(i).Item("Sub_Name")))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("VIP_Type")) = False Then
                            item.SubItems.Add(VB.Trim(mds.Tables(0).Rows(i).Item("VIP_Type")))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Sub_Sex")) = False Then
                            item.SubItems.Add(VB.Trim(mds.Tables(0).Rows(i).Item("Sub_Sex")))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Sub_TelNo")) = False Then
                            item.SubItems.Add(VB.Trim(mds.Tables(0).Rows(i).Item("Sub_TelNo")))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Sub_IDType")) = False Then
                            item.SubItems.Add(VB.Trim(mds.Tables(0).Rows(i).Item("Sub_IDType")))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Sub_IDNo")) = False Then
                            item.SubItems.Add(VB.Trim(mds.Tables(0).Rows(i).Item("Sub_IDNo")))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Sub_State")) = False Then
                            item.SubItems.Add(VB.Trim(mds.Tables(0).Rows(i).Item("Sub_State")))
                        Else
                            item.SubItems.Add(" ")
                        End If

                        ' SumVal and VIPScore are read as Double. SumDays and TimeCount are read
                        ' as Long, so any fraction in them would not be kept.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("SumVal")) = False Then
                            nVal = mds.Tables(0).Rows(i).Item("SumVal")
                            item.SubItems.Add(VB.Trim(nVal.ToString))
                            NewSumVal += nVal
                        Else
                            item.SubItems.Add("0")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("SumDays")) = False Then
                            n = mds.Tables(0).Rows(i).Item("SumDays")
                            item.SubItems.Add(VB.Trim(n.ToString))
                            TotalDays += n
                        Else
                            item.SubItems.Add("0")
                        End If
                        'TimeCount
                        If IsDBNull(mds.Tables(0).Rows(i).Item("TimeCount")) = False Then
                            n = mds.Tables(0).Rows(i).Item("TimeCount")
                            item.SubItems.Add(VB.Trim(n.ToString))
                            TotalTime += n
                        Else
                            item.SubItems.Add("0")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("VIPScore")) = False Then
                            nVal = mds.Tables(0).Rows(i).Item("VIPScore")
                            item.SubItems.Add(VB.Trim(nVal.ToString))
                            TotalScore += nVal
                        Else
                            item.SubItems.Add("0")
                        End If

                        Me.ListView2.Items.Add(item)
                    Next
                    ' As in ListView1, 7 blank cells keep the four totals under the SumVal,
                    ' SumDays, TimeCount and VIPScore columns.
                    item = New ListViewItem
                    item.Text = "合计: " & VB.Trim((X + 1).ToString)
                    item.SubItems.Add(" ")
                    item.SubItems.Add(" ")
                    item.SubItems.Add(" ")
                    item.SubItems.Add(" ")
                    item.SubItems.Add(" ")
                    item.SubItems.Add(" ")
                    item.SubItems.Add(" ")
                    item.SubItems.Add(VB.Trim(NewSumVal.ToString))
                    item.SubItems.Add(VB.Trim(TotalDays.ToString))
                    item.SubItems.Add(VB.Trim(TotalTime.ToString))
                    item.SubItems.Add(VB.Trim(TotalScore.ToString))
                    item.BackColor = Color.Cyan
                    item.UseItemStyleForSubItems = True
                    Me.ListView2.Items.Add(item)
                End If
            End If
            mds.Clear()
        End If
        ' The previous selection is restored only when that index still exists in the reloaded
        ' list.
        If Me.ListView2.Items.Count > nIndex Then
            Me.ListView2.Items(nIndex).Selected = True
        End If
        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
' Errors close the overlay and their description is shown. The list may be left partly filled.
labError:
        Call UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
        Err.Clear()
    End Sub

End Class
