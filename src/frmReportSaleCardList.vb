' Shows a report of VIP cards registered per branch, filtered by area, branch, salesperson and a
' registration time range, and totals the card values. Load sets a whole-day range and enables the
' area and branch pickers from global parameters. It then fills the pickers through InitBasic, and
' for data source type 0 it runs RefreshReport at once. InitBasic fills the area and branch lists
' and then the salesperson list through InitSalerList, and changing the branch later refills the
' salespeople. Picker entries are "number|name" strings, and each query method cuts out the number
' before the first "|" to build its filter.
Option Explicit On
Public Class frmReportSaleCardList
    ''' <summary>
    ''' True only while Load runs, so that branch changes made by InitBasic do not trigger a second
    ''' salesperson reload through ComboBox2_SelectedIndexChanged.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean
    Private Sub frmReportSaleCardList_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        m_blnIsFristRefresh = True
        DateTimePicker1.Value = Today()
        ' Adding 23.9999 hours to midnight gives 23:59:59.64, which prints as 23:59:59 in the
        ' query format, so the default range covers all of today.
        DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)
        If main_ParamList.m_blnReportCanSelArea = True Then
            ComboBox1.Enabled = True
        Else
            ComboBox1.Enabled = False
        End If
        If main_ParamList.m_blnReportCanSelChain = True Then
            ComboBox2.Enabled = True
        Else
            ComboBox2.Enabled = False
        End If
        ' The pickers must be filled before RefreshReport, because RefreshReport reads its area,
        ' branch and salesperson filters from their text.
        Call InitBasic()
        ' For any other data source type, the list stays empty until the user presses Button1.
        If main_ParamList.m_intDataSourceType = 0 Then
            Call RefreshReport()
        End If
        m_blnIsFristRefresh = False
    End Sub
    ''' <summary>
    ''' Stretches the group boxes and the list to follow the form's size, so the list fills the
    ''' space below the filter area.
    ''' </summary>
    Private Sub ReSizeForm()
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    Private Sub frmReportConsumeChain_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        Call ReSizeForm()
    End Sub
    Private Sub InitBasic()
        Dim lngRowCount As Long
        Dim i As Long
        Dim strBasicType As String
        Dim strTemp As String
        On Error GoTo InitBasic_Err
        ' Every exit path closes this wait display, including the early exit and the error
        ' handler.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox3.Items.Clear()

        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        ComboBox3.Items.Add("<所有>")

        ' The current branch is always added right after "<所有>" and is chosen by default, so the
        ' report starts scoped to it.
        strTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox2.Items.Add(strTemp)

        ' When both are off, only the current branch and its salespeople are offered and no
        ' branch or area lookup is made.
        If ComboBox1.Enabled = False And ComboBox2.Enabled = False Then
            ComboBox1.Text = "<所有>"
            strTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
            ComboBox2.Text = strTemp
            Call InitSalerList()
            UcWaiterFor1.CloseWaitFor()
            Exit Sub
        End If
        ' sqlstr and mds are reused by InitBasic, InitSalerList and RefreshReport, so each query
        ' overwrites the previous text and data set.
        sqlstr = ""
        If ComboBox2.Enabled = True Then
            sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
            ' The current branch is left out here because it was already added above, which keeps
            ' it from appearing twice.
            sqlstr = sqlstr & " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "' union"
        End If
        ' When the branch picker is disabled, only this area query runs. The IdTemp order puts
        ' branches (1) before areas (2), so each list keeps the database order within its own
        ' type.
        sqlstr = sqlstr & " Select 2 As IDTemp,'区域名称' As Basic_Type,Area_Name As ItemText,Area_No As ItemNo"
        sqlstr = sqlstr & " From Area_Infor  Order By IdTemp"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngRowCount = mds.Tables(0).Rows.Count
                If lngRowCount > 0 Then
                    lngRowCount = lngRowCount - 1
                    For i = 0 To lngRowCount
                        If Not IsDBNull(mds.Tables(0).Rows(CType(i, Integer))("Basic_Type")) Then
                            strBasicType = Trim(CStr(mds.Tables(0).Rows(CType(i, Integer))("Basic_Type")))
                        Else
                            strBasicType = ""
                        End If
                        ' Rows are sent to a picker by their Basic_Type label. A row whose type is
                        ' null or unknown is skipped.
                        Select Case strBasicType
                            Case "分店名称"
                                If Not IsDBNull(mds.Tables(0).Rows(CType(i, Integer))("ItemNo")) Then
                                    ' Builds "number|name". A null name still leaves the "|", so
                                    ' the number can always be cut out later.
                                    strTemp = Trim(CStr(mds.Tables(0).Rows(CType(i, Integer))("ItemNo").ToString))
                                Else
                                    strTemp = ""
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(CType(i, Integer))("ItemText")) Then
                                    strTemp = strTemp & "|" & Trim(CStr(mds.Tables(0).Rows(CType(i, Integer))("ItemText").ToString))
                                Else
                                    strTemp = strTemp & "|"
                                End If
                                ComboBox2.Items.Add(strTemp)

                            Case "区域名称"
                                If Not IsDBNull(mds.Tables(0).Rows(CType(i, Integer))("ItemNo")) Then
                                    strTemp = Trim(CStr(mds.Tables(0).Rows(CType(i, Integer))("ItemNo").ToString))
                                Else
                                    strTemp = ""
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(CType(i, Integer))("ItemText")) Then
                                    strTemp = strTemp & "|" & Trim(CStr(mds.Tables(0).Rows(CType(i, Integer))("ItemText").ToString))
                                Else
                                    strTemp = strTemp & "|"
                                End If
                                ComboBox1.Items.Add(strTemp)
                        End Select
                    Next i
                End If
            End If
            mds.Clear()
        End If
        ' Resets the defaults after the lists are filled. Setting ComboBox2.Text can fire
        ' SelectedIndexChanged, but during Load the first-refresh flag keeps that handler from
        ' acting.
        ComboBox1.Text = "<所有>"
        ComboBox3.Text = "<所有>"
        strTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox2.Text = strTemp
        ' The text was just set to the current branch, so the salesperson list is normally loaded
        ' here.
        If ComboBox2.Text <> "<所有>" Then
            Call InitSalerList()
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
InitBasic_Err:
        ' Errors are dropped without a message. Any lists filled before the failure stay as they
        ' are.
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds the salesperson picker for the branch chosen in ComboBox2. It always resets the
    ''' picker to "&lt;所有&gt;" first, so a previous branch's salespeople never remain.
    ''' </summary>
    Private Sub InitSalerList()
        Dim lngP1 As Long
        Dim lngRowCount As Long, i As Long
        Dim strTemp As String
        On Error GoTo InitSale_Err
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        strTemp = Trim(ComboBox2.Text)
        If strTemp <> "<所有>" Then
            ' Cuts out the branch number before the first "|". For example, "001|Main" gives lngP1
            ' = 4, so Mid returns "001". Text without a "|" gives an empty number.
            lngP1 = InStr(strTemp, "|")
            If lngP1 > 0 Then
                strTemp = Mid(strTemp, 1, CType(lngP1 - 1, Integer))
            Else
                strTemp = ""
            End If
        Else
            strTemp = ""
        End If
        ComboBox3.Items.Clear()
        ComboBox3.Items.Add("<所有>")
        ComboBox3.Text = "<所有>"
        ' With "<所有>" or no branch number, only the "<所有>" entry is offered and no query is made.
        If strTemp = "" Then
            UcWaiterFor1.CloseWaitFor()
            Exit Sub
        End If
        ' Salespeople are the Pmbasic_Inform rows whose Item_Temp equals the branch number. Single
        ' quotes are doubled so the value stays inside the SQL string literal.
        sqlstr = "Select Item_Value From Pmbasic_Inform Where Basic_Type='销售员' And Item_Temp='" & Replace(strTemp, "'", "''") & "'"
        sqlstr = sqlstr & " Order By Item_Value"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngRowCount = mds.Tables(0).Rows.Count
                If lngRowCount > 0 Then
                    lngRowCount = lngRowCount - 1
                    For i = 0 To lngRowCount
                        If Not IsDBNull(mds.Tables(0).Rows(CType(i, Integer))("Item_Value")) Then
                            ComboBox3.Items.Add(Trim(CStr(mds.Tables(0).Rows(CType(i, Integer))("Item_Value"))))
                        End If
                    Next i
                End If
            End If
            mds.Clear()
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
InitSale_Err:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds the report list from the current filters, adds a total row when any rows are found,
    ''' and tries to keep the same row index selected.
    ''' </summary>
    Private Sub RefreshReport()
        Dim lngRowCount As Long, i As Long
        Dim strTemp As String, strBakChainNo As String
        Dim lngP1 As Long, dblAmount As Double
        Dim ListItem As System.Windows.Forms.ListViewItem
        Dim intSelIndex As Integer
        On Error GoTo RefRep_Err
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        dblAmount = 0
        intSelIndex = 0
        ' Remembers only the position of the selection, not the record. After a refresh, the same
        ' index is selected even if it now holds a different row.
        If ListView1.SelectedItems.Count > 0 Then
            intSelIndex = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        ' strTemp keeps "<所有>" when no area is chosen, and the check further down then leaves out
        ' the area filter.
        strTemp = Trim(ComboBox1.Text)
        If strTemp <> "<所有>" Then
            lngP1 = InStr(strTemp, "|")
            If lngP1 > 0 Then
                strTemp = Mid(strTemp, 1, CType(lngP1 - 1, Integer))
            Else
                strTemp = ""
            End If
        End If
        strBakChainNo = Trim(ComboBox2.Text)
        If strBakChainNo <> "<所有>" Then
            lngP1 = InStr(strBakChainNo, "|")
            If lngP1 > 0 Then
                strBakChainNo = Mid(strBakChainNo, 1, CType(lngP1 - 1, Integer))
            Else
                strBakChainNo = ""
            End If
        End If

        ' Joins each card item to its VIP record, that record's branch, and the commission type
        ' with the same type name and branch. CardVal is taken from the commission type.
        sqlstr = "Select b.VIP_No,b.VIP_Name,b.VIP_Type,b.VIP_SaleMan,a.Sub_No,a.Sub_Name,a.RegisterTime,c.Chain_No,c.Chain_Name,d.CardVal"
        sqlstr = sqlstr & ",b.Chain_No From VIP_Item a,VIP_Main b,Chain_Infor c,Commiss_Type d"
        sqlstr = sqlstr & " Where(a.VIP_No = b.VIP_No And b.Chain_No = c.Chain_No And d.Type_Name = b.VIP_Type And d.Chain_No = b.Chain_No)"
        ' Both bounds include their end points and are sent as "yyyy-MM-dd HH:mm:ss" text.
        sqlstr = sqlstr & " And a.RegisterTime>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " And a.RegisterTime<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(strTemp) <> "<所有>" Then
            sqlstr = sqlstr & " And c.Area_No='" & Replace(Trim(strTemp), "'", "''") & "'"
        End If
        If Trim(strBakChainNo) <> "<所有>" Then
            sqlstr = sqlstr & " And b.Chain_No='" & Replace(Trim(strBakChainNo), "'", "''") & "'"
        End If
        If Trim(ComboBox3.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And b.VIP_SaleMan='" & Replace(Trim(ComboBox3.Text), "'", "''") & "'"
        End If
        sqlstr = sqlstr & "Order By c.Chain_No ASC"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngRowCount = mds.Tables(0).Rows.Count
                If lngRowCount > 0 Then
                    lngRowCount = lngRowCount - 1
                    For i = 0 To lngRowCount
                        ' The first column shows "branch number|branch name". The subitems follow
                        ' in this order: VIP number, VIP name, item number, item name, VIP type,
                        ' registration time, salesperson, card value and branch number.
                        ListItem = New System.Windows.Forms.ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(CType(i, Integer))("Chain_No")) Then
                            strBakChainNo = mds.Tables(0).Rows(CType(i, Integer))("Chain_No").ToString
                        Else
                            strBakChainNo = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CType(i, Integer))("Chain_Name")) Then
                            strBakChainNo = strBakChainNo & "|" & mds.Tables(0).Rows(CType(i, Integer))("Chain_Name").ToString
                        Else
                            strBakChainNo = strBakChainNo & "|"
                        End If
                        ListItem.Text = strBakChainNo

                        If Not IsDBNull(mds.Tables(0).Rows(CType(i, Integer))("VIP_No")) Then
                            ListItem.SubItems.Add(mds.Tables(0).Rows(CType(i, Integer))("VIP_No"))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CType(i, Integer))("VIP_Name")) Then
                            ListItem.SubItems.Add(mds.Tables(0).Rows(CType(i, Integer))("VIP_Name"))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CType(i, Integer))("Sub_No")) Then
                            ListItem.SubItems.Add(mds.Tables(0).Rows(CType(i, Integer))("Sub_No"))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CType(i, Integer))("Sub_Name")) Then
                            ListItem.SubItems.Add(mds.Tables(0).Rows(CType(i, Integer))("Sub_Name"))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CType(i, Integer))("VIP_Type")) Then
                            ListItem.SubItems.Add(mds.Tables(0).Rows(CType(i, Integer))("VIP_Type"))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CType(i, Integer))("RegisterTime")) Then
                            ListItem.SubItems.Add(Format(mds.Tables(0).Rows(CType(i, Integer))("RegisterTime"), "yyyy-MM-dd HH:mm"))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CType(i, Integer))("VIP_SaleMan")) Then
                            ListItem.SubItems.Add(mds.Tables(0).Rows(CType(i, Integer))("VIP_SaleMan"))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If
                        ' Only non-null values are added to the total. A null value is shown as
                        ' "0" and adds nothing.
                        If Not IsDBNull(mds.Tables(0).Rows(CType(i, Integer))("CardVal")) Then
                            ListItem.SubItems.Add(mds.Tables(0).Rows(CType(i, Integer))("CardVal").ToString)
                            dblAmount = dblAmount + mds.Tables(0).Rows(CType(i, Integer))("CardVal")
                        Else
                            ListItem.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CType(i, Integer))("Chain_No")) Then
                            ListItem.SubItems.Add(mds.Tables(0).Rows(CType(i, Integer))("Chain_No"))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If
                        ListView1.Items.Add(ListItem)
                    Next i

                    ' The total row is added only when the query returned rows. lngRowCount was
                    ' lowered by one for the loop, so the count shown is lngRowCount + 1.
                    ListItem = New System.Windows.Forms.ListViewItem
                    ListItem.Text = "合计=> 记录数:" & Trim(((lngRowCount + 1).ToString))
                    ' Seven blanks are added first so that the sum falls under the card value
                    ' column, and a final blank fills the branch number column.
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(Trim(dblAmount.ToString))
                    ListItem.SubItems.Add(" ")
                    ListView1.Items.Add(ListItem)
                End If
            End If
            mds.Clear()
        End If
        ' The old index is selected again only if it still exists. After an empty result, the list
        ' has no selection.
        If ListView1.Items.Count > intSelIndex Then
            ListView1.Items.Item(intSelIndex).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
RefRep_Err:
        UcWaiterFor1.CloseWaitFor()
        MsgBox("获取报表数据失败: " & Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button2.Click
        ' Passes ListView1 to the print settings form together with a title and a subtitle built
        ' from the area picker text and the date range. The form is shown modally and disposed
        ' when it closes.
        Dim frm As New frmListViewPrintSet
        frm.m_objListView = ListView1
        frm.m_strReportTitle = "售卡提成明细表"
        frm.m_strReportSubTitle = "所属区域:" & Trim(ComboBox1.Text) & _
            ", 营业时间:" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "至" & _
            DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss")
        frm.ShowDialog()
        frm.Dispose()
        frm = Nothing
    End Sub

    Private Sub Button3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub

    ''' <summary>
    ''' Reloads salespeople when the user picks another branch. During Load this is skipped, because
    ''' InitBasic loads them itself.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        If m_blnIsFristRefresh = False Then
            Call InitSalerList()
        End If
    End Sub
End Class
