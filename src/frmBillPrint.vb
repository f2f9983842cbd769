''' <summary>
''' Shows a bill as a receipt preview and prints it. The caller fills the public fields before
''' showing the form. Load then looks up the member text, fills the header labels and builds
''' ListView1 from the bill's item groups plus a fixed footer. DrawLines paints that list onto
''' Panel1 as rules and text, and PrintPage with PrintPrview draws the same labels and list onto the
''' printer page, shifted by the offsets in TextBox1 and TextBox2. ListView1 is the one source for
''' both the screen and the printer, and an item whose text is "--" is drawn as a horizontal rule.
''' Button2 or F2 prints the number of copies in TextBox3 and closes, and Button3 stores the four
''' box values in main_ParamList.
''' </summary>
Public Class frmBillPrint

    ''' <summary>
    ''' When True, each item group's discounted amount comes from the stored per-line rates summed
    ''' by the query; when False it is computed from m_fltRatePerVal. Load reads this and the other
    ''' public fields once, so they must be set before the form is shown.
    ''' </summary>
    Public m_blnHadReckFlag As Boolean
    ''' <summary>
    ''' Passed through Val before it goes into the item query, so text that does not start with
    ''' digits selects bill 0.
    ''' </summary>
    Public m_strBillListNo As String  '单据自动编号
    Public m_strBillNo As String      '单号
    Public m_strCustomCount As String '消费人数
    Public m_datStartTime As Date     '开台时间
    Public m_datPrintTime As Date     '打印时间
    Public m_datReckTime As Date      '结帐时间

    ''' <summary>
    ''' Shown rounded to one decimal as the amount received, and subtracted from the discounted
    ''' total to give the whole-bill discount row.
    ''' </summary>
    Public m_fltFactPayForVal As Double '实付金额
    Public m_strPayForTemp As String    '实付币种描述
    ''' <summary>
    ''' A percentage: 80 means rows with a positive Item_RateFlg are charged 80 percent of their
    ''' value while the bill is unsettled.
    ''' </summary>
    Public m_fltRatePerVal As Double    '整单折扣率
    ''' <summary>
    ''' When this number matches no member row, Label8 shows the number alone.
    ''' </summary>
    Public m_strSubVIPNo As String      '当前账单关联的VIP卡号

    ''' <summary>
    ''' Filled once in Load and used only for Label8.
    ''' </summary>
    Private m_strVIPInform As String           '会员信息

    ''' <summary>
    ''' Escape closes the form as Button1 does, and F2 runs the same print path as Button2, which
    ''' also closes the form afterwards.
    ''' </summary>
    Private Sub frmBillPrint_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then '退出
            Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.F2 Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Drawing done through CreateGraphics is not kept by the panel, so the list is drawn again on
    ''' every paint of the form.
    ''' </summary>
    Private Sub frmBillPrint_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        DrawLines()

    End Sub

    Private Sub frmBillPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)

        m_strVIPInform = GetVIPLeveInform() '取得会员信息
        Label3.Text = "单号: " & Trim(m_strBillNo)
        Label4.Text = "分店: " & Trim(main_ParamList.m_strLocalChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        Label7.Text = "收银: " & Trim(main_ParamList.m_strUserName) & "  人数:" & Trim(m_strCustomCount)
        Label5.Text = "登记: " & Trim(m_datStartTime.ToString("yyyy-MM-dd HH:mm"))
        Label6.Text = "打印: " & Trim(m_datPrintTime.ToString("yyyy-MM-dd HH:mm"))
        Label8.Text = "会员: " & m_strVIPInform
        Label9.Text = "结账: " & Trim(m_datReckTime.ToString("yyyy-MM-dd HH:mm")) '结帐时间
        ' Must run before DrawLines, which draws only what ListView1 already holds.
        Call RefreshBillItemList()  '刷新消费列表
        Panel2.Width = Panel1.Width + 3
        Panel2.Height = Panel1.Height + 4

        ' The boxes start from the saved values, but printing reads the box text as it stands, so
        ' edits apply to the next print without saving.
        TextBox1.Text = Trim(main_ParamList.m_PFintBillPrintTop.ToString)
        TextBox2.Text = Trim(main_ParamList.m_PFintBillPrintLeft.ToString)
        TextBox3.Text = Trim(main_ParamList.m_PFintBillPrintPages.ToString)
        TextBox4.Text = Trim(main_ParamList.m_PFintBillPrintBC.ToString)
        DrawLines()
    End Sub

    ''' <summary>
    ''' Draws a rule at the list's top edge, the three column titles, a second rule and then one row
    ''' per item. Columns 2 and 3 start at the running sum of the column widths, and rules run from
    ''' x 6 to x 220. Items whose text trims to "--" become a rule with a 6 pixel step. Other rows
    ''' advance by the font height plus 4. Any error disposes the graphics object and stops drawing
    ''' without a message.
    ''' </summary>
    Private Sub DrawLines()
        On Error GoTo PathErr:

        Dim l_Graph As Graphics
        Dim l_FontFace As Font
        Dim l_intCurrY As Integer
        Dim l_intCurrX As Integer
        Dim p_intLeftX As Integer, p_intRightX As Integer

        Dim p_intTempPx As Integer
        Dim p_intRowCount As Integer, p_intSCount As Integer

        l_Graph = Panel1.CreateGraphics()
        p_intLeftX = 6
        p_intRightX = 220

        '第一道表头线
        p_intSCount = ListView1.Top
        l_Graph.DrawLine(Pens.Black, p_intLeftX, p_intSCount, p_intRightX, p_intSCount)
        l_FontFace = ListView1.Font
        ' Worked: with ListView1.Top 100 and a font height of 12, the titles sit at 106, the
        ' second rule at 122, the first row at 128 and the next row at 144.
        p_intSCount = p_intSCount + 6
        l_intCurrX = p_intLeftX '内容起始X坐标
        l_intCurrY = p_intSCount '内容起始Y坐标
        l_Graph.DrawString(ListView1.Columns(0).Text, l_FontFace, Brushes.Black, l_intCurrX, l_intCurrY)
        l_intCurrX = l_intCurrX + ListView1.Columns(0).Width
        l_Graph.DrawString(ListView1.Columns(1).Text, l_FontFace, Brushes.Black, l_intCurrX, l_intCurrY)
        l_intCurrX = l_intCurrX + ListView1.Columns(1).Width
        l_Graph.DrawString(ListView1.Columns(2).Text, l_FontFace, Brushes.Black, l_intCurrX, l_intCurrY)

        '第二道表头线
        p_intSCount = p_intSCount + l_FontFace.Height + 4
        l_Graph.DrawLine(Pens.Black, p_intLeftX, p_intSCount, p_intRightX, p_intSCount)

        '显示消费明细
        p_intSCount = p_intSCount + 6 '第二道表头线+2
        p_intRowCount = ListView1.Items.Count
        If p_intRowCount > 0 Then
            p_intRowCount = p_intRowCount - 1  '最后1行恒为空白
            ' The bound is Count - 1, so every item from index 0 through the last one is drawn.
            For p_intTempPx = 0 To p_intRowCount
                l_intCurrX = p_intLeftX
                l_intCurrY = p_intSCount
                Dim p_strItemStr As String
                p_strItemStr = ListView1.Items(p_intTempPx).Text
                ' RefreshBillItemList gives its separator rows the text "--", which is what turns
                ' them into rules here.
                If Trim(p_strItemStr) = "--" Then
                    l_Graph.DrawLine(Pens.Black, p_intLeftX, p_intSCount, p_intRightX, p_intSCount)
                    p_intSCount = p_intSCount + 6
                Else
                    l_Graph.DrawString(p_strItemStr, l_FontFace, Brushes.Black, l_intCurrX, l_intCurrY)
                    l_intCurrX = l_intCurrX + ListView1.Columns(0).Width
                    p_strItemStr = ListView1.Items(p_intTempPx).SubItems(1).Text
                    l_Graph.DrawString(p_strItemStr, l_FontFace, Brushes.Black, l_intCurrX, l_intCurrY)
                    l_intCurrX = l_intCurrX + ListView1.Columns(1).Width
                    ' On screen the leading space goes before the amount column; the printed copy
                    ' puts it before the count column instead.
                    p_strItemStr = " " & ListView1.Items(p_intTempPx).SubItems(2).Text
                    l_Graph.DrawString(p_strItemStr, l_FontFace, Brushes.Black, l_intCurrX, l_intCurrY)
                    p_intSCount = p_intSCount + l_FontFace.Height + 4
                End If
            Next
        End If
        l_Graph.Dispose()
        Exit Sub
PathErr:
        If Not l_Graph Is Nothing Then l_Graph.Dispose()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Each Top gets the TextBox1 value and each Left gets the TextBox2 value. Non-numeric text
    ''' throws in Convert.ToInt32, and the handler then shows the error and ends the page. Only one
    ''' page is printed.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        On Error GoTo PathErr:

        Dim p_intMarsX As Integer, p_intMarsY As Integer
        Dim p_intMarsByColumn As Integer
        ' Worked: with TextBox1 "5" and TextBox2 "3", a label at Left 10, Top 40 prints at x 13, y
        ' 45. TextBox4 must also parse as an integer, or the page stops at this point.
        p_intMarsX = Convert.ToInt32(TextBox1.Text)
        p_intMarsY = Convert.ToInt32(TextBox2.Text)
        p_intMarsByColumn = Convert.ToInt32(TextBox4.Text)

        '标头信息
        e.Graphics.DrawString(Label2.Text, Label2.Font, Brushes.Black, Label2.Left + p_intMarsY, Label2.Top + p_intMarsX)
        e.Graphics.DrawString(Label3.Text, Label3.Font, Brushes.Black, Label3.Left + p_intMarsY, Label3.Top + p_intMarsX)
        e.Graphics.DrawString(Label4.Text, Label4.Font, Brushes.Black, Label4.Left + p_intMarsY, Label4.Top + p_intMarsX)
        e.Graphics.DrawString(Label5.Text, Label5.Font, Brushes.Black, Label5.Left + p_intMarsY, Label5.Top + p_intMarsX)
        e.Graphics.DrawString(Label6.Text, Label6.Font, Brushes.Black, Label6.Left + p_intMarsY, Label6.Top + p_intMarsX)
        e.Graphics.DrawString(Label7.Text, Label7.Font, Brushes.Black, Label7.Left + p_intMarsY, Label7.Top + p_intMarsX)
        e.Graphics.DrawString(Label8.Text, Label8.Font, Brushes.Black, Label8.Left + p_intMarsY, Label8.Top + p_intMarsX)
        e.Graphics.DrawString(Label9.Text, Label9.Font, Brushes.Black, Label9.Left + p_intMarsY, Label9.Top + p_intMarsX)

        '打印明细
        Call PrintPrview(ListView1.Top + p_intMarsX, ListView1.Left + p_intMarsY, e)

        ' Reached only on the success path; after an error the page ends with whatever was drawn
        ' before it.
        e.HasMorePages = False
        Exit Sub
PathErr:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Uses the same layout as DrawLines, but draws on the printer Graphics. The header starts at
    ''' p_intCurrY, and rules run from p_intCurrX to 220 units to its right. Its own handler clears
    ''' any error, so a failure ends the list silently and PrintPage still finishes normally.
    ''' </summary>
    Private Sub PrintPrview(ByVal p_intCurrY As Integer, ByVal p_intCurrX As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        On Error GoTo PathErr:

        Dim l_Graph As Graphics
        Dim l_FontFace As Font
        Dim l_intCurrY As Integer
        Dim l_intCurrX As Integer
        Dim p_intLeftX As Integer, p_intRightX As Integer

        Dim p_intTempPx As Integer
        Dim p_intRowCount As Integer, p_intSCount As Integer

        l_Graph = Panel1.CreateGraphics()

        p_intLeftX = p_intCurrX
        p_intRightX = p_intLeftX + 220


        '第一道表头线
        p_intSCount = p_intCurrY
        e.Graphics.DrawLine(Pens.Black, p_intLeftX, p_intSCount, p_intRightX, p_intSCount)
        l_FontFace = ListView1.Font
        p_intSCount = p_intSCount + 6
        l_intCurrX = p_intLeftX '内容起始X坐标
        l_intCurrY = p_intSCount '内容起始Y坐标

        e.Graphics.DrawString(ListView1.Columns(0).Text, l_FontFace, Brushes.Black, l_intCurrX, l_intCurrY)
        l_intCurrX = l_intCurrX + ListView1.Columns(0).Width
        e.Graphics.DrawString(ListView1.Columns(1).Text, l_FontFace, Brushes.Black, l_intCurrX, l_intCurrY)
        l_intCurrX = l_intCurrX + ListView1.Columns(1).Width
        e.Graphics.DrawString(ListView1.Columns(2).Text, l_FontFace, Brushes.Black, l_intCurrX, l_intCurrY)

        '第二道表头线
        p_intSCount = p_intSCount + l_FontFace.Height + 4
        e.Graphics.DrawLine(Pens.Black, p_intLeftX, p_intSCount, p_intRightX, p_intSCount)

        '显示消费明细
        p_intSCount = p_intSCount + 6 '第二道表头线+2
        p_intRowCount = ListView1.Items.Count

        If p_intRowCount > 0 Then
            p_intRowCount = p_intRowCount - 1  '最后1行恒为空白
            For p_intTempPx = 0 To p_intRowCount
                l_intCurrX = p_intLeftX
                l_intCurrY = p_intSCount
                Dim p_strItemStr As String
                p_strItemStr = ListView1.Items(p_intTempPx).Text
                ' This is the same "--" marker that DrawLines uses for its rules.
                If Trim(p_strItemStr) = "--" Then '空白行，用线条表示
                    e.Graphics.DrawLine(Pens.Black, p_intLeftX, p_intSCount, p_intRightX, p_intSCount)
                    p_intSCount = p_intSCount + 6
                Else
                    e.Graphics.DrawString(p_strItemStr, l_FontFace, Brushes.Black, l_intCurrX, l_intCurrY)

                    l_intCurrX = l_intCurrX + ListView1.Columns(0).Width
                    p_strItemStr = " " & ListView1.Items(p_intTempPx).SubItems(1).Text
                    e.Graphics.DrawString(p_strItemStr, l_FontFace, Brushes.Black, l_intCurrX, l_intCurrY)

                    l_intCurrX = l_intCurrX + ListView1.Columns(1).Width
                    p_strItemStr = ListView1.Items(p_intTempPx).SubItems(2).Text
                    e.Graphics.DrawString(p_strItemStr, l_FontFace, Brushes.Black, l_intCurrX, l_intCurrY)

                    p_intSCount = p_intSCount + l_FontFace.Height + 4
                End If
            Next
        End If
        l_Graph.Dispose()
        Exit Sub
PathErr:
        If Not l_Graph Is Nothing Then l_Graph.Dispose()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Starts from the card number alone. Only when the join of VIP_Item and VIP_Main on VIP_No
    ''' returns a row for this Sub_No does it replace that with "card|name,余额:balance", taken from
    ''' the first row. A null name becomes empty and a null balance becomes 0, so card N1 with a
    ''' null name and a balance of 35.5 gives "N1|,余额:35.5". On any error it returns whatever
    ''' p_strResult held at that moment.
    ''' </summary>
    Private Function GetVIPLeveInform() As String
        On Error GoTo PathErr:
        Dim p_strVIPName As String
        Dim p_strResult As String
        Dim p_fltBalance As Double '余额
        p_strResult = m_strSubVIPNo '卡号

        '查找会员名称
        sqlstr = "SELECT a.Sub_Name,b.VIP_LiftSum FROM VIP_Item a,VIP_Main b " & _
                 "WHERE b.VIP_No=a.Vip_No And a.Sub_No='" & Replace(m_strSubVIPNo, "'", "''") & "'"
        ' The card number was inserted with each single quote doubled, so it stays inside the SQL
        ' literal. sqlstr and mds are not local to this method, so other code using them sees this
        ' query and result.
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_Name")) Then
                        p_strVIPName = mds.Tables(0).Rows(0).Item("Sub_Name")
                    Else
                        p_strVIPName = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_LiftSum")) Then
                        p_fltBalance = mds.Tables(0).Rows(0).Item("VIP_LiftSum")
                    Else
                        p_fltBalance = 0
                    End If
                    p_strVIPName = m_strSubVIPNo & "|" & p_strVIPName & ",余额:" & Trim(p_fltBalance.ToString)
                    p_strResult = p_strVIPName
                End If
            End If
            ' Empties the data set only after the values have been copied out.
            mds.Clear()
        End If
        Return p_strResult
PathErr:
        Err.Clear()
        Return p_strResult
    End Function

    '刷新列表
    Private Sub RefreshBillItemList()
        ' Adds one row for each group of this bill's Bill_Item lines that share type name, item
        ' name and rate flag, ordered by type and then by name. It then appends a fixed footer: a
        ' separator, the totals row, a separator, the discounted total with the whole-bill
        ' discount, the amount received, a separator and three shop rows. Rows are appended
        ' without clearing the list. An error jumps to PathErr, so any footer rows not yet added
        ' are skipped.
        On Error GoTo PathErr:

        Dim p_blnIsOverPrice As Boolean '是否为特价
        Dim i As Integer, J As Integer
        Dim lvl As ListViewItem
        Dim p_strValVar As String '数量
        Dim p_fltCountVal As Double
        Dim p_fltValueVal As Double
        Dim p_fltRateValue As Double '折扣后金额
        Dim p_fltTotleCountVal As Double = 0
        Dim p_fltTotleValueVal As Double = 0
        Dim p_fltTotleRateVal As Double = 0

        sqlstr = "Select Item_TypeName,Item_Name,Item_RateFlg,Sum(Item_Count)As SumCount,Sum(Item_Value)As SumValue"
        sqlstr = sqlstr & ",Sum(Item_Rate*Item_Value*0.01)As SumRateValue From Bill_Item " & _
                 "Where BListNo=" & Trim(Str(Val(Trim(m_strBillListNo))))
        sqlstr = sqlstr & " Group By Item_TypeName,Item_Name,Item_RateFlg Order By Item_TypeName ASC,Item_Name ASC"

        ' Val followed by Str reduces the bill number to plain digits: " 12x" gives 12 and "abc"
        ' gives 0. The same item name under two different flag values yields two separate rows.
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                J = mds.Tables(0).Rows.Count
                If J > 0 Then
                    J = J - 1
                    For i = 0 To J
                        lvl = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) Then
                            lvl.Text = mds.Tables(0).Rows(i).Item("Item_Name")
                        Else
                            lvl.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumCount")) Then
                            p_fltCountVal = mds.Tables(0).Rows(i).Item("SumCount")
                            p_strValVar = Trim(p_fltCountVal.ToString)
                            p_fltTotleCountVal = p_fltTotleCountVal + p_fltCountVal
                        Else
                            p_strValVar = "0"
                        End If
                        lvl.SubItems.Add(p_strValVar)
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumValue")) Then
                            p_fltValueVal = mds.Tables(0).Rows(i).Item("SumValue")
                            lvl.SubItems.Add(Trim(p_fltValueVal.ToString))
                            p_fltTotleValueVal = p_fltTotleValueVal + p_fltValueVal
                        Else
                            p_fltValueVal = 0
                            lvl.SubItems.Add("0")
                        End If
                        ' Any flag above zero marks the row; a null flag leaves it unmarked.
                        p_blnIsOverPrice = False
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_RateFlg")) Then
                            If mds.Tables(0).Rows(i).Item("Item_RateFlg") > 0 Then p_blnIsOverPrice = True  '是否为特价
                        End If
                        ' Settled bill: the query's SumRateValue is added, and a null sum adds
                        ' nothing.
                        If m_blnHadReckFlag Then
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumRateValue")) Then
                                p_fltRateValue = mds.Tables(0).Rows(i).Item("SumRateValue")
                                p_fltTotleRateVal = p_fltTotleRateVal + p_fltRateValue
                            End If
                        Else
                            ' Unsettled bill: flagged rows take the whole-bill rate and other rows
                            ' keep their full value, each rounded to 2 decimals. SumValue 50 with
                            ' a rate of 80 gives 40.00 when flagged and 50.00 when not. A null
                            ' SumValue counts as 0.
                            If p_blnIsOverPrice Then '特价
                                p_fltRateValue = Math.Round(p_fltValueVal * 0.01 * m_fltRatePerVal, 2)
                            Else
                                p_fltRateValue = Math.Round(p_fltValueVal, 2)
                            End If
                            p_fltTotleRateVal = p_fltTotleRateVal + p_fltRateValue
                        End If
                        Me.ListView1.Items.Add(lvl)
                    Next 'i = 0 To J
                End If
            End If
            mds.Clear()
        End If

        '消费明细合计
        lvl = New ListViewItem
        ' The two blank subitems keep SubItems(1) and SubItems(2) present for the drawing code,
        ' which reads them for every non-rule row.
        lvl.Text = "--"
        lvl.SubItems.Add(" ")
        lvl.SubItems.Add(" ")
        Me.ListView1.Items.Add(lvl)
        '消费明细合计
        lvl = New ListViewItem
        ' Rows with a null count or value add nothing to the totals shown here.
        lvl.Text = "合计: 折扣率" & Trim(m_fltRatePerVal.ToString) & "%"
        lvl.SubItems.Add(Trim(Str(p_fltTotleCountVal.ToString))) '数量
        lvl.SubItems.Add(Trim(Str(p_fltTotleValueVal.ToString))) '金额
        Me.ListView1.Items.Add(lvl)

        '汇总信息
        lvl = New ListViewItem
        lvl.Text = "--"
        lvl.SubItems.Add(" ")
        lvl.SubItems.Add(" ")
        Me.ListView1.Items.Add(lvl)


        lvl = New ListViewItem
        lvl.Text = "折后金额: " & Trim(Math.Round(p_fltTotleRateVal, 1).ToString)
        ' The discounted total minus the amount paid: 98.64 and 95 show as 98.6 and 3.6.
        lvl.SubItems.Add("整单折扣:" & Trim(Math.Round((p_fltTotleRateVal - m_fltFactPayForVal), 1).ToString))
        lvl.SubItems.Add(" ")
        Me.ListView1.Items.Add(lvl)

        lvl = New ListViewItem

        lvl.Text = "实收金额: " & Trim(Math.Round(m_fltFactPayForVal, 1).ToString)
        lvl.SubItems.Add("=>" & m_strPayForTemp) '实付币种描述
        lvl.SubItems.Add(" ")
        Me.ListView1.Items.Add(lvl)

        '汇总信息
        lvl = New ListViewItem
        lvl.Text = "--"
        lvl.SubItems.Add(" ")
        lvl.SubItems.Add(" ")
        Me.ListView1.Items.Add(lvl)

        '取店名
        lvl = New ListViewItem
        ' The shop name, phone and address come from main_ParamList and fill only the first
        ' column.
        lvl.Text = Trim(main_ParamList.m_strCustomName)
        lvl.SubItems.Add(" ")
        lvl.SubItems.Add(" ")
        Me.ListView1.Items.Add(lvl)
        '取电话
        lvl = New ListViewItem
        lvl.Text = "电话: " & Trim(main_ParamList.m_strCustomTel)
        lvl.SubItems.Add(" ")
        lvl.SubItems.Add(" ")
        Me.ListView1.Items.Add(lvl)
        '取地址
        lvl = New ListViewItem
        lvl.Text = "地址: " & Trim(main_ParamList.m_strCustomAddres)
        lvl.SubItems.Add(" ")
        lvl.SubItems.Add(" ")
        Me.ListView1.Items.Add(lvl)
        '汇总信息End

        Exit Sub
PathErr:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Calls Print once and then count minus 1 more times, so "3" gives three copies and 0, 1 or a
    ''' negative number gives one. A non-numeric count, or an exception thrown out of Print, jumps
    ''' to PathErr before Close, which leaves the form open with no message.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo PathErr:
        Dim i As Integer
        Dim p_intTimes As Integer

        p_intTimes = Convert.ToInt32(TextBox3.Text)
        PrintDocument1.DefaultPageSettings.Margins.Left = 2 '设置左边距，单位为1/100英寸 
        PrintDocument1.DefaultPageSettings.Margins.Top = 2 '设置上边距，单位为1/100英寸 
        PrintDocument1.DefaultPageSettings.Margins.Right = 2
        PrintDocument1.DefaultPageSettings.Margins.Bottom = 2

        PrintDocument1.Print()

        If p_intTimes > 1 Then
            p_intTimes = p_intTimes - 1
            For i = 1 To p_intTimes
                ' The margins are set again before each further copy.
                PrintDocument1.DefaultPageSettings.Margins.Left = 2 '设置左边距，单位为1/100英寸 
                PrintDocument1.DefaultPageSettings.Margins.Top = 2 '设置上边距，单位为1/100英寸 
                PrintDocument1.DefaultPageSettings.Margins.Right = 2
                PrintDocument1.DefaultPageSettings.Margins.Bottom = 2
                PrintDocument1.Print()
            Next
        End If

        ' Runs only after every copy has been sent to Print.
        Me.Close()
        Exit Sub
PathErr:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        '保存配置
        Dim p_intTop As Integer, p_intLeft As Integer, p_intPages As Integer, p_intBC As Integer
        ' And evaluates every operand, so all four TryParse calls run. If any one of them fails,
        ' nothing is stored.
        If Not (Integer.TryParse(TextBox1.Text, p_intTop) And Integer.TryParse(TextBox2.Text, p_intLeft) And _
                Integer.TryParse(TextBox3.Text, p_intPages) And Integer.TryParse(TextBox4.Text, p_intBC)) Then
            MsgBox("请输入有效的数字!", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        main_ParamList.m_PFintBillPrintTop = p_intTop
        main_ParamList.m_PFintBillPrintLeft = p_intLeft
        main_ParamList.m_PFintBillPrintPages = p_intPages
        main_ParamList.m_PFintBillPrintBC = p_intBC
        ' Called after all four fields are set, so the write sees the new values, and the next
        ' Load of this form fills the boxes from these same fields.
        main_ParamList.WriteConfigPart()

        MsgBox("已成功保存为默认格式!", MsgBoxStyle.Information, "提示")
    End Sub
End Class
