''' <summary>
''' Shows a report of VIP sub-members whose birthday month and day fall between two picked dates,
''' optionally filtered by chain store and VIP type, and ends it with a totals row. On load the
''' chain combo is enabled or locked from global parameters, then InitBasic fills both filter combos
''' from the database. The report is built at once only when the data source type is 0.
''' RefreshReport reads the pickers and combo texts, queries through the shared sqlstr and mds
''' variables, and fills ListView1, which the print button hands to a print-setup dialog.
''' </summary>
Public Class frmReportVIPBorth

  Private Sub frmReportVIPBorth_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Call SetFormIcon(Me)
    DateTimePicker1.Value = Today
    ' The end picker starts on the same date, just before midnight; only its month and day are
    ' read when the report is built.
    DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)

    ' ComboBox1 must be enabled or disabled before InitBasic runs, because InitBasic queries the
    ' other chains only when this combo is enabled.
    If (main_ParamList.m_blnIsAllChain = True) Then
      If (main_ParamList.m_blnReportCanSelChain = True) Then
        ComboBox1.Enabled = True
      Else
        ComboBox1.Enabled = False
      End If
    Else
      ComboBox1.Enabled = False
    End If
    InitBasic()

    If (main_ParamList.m_intDataSourceType = 0) Then RefreshReport() '数据来源于远程数据库
  End Sub

  ''' <summary>
  ''' Keeps both group boxes at the form width minus fixed margins, and stretches GroupBox2 and the
  ''' list down to the remaining height.
  ''' </summary>
  Private Sub ReSizeForm()
    GroupBox1.Width = Me.Width - 7
    GroupBox2.Width = GroupBox1.Width
    GroupBox2.Height = Me.Height - GroupBox2.Top - 27
    ListView1.Width = GroupBox2.Width - 4
    ListView1.Height = GroupBox2.Height - 10
  End Sub

  Private Sub frmReportVIPBorth_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    '重新调整窗体
    ReSizeForm()
  End Sub

  ''' <summary>
  ''' Fills the chain combo with "&lt;所有&gt;" (all), the default chain and, when the combo is
  ''' enabled, each other chain. It fills the type combo with "&lt;所有&gt;" and each VIP type name.
  ''' Chain entries use the form "No|Name", which RefreshReport splits at the first "|".
  ''' </summary>
  Private Sub InitBasic() '初始化基本信息
    Dim i As Long, j As Long
    Dim strType As String, m_strItem As String
    ' Any error jumps to L0, which closes the wait message but skips setting the default combo
    ' texts at the end.
    On Error GoTo L0
    UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
    ComboBox1.Items.Clear() '分店
    ComboBox2.Items.Clear() '会员类型
    ComboBox1.Items.Add("<所有>")
    ComboBox2.Items.Add("<所有>")
    m_strItem = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName) '默认分店
    ComboBox1.Items.Add(m_strItem) '默认分店
    sqlstr = ""
    ' The default chain is excluded here because it was already added above, so it is not listed
    ' twice.
    If (ComboBox1.Enabled = True) Then
      sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
      sqlstr = sqlstr & " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "' UNION"
    End If
    sqlstr = sqlstr & " Select 2 As IdTemp,'会员类型' As Basic_Type,Type_Name As ItemText,'' As ItemNo From VIP_Type"
    ' IdTemp is 1 for chains and 2 for types, so chain rows come ahead of type rows in the result.
    sqlstr = sqlstr & " Order By IdTemp"
    mds = GetDateSet(sqlstr, True)
    If (mds Is Nothing = False) Then
      If (mds.Tables.Count > 0) Then
        i = mds.Tables(0).Rows.Count
        If (i > 0) Then
          i = i - 1
          For j = 0 To i
            If (IsDBNull(mds.Tables(0).Rows(j).Item("Basic_Type")) = False) Then
              strType = Trim(mds.Tables(0).Rows(j).Item("Basic_Type"))
            Else
              strType = ""
            End If
            ' Rows are routed by the Basic_Type label that the query attached; a null label
            ' becomes empty and matches neither case.
            Select Case strType
              Case "分店名称"
                If (IsDBNull(mds.Tables(0).Rows(j).Item("ItemNo")) = False) Then
                  m_strItem = Trim(mds.Tables(0).Rows(j).Item("ItemNo").ToString)
                Else
                  m_strItem = ""
                End If
                If (IsDBNull(mds.Tables(0).Rows(j).Item("ItemText")) = False) Then
                  m_strItem = m_strItem & "|" & Trim(mds.Tables(0).Rows(j).Item("ItemText").ToString)
                Else
                  m_strItem = m_strItem & "|"
                End If
                ' A null chain number or name still yields an entry, such as "|Name" or "No|".
                ComboBox1.Items.Add(m_strItem)
              Case "会员类型"
                If (IsDBNull(mds.Tables(0).Rows(j).Item("ItemText")) = False) Then
                  ComboBox2.Items.Add(mds.Tables(0).Rows(j).Item("ItemText").ToString)
                End If
            End Select
          Next
        End If
      End If
      mds.Clear()
    End If
    m_strItem = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName) '默认分店
    ComboBox1.Text = m_strItem
    ComboBox2.Text = "<所有>"
L0:
    UcWaiterFor1.CloseWaitFor()
    Err.Clear()
  End Sub

  ''' <summary>
  ''' Rebuilds ListView1 from the database for the current date range and filters, appends a red
  ''' totals row, and tries to keep the previously selected row index highlighted.
  ''' </summary>
  Private Sub RefreshReport()
    Dim i As Long, lngRecordCount As Long
    Dim lstViewItem As ListViewItem
    Dim dblUsedSum As Double, dblLiftSum As Double, dblIntegVal As Double
    Dim m_lngPosition As Integer, strChainNo As String
    Dim strStartBorth As String, strEndBorth As String
    On Error GoTo L0
    ' Only month and day are kept, as MM-dd, so the year on the pickers is ignored; for example
    ' 2024-03-05 gives "03-05".
    strStartBorth = DateTimePicker1.Value.Month.ToString("00") & "-" & DateTimePicker1.Value.Day.ToString("00")
    strEndBorth = DateTimePicker2.Value.Month.ToString("00") & "-" & DateTimePicker2.Value.Day.ToString("00")
    UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
    dblUsedSum = 0
    dblLiftSum = 0
    dblIntegVal = 0
    m_lngPosition = 0
    If (ListView1.SelectedItems.Count > 0) Then m_lngPosition = ListView1.SelectedItems(0).Index '当前行的位置
    ListView1.Items.Clear()
    strChainNo = Trim(ComboBox1.Text)
    ' For "No|Name", the text before the first "|" is the chain number, so "001|Main" gives "001".
    ' Text without "|" gives an empty chain number, which is still applied as a filter below.
    If (strChainNo <> "<所有>") Then
      i = InStr(strChainNo, "|")
      If (i > 0) Then
        strChainNo = Mid(strChainNo, 1, i - 1)
      Else
        strChainNo = ""
      End If
    End If
    '**************************************************************
    'VIP_No, Sub_No, Sub_Name, Sub_Sex, Sub_Borth, Sub_TelNo,Sub_Like
    'VIP_No,Chain_No,VIP_UsedSum,VIP_LiftSum,VIP_IntegSum,VIP_IntegVal,VIP_State,VIP_OprTime,PrepayDate,PaypointDate,VIP_Type
    sqlstr = "Select b.Chain_No,c.Chain_Name,b.VIP_No,b.VIP_Type,b.VIP_UsedSum,b.VIP_LiftSum,b.VIP_IntegVal,b.VIP_State,"
    sqlstr = sqlstr & "a.Sub_No ,a.Sub_Name,a.Sub_Sex,a.Sub_Borth,a.Sub_TelNo,a.Sub_Like,a.Sub_State,a.RegisterTime"
    sqlstr = sqlstr & " From VIP_Item a,VIP_Main b,Chain_Infor c Where a.VIP_No=b.VIP_No And b.Chain_No=c.Chain_No"
    ' Style 120 turns a birth date into yyyy-mm-dd, and the rightmost five characters are mm-dd.
    ' For example 1990-03-15 becomes "03-15", which falls between "03-01" and "03-31". Because
    ' both sides have the same MM-dd shape, text order follows calendar order within one year.
    sqlstr = sqlstr & " And (Right(convert(varchar(10),a.Sub_Borth,120),5) Between '" & strStartBorth & "' and '" & strEndBorth & "')"
    If (Trim(strChainNo) <> "<所有>") Then
      sqlstr = sqlstr & " And b.Chain_No='" & Replace(Trim(strChainNo), "'", "''") & "'"
    End If
    ' A blank type text is treated like "<所有>" and adds no filter.
    If (Trim(ComboBox2.Text) <> "<所有>") And (Trim(ComboBox2.Text) <> "") Then
      sqlstr = sqlstr & " And b.VIP_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
    End If
    sqlstr = sqlstr & " Order By b.VIP_Type,b.Chain_No,a.VIP_No,a.Sub_No ASC"
    mds = GetDateSet(sqlstr, True)
    If (mds Is Nothing = False) Then
      If (mds.Tables.Count > 0) Then
        lngRecordCount = mds.Tables(0).Rows.Count
        If (lngRecordCount > 0) Then
          lngRecordCount = lngRecordCount - 1
          For i = 0 To lngRecordCount
            lstViewItem = New ListViewItem()
            ' Each null field is shown as a single space, so every row has the same number of
            ' columns as the totals row.
            If (IsDBNull(mds.Tables(0).Rows(i).Item("VIP_No")) = False) Then
              lstViewItem.Text = mds.Tables(0).Rows(i).Item("VIP_No").ToString
            Else
              lstViewItem.Text = " "
            End If
            If (IsDBNull(mds.Tables(0).Rows(i).Item("Sub_No")) = False) Then
              lstViewItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Sub_No")))
            Else
              lstViewItem.SubItems.Add(" ")
            End If
            If (IsDBNull(mds.Tables(0).Rows(i).Item("Sub_Name")) = False) Then
              lstViewItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Sub_Name")))
            Else
              lstViewItem.SubItems.Add(" ")
            End If
            If (IsDBNull(mds.Tables(0).Rows(i).Item("Sub_Sex")) = False) Then
              lstViewItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Sub_Sex")))
            Else
              lstViewItem.SubItems.Add(" ")
            End If
            If (IsDBNull(mds.Tables(0).Rows(i).Item("Sub_Borth")) = False) Then
              lstViewItem.SubItems.Add(Format(mds.Tables(0).Rows(i).Item("Sub_Borth"), "yyyy-MM-dd"))
            Else
              lstViewItem.SubItems.Add(" ")
            End If
            If (IsDBNull(mds.Tables(0).Rows(i).Item("Sub_TelNo")) = False) Then
              lstViewItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Sub_TelNo")))
            Else
              lstViewItem.SubItems.Add(" ")
            End If
            If (IsDBNull(mds.Tables(0).Rows(i).Item("Sub_State")) = False) Then
              lstViewItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Sub_State")))
            Else
              lstViewItem.SubItems.Add(" ")
            End If
            If (IsDBNull(mds.Tables(0).Rows(i).Item("VIP_UsedSum")) = False) Then
              lstViewItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("VIP_UsedSum").ToString))
              ' The sums include only non-null values; a null amount shows blank and adds nothing.
              dblUsedSum = dblUsedSum + mds.Tables(0).Rows(i).Item("VIP_UsedSum")
            Else
              lstViewItem.SubItems.Add(" ")
            End If
            If (IsDBNull(mds.Tables(0).Rows(i).Item("VIP_LiftSum")) = False) Then
              lstViewItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("VIP_LiftSum").ToString))
              dblLiftSum = dblLiftSum + mds.Tables(0).Rows(i).Item("VIP_LiftSum")
            Else
              lstViewItem.SubItems.Add(" ")
            End If
            If (IsDBNull(mds.Tables(0).Rows(i).Item("VIP_IntegVal")) = False) Then
              lstViewItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("VIP_IntegVal").ToString))
              dblIntegVal = dblIntegVal + mds.Tables(0).Rows(i).Item("VIP_IntegVal")
            Else
              lstViewItem.SubItems.Add(" ")
            End If
            If (IsDBNull(mds.Tables(0).Rows(i).Item("VIP_Type")) = False) Then
              lstViewItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("VIP_Type")))
            Else
              lstViewItem.SubItems.Add(" ")
            End If
            ' strChainNo is reused here to build the "No|Name" display text for the last column.
            If (IsDBNull(mds.Tables(0).Rows(i).Item("Chain_No")) = False) Then
              strChainNo = mds.Tables(0).Rows(i).Item("Chain_No").ToString
            Else
              strChainNo = " "
            End If
            If (IsDBNull(mds.Tables(0).Rows(i).Item("Chain_Name")) = False) Then
              strChainNo = strChainNo & "|" & mds.Tables(0).Rows(i).Item("Chain_Name").ToString
            Else
              strChainNo = strChainNo & "|"
            End If
            lstViewItem.SubItems.Add(strChainNo)
            ListView1.Items.Add(lstViewItem)
          Next
          ' The totals row lines up with the data columns: the count goes under Sub_No, blanks go
          ' under name, sex, birthday, phone and state, then come the three sums, then blanks
          ' under type and chain.
          lstViewItem = New ListViewItem()
          lstViewItem.Text = "合计:"
          ' lngRecordCount was lowered by one for the loop bound, so adding one restores the row
          ' count; for example 3 rows give "3条".
          lstViewItem.SubItems.Add(Trim((lngRecordCount + 1).ToString) & "条")
          lstViewItem.SubItems.Add(" ")
          lstViewItem.SubItems.Add(" ")
          lstViewItem.SubItems.Add(" ")
          lstViewItem.SubItems.Add(" ")
          lstViewItem.SubItems.Add(" ")
          lstViewItem.SubItems.Add(Trim(dblUsedSum.ToString))
          lstViewItem.SubItems.Add(Trim(dblLiftSum.ToString))
          lstViewItem.SubItems.Add(Trim(dblIntegVal.ToString))
          lstViewItem.SubItems.Add(" ")
          lstViewItem.SubItems.Add(" ")
          lstViewItem.ForeColor = Color.Red
          ListView1.Items.Add(lstViewItem)
        End If
      End If
      mds.Clear()
    End If
    ' The old index may now point at a different record or at the totals row; it is skipped when
    ' the new list is shorter.
    If (ListView1.Items.Count > m_lngPosition) Then ListView1.Items.Item(m_lngPosition).Selected = True '光条选中
' Reached both on success and on any error, so the wait message closes on every path.
L0:
    UcWaiterFor1.CloseWaitFor()
    Err.Clear()
  End Sub

  Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
    ' Hands ListView1 and the current filter texts to the print dialog, shows it modally, then
    ' disposes it.
    Dim frmX As New frmListViewPrintSet
    '打印
    frmX.m_objListView = ListView1
    frmX.m_strReportTitle = "会员生日查询表"
    frmX.m_strReportSubTitle = "分店:" & Trim(ComboBox1.Text) & ",  会员类型:" & Trim(ComboBox2.Text)
    frmX.ShowDialog()
    frmX.Dispose()
    frmX = Nothing
  End Sub

  Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
    Me.Close()
  End Sub

  ''' <summary>
  ''' Re-runs the query with the current pickers and filters.
  ''' </summary>
  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    Call RefreshReport()
  End Sub

End Class
