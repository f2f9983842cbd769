''' <summary>
''' Builds a cashier settlement report for the selected chain, POS point and operator over a
''' date-time range. It shows the report either as a wide multi-column table in ListView1 or as a
''' narrow two-column listing in ListView2, which sits on the same spot. On load the form fills the
''' filter combo boxes from the logged-in parameters and a database lookup (InitBasic), then
''' CheckBox1 decides whether RefreshReport or RefreshReportPOS rebuilds the list. Button1 repeats
''' that choice on demand, and Button2 sends the matching list to a print form. Both refresh methods
''' parse the same "No|Name" combo texts, build SQL by concatenation through SqlText, and share the
''' sqlstr and mds variables, so each query's result set replaces the previous one.
''' </summary>
Public Class frmBillReckReport
  
  ''' <summary>
  ''' InitBasic has to run after ComboBox3 holds the local POS entry, because InitBasic skips POS
  ''' entries that are already listed and never changes ComboBox3.Text, so that entry stays the
  ''' default selection.
  ''' </summary>
  Private Sub frmBillReckReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Call SetFormIcon(Me)

    ' The range starts at midnight today. Adding 23.9999 hours ends it at 23:59:59.64, and because
    ' the query format drops fractions of a second, the SQL upper bound becomes 23:59:59 the same
    ' day.
    DateTimePicker1.Value = Today
    DateTimePicker2.Value = DateTimePicker1.Value.AddHours(23.9999)

    ' The chain is fixed to the selected chain and locked. Every query filters on m_strSelChainNo
    ' rather than on this combo's text, so the combo only serves as display and as the print
    ' header.
    ComboBox1.Items.Add(Trim(main_ParamList.m_strSelChainNo) + "|" + Trim(main_ParamList.m_strSelChainName))
    ComboBox1.Text = Trim(main_ParamList.m_strSelChainNo) + "|" + Trim(main_ParamList.m_strSelChainName)
    ComboBox1.Enabled = False

    ' The local POS entry is seeded in the same "No|Name" form that InitBasic builds, so
    ' InitBasic's duplicate check skips it.
    ComboBox3.Items.Add(Trim(main_ParamList.m_strLocalPosNo) + "|" + Trim(main_ParamList.m_strLocalPosName))
    ComboBox3.Text = Trim(main_ParamList.m_strLocalPosNo) + "|" + Trim(main_ParamList.m_strLocalPosName)

    Call InitBasic()

    Call main_ParamList.GetLocalChainConfig(False)

    ' ListView2 is laid exactly over ListView1, so toggling Visible swaps the report in place.
    ' ReSizeForm keeps both lists the same size.
    ListView2.Left = ListView1.Left
    ListView2.Top = ListView1.Top
    ' This is the same switch as Button1: whichever list is made visible is the only one rebuilt.
    If CheckBox1.Checked = True Then
      ListView1.Visible = False
      ListView2.Visible = True
      Call RefreshReportPOS()
    Else
      ListView2.Visible = False
      ListView1.Visible = True
      Call RefreshReport()
    End If

  End Sub
  ''' <summary>
  ''' Sizes follow the form. The group boxes span the form width less 7 pixels, the lower box
  ''' stretches to 27 pixels above the form's bottom, and both lists fill it with a small margin so
  ''' either one looks the same when swapped in.
  ''' </summary>
  Private Sub ReSizeForm()
    GroupBox1.Width = Me.Width - 7
    GroupBox2.Width = GroupBox1.Width
    GroupBox2.Height = Me.Height - GroupBox2.Top - 27
    ListView1.Width = GroupBox2.Width - 4
    ListView1.Height = GroupBox2.Height - 10
    ListView2.Width = ListView1.Width
    ListView2.Height = ListView1.Height
  End Sub
  Private Sub frmBillMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    ReSizeForm()
  End Sub
  ''' <summary>
  ''' Doubles every single quote so a value can sit inside a quoted SQL literal. For example, a'b
  ''' becomes a''b.
  ''' </summary>
  Private Function SqlText(ByVal strValue As String) As String
    Return Replace(strValue, "'", "''")
  End Function
  ''' <summary>
  ''' Fills the operator combo (ComboBox2) and the POS combo (ComboBox3) from one UNION query. On
  ''' any error, control jumps to L0, which closes the overlay and discards the error, leaving
  ''' whatever entries were already added.
  ''' </summary>
  Private Sub InitBasic()
    On Error GoTo L0
    Dim lngTarget As Long
    Dim lngCount As Long
    Dim strTemp As String

    ' The wait overlay is shown before the remote query, and both the normal exit and the error
    ' path close it.
    UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0L)

    ' ComboBox2 always starts with "<所有>" and the logged-in user, because the query below excludes
    ' the current user's own number and so would not list them again.
    ComboBox2.Items.Clear()
    ComboBox2.Items.Add("<所有>")
    strTemp = Trim(main_ParamList.m_strUserNo) + "|" + Trim(main_ParamList.m_strUserName)
    ComboBox2.Items.Add(strTemp)

    ' IDTemp tags the two halves of the UNION (2 for operators, 3 for POS points) so that Order By
    ' puts operators first. The rows are told apart later by Basic_Type. Operators come from user
    ' groups bound to the selected chain or to the literal '<所有>' chain.
    sqlstr = " Select 2 As IDTemp,'操作员' As Basic_Type,a.Use_Name As ItemText,a.Use_No As ItemNo"
    sqlstr = sqlstr + " From User_QuanXian a,User_Group b Where a.Group_No=b.Group_No"
    sqlstr = sqlstr + " And (b.Chain_No ='<所有>' Or b.Chain_No='" + SqlText(Trim(main_ParamList.m_strSelChainNo)) + "')"
    sqlstr = sqlstr + " And a.Use_No<>'" + SqlText(Trim(main_ParamList.m_strUserNo)) + "'"
    sqlstr = sqlstr + " UNION SELECT 3 AS IDTemp,'营业点' AS Basic_Type,Pos_Name AS ItemText,Pos_No AS ItemNo FROM Pos_Infor Where Chain_No='" + SqlText(Trim(main_ParamList.m_strSelChainNo)) + "'"
    sqlstr = sqlstr + " Order By IdTemp"

    mds = GetDateSet(sqlstr, True)
    If Not mds Is Nothing Then
      If mds.Tables.Count > 0 Then
        lngCount = mds.Tables(0).Rows.Count
        If lngCount > 0 Then
          lngCount = lngCount - 1
          ' lngCount was reduced by one above, so this inclusive For loop visits indexes 0 to
          ' Rows.Count − 1.
          For lngTarget = 0 To lngCount
            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("Basic_Type")) Then
              strTemp = Trim(mds.Tables(0).Rows(lngTarget).Item("Basic_Type"))
            Else
              strTemp = ""
            End If
            ' Rows whose Basic_Type is null or any other text match no Case and are ignored.
            Select Case strTemp
              Case "操作员"
                ' Builds "No|Name". A null name still gets the trailing "|", so the split in the
                ' refresh methods finds a separator. For example, number U01 with a null name
                ' gives "U01|".
                If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("ItemNo")) Then
                  strTemp = Trim(mds.Tables(0).Rows(lngTarget).Item("ItemNo").ToString)
                Else
                  strTemp = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("ItemText")) Then
                  strTemp = strTemp + "|" + Trim(mds.Tables(0).Rows(lngTarget).Item("ItemText").ToString)
                Else
                  strTemp = strTemp + "|"
                End If
                ComboBox2.Items.Add(strTemp)
              Case "营业点"
                ' Builds the same "No|Name" form as ComboBox3's seed entry, but a null name adds
                ' no "|" here. Contains compares the whole text, so the local POS entry added on
                ' load is not repeated.
                If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("ItemNo")) Then
                  strTemp = Trim(mds.Tables(0).Rows(lngTarget).Item("ItemNo").ToString)
                Else
                  strTemp = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("ItemText")) Then
                  strTemp = strTemp + "|" + Trim(mds.Tables(0).Rows(lngTarget).Item("ItemText").ToString)
                End If
                If Not ComboBox3.Items.Contains(strTemp) Then ComboBox3.Items.Add(strTemp)

            End Select
          Next lngTarget
        End If
      End If
      ' Clears the rows but keeps the DataSet object in mds for the next query.
      mds.Clear()
    End If

    ' The default operator filter is the logged-in user, not "<所有>".
    strTemp = Trim(main_ParamList.m_strUserNo) + "|" + Trim(main_ParamList.m_strUserName)
    ComboBox2.Text = strTemp

    '退出
    UcWaiterFor1.CloseWaitFor()
    Exit Sub

' Error exit: the overlay is closed, the error is dropped, and the combos keep the entries added
' so far.
L0:
    UcWaiterFor1.CloseWaitFor()
    Err.Clear()

  End Sub


  ''' <summary>
  ''' Rebuilds ListView1 as a wide table in up to three sections: payment totals per operator, sales
  ''' grouped by item type and name, and purchase and return totals when m_blnCustomFlg is set.
  ''' Every row carries its text plus 12 sub-items, padded with " " where a section has fewer
  ''' values, so all rows line up in the same 13 columns. Errors jump to L0, leaving the list as far
  ''' as it was built.
  ''' </summary>
  Private Sub RefreshReport()
    On Error GoTo L0
    Dim i As Long
    Dim lngTarget As Long
    Dim lngCount As Long
    Dim objItem As ListViewItem
    Dim objItem2 As ListViewItem
    Dim dblValue As Double
    Dim dblSumNeedPay As Double
    Dim dblSumPayCash As Double
    Dim dblSumPayCredit As Double
    Dim dblSumPayVIP As Double
    Dim dblSumPaySigning As Double
    Dim dblSumPayVoucher As Double
    Dim dblSumPayExchange As Double
    Dim dblSumPayTransfer As Double
    Dim dblSumPayOnce As Double
    Dim dblSumPayWX As Double
    Dim dblSumPayZFB As Double
    Dim dblSumPaySM As Double
    Dim lngChooseIndex As Integer
    Dim strReckMan As String
    Dim strTemp As String
    Dim strPosNo As String

    ' The overlay stays up for the whole rebuild and is closed on both exit paths.
    UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0L)

    ' These are grand totals across all operators. Several of them are reused later as scratch
    ' totals for the item and purchase sections.
    dblSumNeedPay = 0
    dblSumPayCash = 0
    dblSumPayCredit = 0
    dblSumPayVIP = 0
    dblSumPaySigning = 0
    dblSumPayVoucher = 0
    dblSumPayExchange = 0
    dblSumPayTransfer = 0
    dblSumPayOnce = 0
    dblSumPayWX = 0
    dblSumPayZFB = 0
    dblSumPaySM = 0

    ' The operator filter is the name after "|", because Reck_Man is compared with a name. For
    ' example, "U01|Op1" gives "Op1". "<所有>" passes through unchanged, and a text without "|"
    ' becomes empty; both cases omit the Reck_Man condition below.
    strReckMan = Trim(ComboBox2.Text)
    If strReckMan <> "<所有>" Then
      i = InStr(strReckMan, "|")
      If i > 0 Then
        strReckMan = Mid(strReckMan, i + 1)
      Else
        strReckMan = ""
      End If
    End If
    strReckMan = Trim(strReckMan)

    ' The POS filter is the number before "|", so "P02|Bar" gives "P02". A text without "|"
    ' becomes empty and then matches only bills whose Pos_No is empty.
    strPosNo = Trim(ComboBox3.Text)
    If strPosNo <> "<所有>" Then
      i = InStr(strPosNo, "|")
      If i > 0 Then
        strPosNo = Mid(strPosNo, 1, i - 1)
      Else
        strPosNo = ""
      End If
    End If

    ' Remembers the selected row's index so the same position can be reselected after the rebuild.
    ' With no selection, it falls back to row 0.
    lngChooseIndex = 0
    If ListView1.SelectedItems.Count > 0 Then
      lngChooseIndex = ListView1.SelectedItems(0).Index
    End If
    ListView1.Items.Clear()

    ' Sums each payment column of bills whose Bill_State is '已结', per Reck_Man, within the chain,
    ' POS point and date range. The Reck_Man condition is appended only when a single operator is
    ' chosen.
    sqlstr = "Select Reck_Man,Sum(Pay_Cash)As SumPayCash,Sum(Pay_Credit)As SumPayCredit,Sum(Pay_VIP)As SumPayVIP,"
    sqlstr = sqlstr + "Sum(Pay_Signing)As SumPaySigning,Sum(Pay_Voucher)As SumPayVoucher,Sum(Pay_Exchange)As SumPayExchange,"
    sqlstr = sqlstr + "Sum(Pay_Transfer)As SumPayTransfer,Sum(Pay_Check)As SumPayCheck,Sum(Pay_WX)As SumPayWX,Sum(Pay_ZFB)As SumPayZFB,Sum(Pay_SM)As SumPaySM From Bill_Main"
    sqlstr = sqlstr + " Where Bill_State='已结' And Chain_No='" + SqlText(Trim(main_ParamList.m_strSelChainNo)) + "'"
    sqlstr = sqlstr + " And Pos_No='" + SqlText(Trim(strPosNo)) + "'"
    ' Dates are sent as text in yyyy-MM-dd HH:mm:ss, so the comparison depends on the database
    ' reading that format. Both bounds are inclusive.
    sqlstr = sqlstr + " And Reck_Time>='" + Trim(DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss")) + "'"
    sqlstr = sqlstr + " And Reck_Time<='" + Trim(DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss")) + "'"
    If strReckMan <> "" And strReckMan <> "<所有>" Then
      sqlstr = sqlstr + " And Reck_Man='" + SqlText(strReckMan) + "'"
    End If
    sqlstr = sqlstr + " Group By Reck_Man Order By Reck_Man ASC"

    ' A Nothing result or an empty table skips both the operator rows and their footer, but the
    ' item section still follows.
    mds = GetDateSet(sqlstr, True)
    If Not mds Is Nothing Then
      If mds.Tables.Count > 0 Then
        lngCount = mds.Tables(0).Rows.Count
        If lngCount > 0 Then
          lngCount = lngCount - 1
          For lngTarget = 0 To lngCount
            objItem = New ListViewItem()
            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("Reck_Man")) Then
              objItem.Text = mds.Tables(0).Rows(lngTarget).Item("Reck_Man").ToString
            Else
              objItem.Text = " "
            End If

            ' The per-row total is reset for each operator, while the grand totals keep
            ' accumulating across rows.
            dblSumNeedPay = 0

            ' A null sum shows "0" and adds nothing. The sub-item order below (cash, credit, VIP,
            ' signing, voucher, exchange, WX, ZFB, SM, transfer, check, row total) differs from
            ' the SELECT order, and the footer row uses the same order, so both must change
            ' together.
            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumPayCash")) Then
              dblValue = mds.Tables(0).Rows(lngTarget).Item("SumPayCash")
              dblSumNeedPay = dblSumNeedPay + dblValue
              dblSumPayCash = dblSumPayCash + dblValue
              objItem.SubItems.Add(Trim(dblValue.ToString))
            Else
              objItem.SubItems.Add("0")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumPayCredit")) Then
              dblValue = mds.Tables(0).Rows(lngTarget).Item("SumPayCredit")
              dblSumNeedPay = dblSumNeedPay + dblValue
              dblSumPayCredit = dblSumPayCredit + dblValue
              objItem.SubItems.Add(Trim(dblValue.ToString))
            Else
              objItem.SubItems.Add("0")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumPayVIP")) Then
              dblValue = mds.Tables(0).Rows(lngTarget).Item("SumPayVIP")
              dblSumNeedPay = dblSumNeedPay + dblValue
              dblSumPayVIP = dblSumPayVIP + dblValue
              objItem.SubItems.Add(Trim(dblValue.ToString))
            Else
              objItem.SubItems.Add("0")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumPaySigning")) Then
              dblValue = mds.Tables(0).Rows(lngTarget).Item("SumPaySigning")
              dblSumNeedPay = dblSumNeedPay + dblValue
              dblSumPaySigning = dblSumPaySigning + dblValue
              objItem.SubItems.Add(Trim(dblValue.ToString))
            Else
              objItem.SubItems.Add("0")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumPayVoucher")) Then
              dblValue = mds.Tables(0).Rows(lngTarget).Item("SumPayVoucher")
              dblSumNeedPay = dblSumNeedPay + dblValue
              dblSumPayVoucher = dblSumPayVoucher + dblValue
              objItem.SubItems.Add(Trim(dblValue.ToString))
            Else
              objItem.SubItems.Add("0")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumPayExchange")) Then
              dblValue = mds.Tables(0).Rows(lngTarget).Item("SumPayExchange")
              dblSumNeedPay = dblSumNeedPay + dblValue
              dblSumPayExchange = dblSumPayExchange + dblValue
              objItem.SubItems.Add(Trim(dblValue.ToString))
            Else
              objItem.SubItems.Add("0")
            End If



            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumPayWX")) Then
              dblValue = mds.Tables(0).Rows(lngTarget).Item("SumPayWX")
              dblSumNeedPay = dblSumNeedPay + dblValue
              dblSumPayWX = dblSumPayWX + dblValue
              objItem.SubItems.Add(Trim(dblValue.ToString))
            Else
              objItem.SubItems.Add("0")
            End If
            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumPayZFB")) Then
              dblValue = mds.Tables(0).Rows(lngTarget).Item("SumPayZFB")
              dblSumNeedPay = dblSumNeedPay + dblValue
              dblSumPayZFB = dblSumPayZFB + dblValue
              objItem.SubItems.Add(Trim(dblValue.ToString))
            Else
              objItem.SubItems.Add("0")
            End If
            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumPaySM")) Then
              dblValue = mds.Tables(0).Rows(lngTarget).Item("SumPaySM")
              dblSumNeedPay = dblSumNeedPay + dblValue
              dblSumPaySM = dblSumPaySM + dblValue
              objItem.SubItems.Add(Trim(dblValue.ToString))
            Else
              objItem.SubItems.Add("0")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumPayTransfer")) Then
              dblValue = mds.Tables(0).Rows(lngTarget).Item("SumPayTransfer")
              dblSumNeedPay = dblSumNeedPay + dblValue
              dblSumPayTransfer = dblSumPayTransfer + dblValue
              objItem.SubItems.Add(Trim(dblValue.ToString))
            Else
              objItem.SubItems.Add("0")
            End If

            ' Check amounts accumulate into dblSumPayOnce, which feeds the footer's check column.
            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumPayCheck")) Then
              dblValue = mds.Tables(0).Rows(lngTarget).Item("SumPayCheck")
              dblSumNeedPay = dblSumNeedPay + dblValue
              dblSumPayOnce = dblSumPayOnce + dblValue
              objItem.SubItems.Add(Trim(dblValue.ToString))
            Else
              objItem.SubItems.Add("0")
            End If

            ' Example: cash 100, WX 50 and every other sum null gives cells 100, 0, 0, 0, 0, 0,
            ' 50, 0, 0, 0, 0 and a row total of 150.
            objItem.SubItems.Add(Trim(dblSumNeedPay.ToString))
            ListView1.Items.Add(objItem)

          Next lngTarget

          ' The footer row is added only when at least one operator row exists, and its cells
          ' follow the operator rows' column order.
          objItem = New ListViewItem()
          objItem.Text = "合计:"
          objItem.SubItems.Add(Trim(dblSumPayCash.ToString))     '1
          objItem.SubItems.Add(Trim(dblSumPayCredit.ToString))   '2
          objItem.SubItems.Add(Trim(dblSumPayVIP.ToString))      '3
          objItem.SubItems.Add(Trim(dblSumPaySigning.ToString))  '4
          objItem.SubItems.Add(Trim(dblSumPayVoucher.ToString))  '5
          objItem.SubItems.Add(Trim(dblSumPayExchange.ToString)) '6
          objItem.SubItems.Add(Trim(dblSumPayWX.ToString)) '7
          objItem.SubItems.Add(Trim(dblSumPayZFB.ToString)) '8
          objItem.SubItems.Add(Trim(dblSumPaySM.ToString))
          objItem.SubItems.Add(Trim(dblSumPayTransfer.ToString))
          objItem.SubItems.Add(Trim(dblSumPayOnce.ToString))
          ' The footer's overall total is recomputed from the eleven grand totals rather than from
          ' the per-row totals.
          dblSumNeedPay = dblSumPayCash + dblSumPayCredit + dblSumPayVIP + dblSumPaySigning + dblSumPayVoucher + dblSumPayExchange + dblSumPayTransfer + dblSumPayOnce + dblSumPayWX + dblSumPayZFB + dblSumPaySM
          objItem.SubItems.Add(Trim(dblSumNeedPay.ToString))
          ListView1.Items.Add(objItem)

        End If
      End If
      mds.Clear()
    End If

    ' A blank spacer row and the section title are added whether or not any bills matched, so the
    ' item section always has its heading.
    objItem = New ListViewItem()
    objItem.Text = " "
    objItem.SubItems.Add(" ")
    objItem.SubItems.Add(" ")
    objItem.SubItems.Add(" ")
    objItem.SubItems.Add(" ")
    objItem.SubItems.Add(" ")
    objItem.SubItems.Add(" ")
    objItem.SubItems.Add(" ")
    objItem.SubItems.Add(" ")
    objItem.SubItems.Add(" ")
    objItem.SubItems.Add(" ")
    objItem.SubItems.Add(" ")
    objItem.SubItems.Add(" ")
    ListView1.Items.Add(objItem)

    objItem = New ListViewItem()
    objItem.Text = "1.项目销售统计"
    objItem.SubItems.Add(" ")
    objItem.SubItems.Add(" ")
    objItem.SubItems.Add(" ")
    objItem.SubItems.Add(" ")
    objItem.SubItems.Add(" ")
    objItem.SubItems.Add(" ")
    objItem.SubItems.Add(" ")
    objItem.SubItems.Add(" ")
    objItem.SubItems.Add(" ")
    objItem.SubItems.Add(" ")
    objItem.SubItems.Add(" ")
    objItem.SubItems.Add(" ")
    ListView1.Items.Add(objItem)

    ' The item section's column labels are written as a data row, because the section reuses the
    ' same 13 columns as the payment table above.
    objItem = New ListViewItem()
    objItem.Text = "项目名称"
    objItem.SubItems.Add("项目类型")
    objItem.SubItems.Add("数量")
    objItem.SubItems.Add("金额")
    objItem.SubItems.Add("折后金额")
    objItem.SubItems.Add(" ")
    objItem.SubItems.Add(" ")
    objItem.SubItems.Add(" ")
    objItem.SubItems.Add(" ")
    objItem.SubItems.Add(" ")
    objItem.SubItems.Add(" ")
    objItem.SubItems.Add(" ")
    objItem.SubItems.Add(" ")
    ListView1.Items.Add(objItem)

    ' These three totals are reused here as the total count, total value and total discounted
    ' value of the item rows.
    dblSumPayCash = 0
    dblSumPayCredit = 0
    dblSumPayVIP = 0

    ' Groups items of '已结' bills by type and name. The discounted value is rounded per item line
    ' before summing; for example, value 25 at rate 88 gives Round(25 × 88 × 0.01, 2) = 22.
    sqlstr = "SELECT a.Item_TypeName,a.Item_Name,Sum(a.Item_Count)As SumCount,Sum(a.Item_Value)As SumValue,"
    sqlstr = sqlstr + "Sum(Round(a.Item_Value * a.Item_Rate * 0.01,2))As SumRateVale FROM Bill_Item a,Bill_Main b"
    sqlstr = sqlstr + " Where(a.BListNo = b.List_No) And b.Bill_State='已结'"
    sqlstr = sqlstr + " And b.Chain_No='" + SqlText(Trim(main_ParamList.m_strSelChainNo)) + "'"
    sqlstr = sqlstr + " And b.Pos_No='" + SqlText(Trim(strPosNo)) + "'"

    sqlstr = sqlstr + " And b.Reck_Time>='" + Trim(DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss")) + "'"
    sqlstr = sqlstr + " And b.Reck_Time<='" + Trim(DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss")) + "'"
    If strReckMan <> "" And strReckMan <> "<所有>" Then
      sqlstr = sqlstr + " And b.Reck_Man='" + SqlText(strReckMan) + "'"
    End If
    sqlstr = sqlstr + " Group By a.Item_TypeName,a.Item_Name Order By a.Item_TypeName ASC,a.Item_Name ASC"

    mds = GetDateSet(sqlstr, False)
    If Not mds Is Nothing Then
      If mds.Tables.Count > 0 Then
        lngCount = mds.Tables(0).Rows.Count
        If lngCount > 0 Then
          lngCount = lngCount - 1
          For lngTarget = 0 To lngCount
            objItem = New ListViewItem()
            ' Cell order is name, type, count, value and discounted value, followed by eight
            ' blanks to reach 12 sub-items.
            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("Item_Name")) Then
              objItem.Text = mds.Tables(0).Rows(lngTarget).Item("Item_Name").ToString
            Else
              objItem.Text = " "
            End If

            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("Item_TypeName")) Then
              objItem.SubItems.Add(mds.Tables(0).Rows(lngTarget).Item("Item_TypeName").ToString)
            Else
              objItem.SubItems.Add(" ")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumCount")) Then
              dblValue = mds.Tables(0).Rows(lngTarget).Item("SumCount")
              objItem.SubItems.Add(dblValue.ToString)
              dblSumPayCash = dblSumPayCash + dblValue
            Else
              objItem.SubItems.Add("0")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumValue")) Then
              dblValue = mds.Tables(0).Rows(lngTarget).Item("SumValue")
              objItem.SubItems.Add(dblValue.ToString)
              dblSumPayCredit = dblSumPayCredit + dblValue
            Else
              objItem.SubItems.Add("0")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumRateVale")) Then
              dblValue = mds.Tables(0).Rows(lngTarget).Item("SumRateVale")
              objItem.SubItems.Add(dblValue.ToString)
              dblSumPayVIP = dblSumPayVIP + dblValue
            Else
              objItem.SubItems.Add("0")
            End If

            objItem.SubItems.Add(" ")
            objItem.SubItems.Add(" ")
            objItem.SubItems.Add(" ")
            objItem.SubItems.Add(" ")
            objItem.SubItems.Add(" ")
            objItem.SubItems.Add(" ")
            objItem.SubItems.Add(" ")
            objItem.SubItems.Add(" ")
            ListView1.Items.Add(objItem)
          Next lngTarget

          ' The item footer leaves the type cell blank and then shows the three totals, only when
          ' at least one item row exists.
          objItem = New ListViewItem()
          objItem.Text = "合计:"
          objItem.SubItems.Add(" ")
          objItem.SubItems.Add(Trim(dblSumPayCash.ToString))
          objItem.SubItems.Add(Trim(dblSumPayCredit.ToString))
          objItem.SubItems.Add(Trim(dblSumPayVIP.ToString))
          objItem.SubItems.Add(" ")
          objItem.SubItems.Add(" ")
          objItem.SubItems.Add(" ")
          objItem.SubItems.Add(" ")
          objItem.SubItems.Add(" ")
          objItem.SubItems.Add(" ")
          objItem.SubItems.Add(" ")
          objItem.SubItems.Add(" ")
          ListView1.Items.Add(objItem)
        End If
      End If
      mds.Clear()
    End If

    ' The purchase section appears only when m_blnCustomFlg is set. It reuses six totals: cash,
    ' credit and VIP hold purchase payable, paid and discount, while signing, voucher and exchange
    ' hold the same three for returns.
    If main_ParamList.m_blnCustomFlg = True Then
      dblSumPayCash = 0
      dblSumPayCredit = 0
      dblSumPayVIP = 0
      dblSumPaySigning = 0
      dblSumPayVoucher = 0
      dblSumPayExchange = 0
      dblSumPayTransfer = 0
      dblSumPayOnce = 0
      ' Four UNION branches each return one aggregate row. IDTemp 1 sums purchase item values by
      ' creation time and creator, and 2 sums paid and discount amounts by check time and checker.
      ' Branches 3 and 4 do the same for returns. Because IDTemp differs, UNION never merges two
      ' branches even when their sums match.
      sqlstr = "Select 1 As IDTemp,Sum(ItemValue)As SumItemVal,0 As SumPayFor,0 As SumFreeVal From Pos_Stock_Bill"
      sqlstr = sqlstr + " Where BType='采购' And Chain_No='" + SqlText(Trim(main_ParamList.m_strSelChainNo)) + "'"
      sqlstr = sqlstr + " And Pos_No='" + SqlText(Trim(strPosNo)) + "'"
      sqlstr = sqlstr + " And Made_Time>='" + Trim(DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss")) + "'"
      sqlstr = sqlstr + " And Made_Time<='" + Trim(DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss")) + "'"
      If strReckMan <> "" And strReckMan <> "<所有>" Then
        sqlstr = sqlstr + " And Made_Man='" + SqlText(strReckMan) + "'"
      End If
      sqlstr = sqlstr + " UNION Select 2 As IDTemp,0 As SumItemVal,Sum(PayForVal)As SumPayFor,Sum(PaySendVal)As SumFreeVal From Pos_Stock_Bill"
      sqlstr = sqlstr + " Where BType='采购' And Chain_No='" + SqlText(Trim(main_ParamList.m_strSelChainNo)) + "'"
      sqlstr = sqlstr + " And Pos_No='" + SqlText(Trim(strPosNo)) + "'"
      sqlstr = sqlstr + " And CheckTime>='" + Trim(DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss")) + "'"
      sqlstr = sqlstr + " And CheckTime<='" + Trim(DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss")) + "'"
      If strReckMan <> "" And strReckMan <> "<所有>" Then
        sqlstr = sqlstr + " And CheckMan='" + SqlText(strReckMan) + "'"
      End If

      '处理退货部分
      sqlstr = sqlstr + " UNION Select 3 As IDTemp,Sum(ItemValue)As SumItemVal,0 As SumPayFor,0 As SumFreeVal From Pos_Stock_Bill"
      sqlstr = sqlstr + " Where BType='退货' And Chain_No='" + SqlText(Trim(main_ParamList.m_strSelChainNo)) + "'"
      sqlstr = sqlstr + " And Pos_No='" + SqlText(Trim(strPosNo)) + "'"
      sqlstr = sqlstr + " And Made_Time>='" + Trim(DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss")) + "'"
      sqlstr = sqlstr + " And Made_Time<='" + Trim(DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss")) + "'"
      If strReckMan <> "" And strReckMan <> "<所有>" Then
        sqlstr = sqlstr + " And Made_Man='" + SqlText(strReckMan) + "'"
      End If
      sqlstr = sqlstr + " UNION Select 4 As IDTemp,0 As SumItemVal,Sum(PayForVal)As SumPayFor,Sum(PaySendVal)As SumFreeVal From Pos_Stock_Bill"
      sqlstr = sqlstr + " Where BType='退货' And Chain_No='" + SqlText(Trim(main_ParamList.m_strSelChainNo)) + "'"
      sqlstr = sqlstr + " And Pos_No='" + SqlText(Trim(strPosNo)) + "'"
      sqlstr = sqlstr + " And CheckTime>='" + Trim(DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss")) + "'"
      sqlstr = sqlstr + " And CheckTime<='" + Trim(DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss")) + "'"
      If strReckMan <> "" And strReckMan <> "<所有>" Then
        sqlstr = sqlstr + " And CheckMan='" + SqlText(strReckMan) + "'"
      End If
      sqlstr = sqlstr + " Order By IDTemp ASC"

      mds = GetDateSet(sqlstr, False)
      If Not mds Is Nothing Then
        If mds.Tables.Count > 0 Then
          lngCount = mds.Tables(0).Rows.Count
          If lngCount > 0 Then
            ' Rows with IDTemp 1 or 2 feed the purchase totals; all others, including a null
            ' IDTemp read as 0, feed the return totals. Each branch puts real sums only in its own
            ' columns and 0 in the rest, so adding every column of both rows is correct. A branch
            ' with no matching bills yields null sums, which are skipped.
            For lngTarget = 0 To lngCount - 1
              If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("IDTemp")) Then
                i = mds.Tables(0).Rows(lngTarget).Item("IDTemp")
              Else
                i = 0
              End If
              If i = 1 Or i = 2 Then
                If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumItemVal")) Then
                  dblSumPayCash = dblSumPayCash + mds.Tables(0).Rows(lngTarget).Item("SumItemVal")
                End If
                If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumPayFor")) Then
                  dblSumPayCredit = dblSumPayCredit + mds.Tables(0).Rows(lngTarget).Item("SumPayFor")
                End If
                If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumFreeVal")) Then
                  dblSumPayVIP = dblSumPayVIP + mds.Tables(0).Rows(lngTarget).Item("SumFreeVal")
                End If
              Else
                If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumItemVal")) Then
                  dblSumPaySigning = dblSumPaySigning + mds.Tables(0).Rows(lngTarget).Item("SumItemVal")
                End If
                If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumPayFor")) Then
                  dblSumPayVoucher = dblSumPayVoucher + mds.Tables(0).Rows(lngTarget).Item("SumPayFor")
                End If
                If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumFreeVal")) Then
                  dblSumPayExchange = dblSumPayExchange + mds.Tables(0).Rows(lngTarget).Item("SumFreeVal")
                End If
              End If
            Next lngTarget
          End If
        End If
      End If

      ' The spacer and title rows are added even when the purchase query returned nothing, in
      ' which case the figures below all show 0.
      objItem = New ListViewItem()
      objItem.Text = " "
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      ListView1.Items.Add(objItem)

      objItem = New ListViewItem()
      objItem.Text = "2.采购情况统计"
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      ListView1.Items.Add(objItem)

      ' The purchase row puts the payable amount in the text cell, then pairs the paid amount and
      ' the discount each with its label.
      objItem = New ListViewItem()
      objItem.Text = "采购进货应付: " + Trim(dblSumPayCash.ToString)
      objItem.SubItems.Add("  采购进货实付:")
      objItem.SubItems.Add(Trim(dblSumPayCredit.ToString))
      objItem.SubItems.Add("优惠金额:")
      objItem.SubItems.Add(Trim(dblSumPayVIP.ToString))
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      ListView1.Items.Add(objItem)

      objItem = New ListViewItem()
      objItem.Text = "采购退货应退: " + Trim(dblSumPaySigning.ToString)
      objItem.SubItems.Add("  采购退货实退:")
      objItem.SubItems.Add(Trim(dblSumPayVoucher.ToString))
      objItem.SubItems.Add("优惠金额:")
      objItem.SubItems.Add(Trim(dblSumPayExchange.ToString))
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      ListView1.Items.Add(objItem)

      ' The combined row adds purchase and return figures with the same sign. For example,
      ' purchase payable 500 and return payable 120 show 620.
      objItem = New ListViewItem()
      objItem.Text = "采购应付合计: " + Trim((dblSumPayCash + dblSumPaySigning).ToString)
      objItem.SubItems.Add("  采购实付合计:")
      objItem.SubItems.Add(Trim((dblSumPayCredit + dblSumPayVoucher).ToString))
      objItem.SubItems.Add("优惠合计:")
      objItem.SubItems.Add(Trim((dblSumPayVIP + dblSumPayExchange).ToString))
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      objItem.SubItems.Add(" ")
      ListView1.Items.Add(objItem)
    End If

    ' The remembered row is restored only if the rebuilt list is long enough; otherwise nothing is
    ' selected.
    If ListView1.Items.Count > lngChooseIndex Then
      ListView1.Items(lngChooseIndex).Selected = True
    End If

    '退出
    UcWaiterFor1.CloseWaitFor()
    Exit Sub

' Error exit: the overlay is closed, the error is dropped, and ListView1 keeps the rows added so
' far.
L0:
    UcWaiterFor1.CloseWaitFor()
    Err.Clear()

  End Sub

  ''' <summary>
  ''' Prints the list that matches CheckBox1 at click time, so a box toggled without pressing
  ''' Button1 prints whatever that list last held. The narrow list goes to frmPrintPos with four
  ''' header lines, and the wide list goes to frmListViewPrintSet with one subtitle line.
  ''' </summary>
  Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
    If CheckBox1.Checked = True Then
      Dim ObjFrmPrint As New frmPrintPos()
      ObjFrmPrint.m_objListView = ListView2
      ObjFrmPrint.m_strReportTitle = "收银报告"
      ObjFrmPrint.m_strHeader1 = "分店:" + Trim(ComboBox1.Text)
      ObjFrmPrint.m_strHeader2 = "营业:" + DateTimePicker1.Value.ToString + "至" + DateTimePicker2.Value.ToString
      ObjFrmPrint.m_strHeader3 = "收银员:" + ComboBox2.Text
      ObjFrmPrint.m_strHeader4 = "打印:" + Trim(Now.ToString)

      ObjFrmPrint.ShowDialog()
      ' A form shown with ShowDialog is not disposed when it closes, so each print form is
      ' disposed here.
      ObjFrmPrint.Dispose()
      ObjFrmPrint = Nothing
    Else
      Dim ObjFrmPrint As New frmListViewPrintSet()
      ObjFrmPrint.m_objListView = ListView1
      ObjFrmPrint.m_strReportTitle = "营业收银报告"
      ObjFrmPrint.m_strReportSubTitle = "分店:" + Trim(ComboBox1.Text) + ",营业:" + DateTimePicker1.Value.ToString + "至" + DateTimePicker2.Value.ToString + ",收银员:" + ComboBox2.Text + ",打印:" + Trim(Now.ToString)
      ObjFrmPrint.m_blnPageVerTypeFlg = False

      ObjFrmPrint.ShowDialog()
      ObjFrmPrint.Dispose()
      ObjFrmPrint = Nothing
    End If


  End Sub

  Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
    Me.Close()
  End Sub

  ''' <summary>
  ''' Shows the list that matches CheckBox1 and rebuilds only that one; the hidden list keeps its
  ''' old rows.
  ''' </summary>
  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    If CheckBox1.Checked = True Then
      ListView1.Visible = False
      ListView2.Visible = True
      Call RefreshReportPOS()
    Else
      ListView2.Visible = False
      ListView1.Visible = True
      Call RefreshReport()
    End If
  End Sub
  ''' <summary>
  ''' Rebuilds ListView2 as a two-column listing of label and amount, using the same filters as
  ''' RefreshReport. Each operator gets a total row followed by one row per payment method, then
  ''' come a grand total and sales per item type with count and discounted value. Rows with "--" act
  ''' as separators, and there is no purchase section.
  ''' </summary>
  Private Sub RefreshReportPOS()
    On Error GoTo L0

    Dim i As Long
    Dim lngTarget As Long
    Dim lngCount As Long
    Dim objItem As ListViewItem
    Dim dblValue As Double
    Dim dblSumNeedPay As Double
    Dim dblSumPayItem As Double
    Dim dblSumPayCash As Double
    Dim dblSumPayCredit As Double
    Dim dblSumPayVIP As Double
    Dim dblSumPaySigning As Double
    Dim dblSumPayVoucher As Double
    Dim dblSumPayExchange As Double
    Dim dblSumPayTransfer As Double
    Dim dblSumPayOnce As Double
    Dim dblSumPayWX As Double
    Dim dblSumPayZFB As Double
    Dim dblSumPaySM As Double
    Dim dblSumCount As Double
    Dim dblSumValue As Double
    Dim lngChooseIndex As Integer
    Dim strReckMan As String
    Dim strTemp As String
    Dim strPosNo As String

    UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0L)

    ' Uses the same filter parsing as RefreshReport: the operator name after "|" and the POS
    ' number before it.
    strReckMan = Trim(ComboBox2.Text)
    If strReckMan <> "<所有>" Then
      i = InStr(strReckMan, "|")
      If i > 0 Then
        strReckMan = Mid(strReckMan, i + 1)
      Else
        strReckMan = ""
      End If
    End If
    strReckMan = Trim(strReckMan)

    strPosNo = Trim(ComboBox3.Text)
    If strPosNo <> "<所有>" Then
      i = InStr(strPosNo, "|")
      If i > 0 Then
        strPosNo = Mid(strPosNo, 1, i - 1)
      Else
        strPosNo = ""
      End If
    End If
    ' dblSumPayItem is the grand total of all payments over all operators.
    dblSumPayItem = 0
    lngChooseIndex = 0
    If ListView2.SelectedItems.Count > 0 Then
      lngChooseIndex = ListView2.SelectedItems(0).Index
    End If
    ListView2.Items.Clear()


    ' The opening separator and the heading row of the operator section are always present, even
    ' when no bills match.
    objItem = New ListViewItem
    objItem.Text = "--"
    objItem.SubItems.Add(" ")
    ListView2.Items.Add(objItem)

    objItem = New ListViewItem
    objItem.Text = "操作员"
    objItem.SubItems.Add(" 收款金额")
    ListView2.Items.Add(objItem)

    sqlstr = "Select Reck_Man,Sum(Pay_Cash)As SumPayCash,Sum(Pay_Credit)As SumPayCredit,Sum(Pay_VIP)As SumPayVIP,"
    sqlstr = sqlstr + "Sum(Pay_Signing)As SumPaySigning,Sum(Pay_Voucher)As SumPayVoucher,Sum(Pay_Exchange)As SumPayExchange,"
    sqlstr = sqlstr + "Sum(Pay_Transfer)As SumPayTransfer,Sum(Pay_Check)As SumPayCheck,Sum(Pay_WX)As SumPayWX,Sum(Pay_ZFB)As SumPayZFB,Sum(Pay_SM)As SumPaySM From Bill_Main"
    sqlstr = sqlstr + " Where Bill_State='已结' And Chain_No='" + SqlText(Trim(main_ParamList.m_strSelChainNo)) + "'"
    sqlstr = sqlstr + " And Pos_No='" + SqlText(Trim(strPosNo)) + "'"
    sqlstr = sqlstr + " And Reck_Time>='" + Trim(DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss")) + "'"
    sqlstr = sqlstr + " And Reck_Time<='" + Trim(DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss")) + "'"
    If strReckMan <> "" And strReckMan <> "<所有>" Then
      sqlstr = sqlstr + " And Reck_Man='" + SqlText(strReckMan) + "'"
    End If
    sqlstr = sqlstr + " Group By Reck_Man Order By Reck_Man ASC"

    mds = GetDateSet(sqlstr, True)
    If Not mds Is Nothing Then
      If mds.Tables.Count > 0 Then
        lngCount = mds.Tables(0).Rows.Count
        If lngCount > 0 Then
          lngCount = lngCount - 1
          For lngTarget = 0 To lngCount
            objItem = New ListViewItem()
            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("Reck_Man")) Then
              objItem.Text = mds.Tables(0).Rows(lngTarget).Item("Reck_Man").ToString
            Else
              objItem.Text = " "
            End If

            ' The operator's row is added with a blank amount and its index is kept in i. The
            ' amount is filled in once all of this operator's payment rows have been summed.
            objItem.SubItems.Add(" ")
            ListView2.Items.Add(objItem)
            i = ListView2.Items.Count - 1

            dblSumNeedPay = 0

            ' Each payment method gets its own row even when its sum is null, which shows as 0.
            ' The order here (cash, credit, VIP, signing, voucher, exchange, transfer, check, WX,
            ' ZFB, SM) differs from ListView1's column order.
            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumPayCash")) Then
              dblValue = mds.Tables(0).Rows(lngTarget).Item("SumPayCash")
              dblSumNeedPay = dblSumNeedPay + dblValue
              dblSumPayItem = dblSumPayItem + dblValue
            Else
              dblValue = 0
            End If

            objItem = New ListViewItem()
            objItem.Text = "  现金"
            objItem.SubItems.Add(Trim(dblValue.ToString))
            ListView2.Items.Add(objItem)


            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumPayCredit")) Then
              dblValue = mds.Tables(0).Rows(lngTarget).Item("SumPayCredit")
              dblSumNeedPay = dblSumNeedPay + dblValue
              dblSumPayItem = dblSumPayItem + dblValue
            Else
              dblValue = 0
            End If

            objItem = New ListViewItem()
            objItem.Text = "  信用卡"
            objItem.SubItems.Add(Trim(dblValue.ToString))
            ListView2.Items.Add(objItem)

            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumPayVIP")) Then
              dblValue = mds.Tables(0).Rows(lngTarget).Item("SumPayVIP")
              dblSumNeedPay = dblSumNeedPay + dblValue
              dblSumPayItem = dblSumPayItem + dblValue
            Else
              dblValue = 0
            End If

            objItem = New ListViewItem()
            objItem.Text = "  会员卡"
            objItem.SubItems.Add(Trim(dblValue.ToString))
            ListView2.Items.Add(objItem)

            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumPaySigning")) Then
              dblValue = mds.Tables(0).Rows(lngTarget).Item("SumPaySigning")
              dblSumNeedPay = dblSumNeedPay + dblValue
              dblSumPayItem = dblSumPayItem + dblValue
            Else
              dblValue = 0
            End If

            objItem = New ListViewItem()
            objItem.Text = "  签单"
            objItem.SubItems.Add(Trim(dblValue.ToString))
            ListView2.Items.Add(objItem)

            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumPayVoucher")) Then
              dblValue = mds.Tables(0).Rows(lngTarget).Item("SumPayVoucher")
              dblSumNeedPay = dblSumNeedPay + dblValue
              dblSumPayItem = dblSumPayItem + dblValue
            Else
              dblValue = 0
            End If

            objItem = New ListViewItem()
            objItem.Text = "  抵用券"
            objItem.SubItems.Add(Trim(dblValue.ToString))
            ListView2.Items.Add(objItem)

            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumPayExchange")) Then
              dblValue = mds.Tables(0).Rows(lngTarget).Item("SumPayExchange")
              dblSumNeedPay = dblSumNeedPay + dblValue
              dblSumPayItem = dblSumPayItem + dblValue
            Else
              dblValue = 0
            End If

            objItem = New ListViewItem()
            objItem.Text = "  兑换"
            objItem.SubItems.Add(Trim(dblValue.ToString))
            ListView2.Items.Add(objItem)

            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumPayTransfer")) Then
              dblValue = mds.Tables(0).Rows(lngTarget).Item("SumPayTransfer")
              dblSumNeedPay = dblSumNeedPay + dblValue
              dblSumPayItem = dblSumPayItem + dblValue
            Else
              dblValue = 0
            End If

            objItem = New ListViewItem()
            objItem.Text = "  转账"
            objItem.SubItems.Add(Trim(dblValue.ToString))
            ListView2.Items.Add(objItem)

            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumPayCheck")) Then
              dblValue = mds.Tables(0).Rows(lngTarget).Item("SumPayCheck")
              dblSumNeedPay = dblSumNeedPay + dblValue
              dblSumPayItem = dblSumPayItem + dblValue
            Else
              dblValue = 0
            End If

            objItem = New ListViewItem()
            objItem.Text = "  支票"
            objItem.SubItems.Add(Trim(dblValue.ToString))
            ListView2.Items.Add(objItem)

            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumPayWX")) Then
              dblValue = mds.Tables(0).Rows(lngTarget).Item("SumPayWX")
              dblSumNeedPay = dblSumNeedPay + dblValue
              dblSumPayItem = dblSumPayItem + dblValue
            Else
              dblValue = 0
            End If

            objItem = New ListViewItem()
            objItem.Text = "  微信"
            objItem.SubItems.Add(Trim(dblValue.ToString))
            ListView2.Items.Add(objItem)

            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumPayZFB")) Then
              dblValue = mds.Tables(0).Rows(lngTarget).Item("SumPayZFB")
              dblSumNeedPay = dblSumNeedPay + dblValue
              dblSumPayItem = dblSumPayItem + dblValue
            Else
              dblValue = 0
            End If

            objItem = New ListViewItem()
            objItem.Text = "  支付宝"
            objItem.SubItems.Add(Trim(dblValue.ToString))
            ListView2.Items.Add(objItem)

            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumPaySM")) Then
              dblValue = mds.Tables(0).Rows(lngTarget).Item("SumPaySM")
              dblSumNeedPay = dblSumNeedPay + dblValue
              dblSumPayItem = dblSumPayItem + dblValue
            Else
              dblValue = 0
            End If

            objItem = New ListViewItem()
            objItem.Text = "  扫码支付"
            objItem.SubItems.Add(Trim(dblValue.ToString))
            ListView2.Items.Add(objItem)
            ' Back-fills the operator row. For example, cash 80 and WX 20 with every other sum
            ' null shows 100 on the operator line above its eleven method rows.
            ListView2.Items(CInt(i)).SubItems(1).Text = Trim(dblSumNeedPay.ToString)

          Next lngTarget

          ' The grand total row is added only when at least one operator matched.
          objItem = New ListViewItem
          objItem.Text = "合计:"
          objItem.SubItems.Add(Trim(dblSumPayItem.ToString))
          ListView2.Items.Add(objItem)
        End If
      End If
      mds.Clear()
    End If

    ' The two totals are reused for the item section: dblSumNeedPay as the total count and
    ' dblSumPayItem as the total discounted value.
    dblSumPayItem = 0
    dblSumNeedPay = 0
    objItem = New ListViewItem
    objItem.Text = "--"
    objItem.SubItems.Add(" ")
    ListView2.Items.Add(objItem)

    objItem = New ListViewItem
    objItem.Text = " "
    objItem.SubItems.Add(" ")
    ListView2.Items.Add(objItem)


    objItem = New ListViewItem
    objItem.Text = "--"
    objItem.SubItems.Add(" ")
    ListView2.Items.Add(objItem)


    objItem = New ListViewItem
    objItem.Text = "项目销售统计"
    objItem.SubItems.Add(" 数量 | 金额")
    ListView2.Items.Add(objItem)

    '查找项目统计
    sqlstr = "SELECT a.Item_TypeName,Sum(a.Item_Count)As SumCount,"
    ' Groups by item type only, unlike RefreshReport's grouping by type and name, and uses the
    ' same per-line rounded discount.
    sqlstr = sqlstr + "Sum(Round(a.Item_Value * a.Item_Rate * 0.01,2))As SumRateVale FROM Bill_Item a,Bill_Main b"
    sqlstr = sqlstr + " Where(a.BListNo = b.List_No) And b.Bill_State='已结'"
    sqlstr = sqlstr + " And b.Chain_No='" + SqlText(Trim(main_ParamList.m_strSelChainNo)) + "'"
    sqlstr = sqlstr + " And b.Pos_No='" + SqlText(Trim(strPosNo)) + "'"
    sqlstr = sqlstr + " And b.Reck_Time>='" + Trim(DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss")) + "'"
    sqlstr = sqlstr + " And b.Reck_Time<='" + Trim(DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss")) + "'"
    If strReckMan <> "" And strReckMan <> "<所有>" Then
      sqlstr = sqlstr + " And b.Reck_Man='" + SqlText(strReckMan) + "'"
    End If
    sqlstr = sqlstr + " Group By a.Item_TypeName Order By a.Item_TypeName ASC"


    mds = GetDateSet(sqlstr, False)
    If Not mds Is Nothing Then
      If mds.Tables.Count > 0 Then
        lngCount = mds.Tables(0).Rows.Count
        If lngCount > 0 Then
          lngCount = lngCount - 1
          For lngTarget = 0 To lngCount
            objItem = New ListViewItem()
            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("Item_TypeName")) Then
              objItem.Text = mds.Tables(0).Rows(lngTarget).Item("Item_TypeName").ToString
            Else
              objItem.Text = " "
            End If

            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumCount")) Then
              dblSumCount = mds.Tables(0).Rows(lngTarget).Item("SumCount")
              dblSumNeedPay = dblSumNeedPay + dblSumCount
            Else
              dblSumCount = 0
            End If

            If Not IsDBNull(mds.Tables(0).Rows(lngTarget).Item("SumRateVale")) Then
              dblValue = mds.Tables(0).Rows(lngTarget).Item("SumRateVale")
              dblSumPayItem = dblSumPayItem + dblValue
            Else
              dblValue = 0
            End If

            ' Right-aligns the count to five characters so the " | " separators line up; for
            ' example, 3 becomes "    3", giving "    3 | 45.5". Counts of five or more characters
            ' are left unpadded.
            strTemp = Trim(dblSumCount.ToString)
            If strTemp.Length < 5 Then
              strTemp = Space(5 - strTemp.Length) + strTemp
            End If
            objItem.SubItems.Add(strTemp + " | " + Trim(dblValue.ToString))
            ListView2.Items.Add(objItem)

          Next lngTarget

          objItem = New ListViewItem
          objItem.Text = "合计:"
          ' The total count is padded the same way as the per-type counts, so the footer lines up
          ' with the rows above.
          strTemp = Trim(dblSumNeedPay.ToString)
          If strTemp.Length < 5 Then
            strTemp = Space(5 - strTemp.Length) + strTemp
          End If
          objItem.SubItems.Add(strTemp + " | " + Trim(dblSumPayItem.ToString))
          ListView2.Items.Add(objItem)
        End If
      End If
      mds.Clear()
    End If

    ' The closing separator is added even when the item query returned nothing.
    objItem = New ListViewItem
    objItem.Text = "--"
    objItem.SubItems.Add(" ")
    ListView2.Items.Add(objItem)

    ' The remembered row is restored only if the rebuilt list is long enough.
    If ListView2.Items.Count > lngChooseIndex Then
      ListView2.Items(lngChooseIndex).Selected = True
    End If

    '退出
    UcWaiterFor1.CloseWaitFor()
    Exit Sub

' Error exit: the overlay is closed, the error is dropped, and ListView2 keeps the rows added so
' far.
L0:
    UcWaiterFor1.CloseWaitFor()
    Err.Clear()
  End Sub
End Class
