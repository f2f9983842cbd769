' Lets the user pick which columns of a supplied ListView to print and how to lay them out, then
' prints, previews or exports the list to Excel. On load, the form builds a config key from the
' first ancestor whose name starts with FRM plus the ListView's name. It fills ListView1 with one
' checkable entry per source column and restores saved options under that key. Before printing or
' exporting, RefColToPrint sets the source ListView's column widths so unchecked columns become
' zero wide; PrintPage and the Excel export both treat any column 3 wide or less as hidden, and
' closing the form restores the widths kept in m_fltColWidth. PrintPage keeps its row and page
' counters in Static locals across pages, and m_blnStartPrint, set by the print and preview
' buttons, resets them at the start of each job.
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Drawing.Color
Imports System.Drawing.Printing
Imports VipApp.mdlIniFile
Imports VipApp.mdlPublic
Imports VipApp.mdlPubFunc
Imports VB = Microsoft.VisualBasic
Public Class frmListViewPrintSet
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Must be set before the form loads, since Load, printing and export all read its Columns and
    ''' Items.
    ''' </summary>
    Public m_objListView As ListView        '要打印的列表格
    Public m_strReportTitle As String       '文档标题
    Public m_strReportSubTitle As String    '子标题
    ''' <summary>
    ''' When True, Load selects landscape (Option2) before the saved config is read; otherwise it
    ''' selects portrait. A saved config overrides either choice.
    ''' </summary>
    Public m_blnPageVerTypeFlg As Boolean
    ''' <summary>
    ''' Load sets it False, and only a Button7 save sets it True; being public, it stays readable
    ''' after the form closes.
    ''' </summary>
    Public m_blnSaveConfitFlag As Boolean
    ''' <summary>
    ''' True only while Load is setting controls, so the Option CheckedChanged handlers leave the
    ''' orientation images alone during that time.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean
    ''' <summary>
    ''' Source column widths captured once by InitPrintColume; RefColToPrint and
    ''' ReSetTheListViewColWidth restore from it. ReDim gives it one element more than the column
    ''' count.
    ''' </summary>
    Private m_fltColWidth() As Double
    ''' <summary>
    ''' Config key, e.g. ancestor "frmSales" plus ListView "lvList" gives "frmSaleslvList".
    ''' </summary>
    Private m_strReprotFormName As String
    ''' <summary>
    ''' Printer name taken from the saved config; SetDefPrinterName leaves the current printer alone
    ''' when it is empty.
    ''' </summary>
    Private m_strDefPrinterName As String
    ''' <summary>
    ''' Tells PrintPage that a new job is starting so it clears its Static counters; PrintPage
    ''' clears the flag on the first page it draws.
    ''' </summary>
    Private m_blnStartPrint As Boolean = True

#Region " Windows 窗体设计器生成的代码 "

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化
    End Sub

#End Region
    '************************************************************************************************
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Any error shows a message, disposes the drawing objects and ends the page without
        ' HasMorePages, so the job stops; the Static counters then keep their values until a
        ' button sets m_blnStartPrint again.
        On Error GoTo err_

        ' Declare local variables.
        Static SaveNum As Integer = 0
        ' Together with SaveNum (the next item index), PageNum counts page breaks and LastY holds
        ' the Y of the last page-number footer; being Static, they carry over from one page to the
        ' next.
        Static PageNum As Long = 0
        Static LastY As Single
        Dim X As Single
        Dim Y1 As Single                 ' X1 is left margin, Y is current line.
        Dim X1 As Single
        Dim NumFit As Single
        Dim UnderLIne As Boolean
        Dim InBox As Boolean
        Dim TitleFont As Font
        Dim SubTitleFont As Font
        Dim GroupFont As Font
        Dim SaveFont As Font
        Dim PageFont As Font
        Dim sngColWidth As Single
        Dim sngBorder As Single
        ' A plain local, so each page starts counting rows from zero.
        Dim LinesPrinted As Single

        Dim i As Integer
        Dim PrintPen As Pen

        Dim intTemp As Single

        ' First page of a job: start from item 0 with no pages counted.
        If m_blnStartPrint = True Then
            SaveNum = 0
            PageNum = 0
            LastY = 0
            m_blnStartPrint = False
        End If
        ' Set margins.
        X1 = CSng(30)           '左边距
        Y1 = CSng(30)           '上边距
        ' Set print font.
        PageFont = New System.Drawing.Font("Arial", 9)
        ' Rows use the ListView's own font and column titles a bold copy of it; SaveFont belongs
        ' to the ListView and so is left out of the Dispose calls below.
        SaveFont = m_objListView.Font
        TitleFont = New Font(SaveFont.Name, SaveFont.Size, FontStyle.Bold)
        SubTitleFont = New Font("Arial", 13, FontStyle.Bold)
        GroupFont = New Font("Arial", 9, FontStyle.Bold)
        PrintPen = New Pen(Black)
        ' The same pen draws every grid line, so Check4 makes all of them dashed.
        If Check4.Checked = True Then
            PrintPen.DashStyle = Drawing2D.DashStyle.Dash
        End If
        If Check3.Checked = True Then               '横线
            UnderLIne = True
        Else
            UnderLIne = False
        End If
        If Check2.Checked = True Then               '竖线
            InBox = True
        Else
            InBox = False
        End If

        Dim intColCount As Integer
        intColCount = m_objListView.Columns.Count

        Dim strContent As String
        ' 打印标题信息
        strContent = "打印测试文字信息"
        ' Print gURARAssignName centered in bold.
        Y1 = e.MarginBounds.Top
        ' All drawing is placed from the margin rectangle's top-left corner.
        X1 = e.MarginBounds.Left
        ' Text width is estimated as character count × line height × 0.8 and centred; e.g. Width
        ' 700, Left 50, height 20, 10 characters: 10×20×0.8=160, X=(700+50−160)/2=295. If the
        ' estimate is not narrower than the margin width, X falls back to 30.
        sngColWidth = SubTitleFont.GetHeight(e.Graphics)
        ' Check6 draws main_ParamList.m_strSelChainName above the title and moves the title down
        ' 30.
        If Check6.Checked = True Then
            If e.MarginBounds.Width > (VB.Trim(main_ParamList.m_strSelChainName).Length * (sngColWidth * 0.8)) Then
                X = (e.MarginBounds.Width + X1 - (VB.Trim(main_ParamList.m_strSelChainName).Length * sngColWidth * 0.8)) / 2 '文字中心对齐
            Else
                X = 30
            End If
            intTemp = Y1
            e.Graphics.DrawString(VB.Trim(main_ParamList.m_strSelChainName), SubTitleFont, Brushes.Black, X, intTemp)
            Y1 = intTemp + 30
        End If
        If e.MarginBounds.Width > (m_strReportTitle.Length * (sngColWidth * 0.8)) Then
            X = (e.MarginBounds.Width + X1 - (m_strReportTitle.Length * sngColWidth * 0.8)) / 2 '文字中心对齐
        Else
            X = 30
        End If
        intTemp = Y1
        e.Graphics.DrawString(m_strReportTitle, SubTitleFont, Brushes.Black, X, intTemp)
        Y1 = intTemp + 20

        ' The subtitle goes one GroupFont line below the title, left aligned at the margin.
        sngColWidth = GroupFont.GetHeight(e.Graphics)
        intTemp = Y1 + sngColWidth
        e.Graphics.DrawString(m_strReportSubTitle, GroupFont, Brushes.Black, X1, intTemp)
        Y1 = intTemp
        '打印列表表头信息
        sngColWidth = TitleFont.GetHeight(e.Graphics)
        ' Header text is drawn 10 below intTemp; horizontal rules sit at +5 and at +height+15, and
        ' vertical lines span that band.
        intTemp = Y1 + sngColWidth
        X = X1
        If UnderLIne = True Then
            ' Horizontal rules run from the left margin to x = MarginBounds.Width.
            e.Graphics.DrawLine(PrintPen, X1, intTemp + 5, e.MarginBounds.Width, intTemp + 5)
        End If
        If InBox = True Then                                             '竖线
            e.Graphics.DrawLine(PrintPen, X1, intTemp + 5, X1, intTemp + sngColWidth + 15)
            ' With one column the right border is drawn here; with more, it is drawn after the
            ' column loop, so it appears exactly once.
            If intColCount < 2 Then
                e.Graphics.DrawLine(PrintPen, e.MarginBounds.Width, intTemp + 5, e.MarginBounds.Width, intTemp + sngColWidth + 15)
            End If
        End If

        strContent = m_objListView.Columns(0).Text
        ' The first column's title uses the plain row font and is skipped when its width is 3 or
        ' less.
        If m_objListView.Columns(0).Width > 3 Then e.Graphics.DrawString(strContent, SaveFont, Brushes.Black, X, intTemp + 10)
        If intColCount > 1 Then
            X = X + m_objListView.Columns(0).Width
            ' i is 1-based and the column index is i−1. A hidden column neither draws nor advances
            ' X, so the visible columns close up, and each visible column gets a separator on its
            ' left edge.
            For i = 2 To intColCount
                If m_objListView.Columns(i - 1).Width > 3 Then
                    strContent = m_objListView.Columns(i - 1).Text
                    e.Graphics.DrawString(strContent, TitleFont, Brushes.Black, X, intTemp + 10)
                    If InBox = True Then                    '竖线
                        e.Graphics.DrawLine(PrintPen, X, intTemp + 5, X, intTemp + sngColWidth + 15)
                    End If
                    X = X + m_objListView.Columns(i - 1).Width
                End If
            Next
        End If
        If InBox = True Then
            e.Graphics.DrawLine(PrintPen, e.MarginBounds.Width, intTemp + 5, e.MarginBounds.Width, intTemp + sngColWidth + 15)
        End If
        intTemp = intTemp + sngColWidth
        If UnderLIne = True Then
            e.Graphics.DrawLine(PrintPen, X1, intTemp + 15, e.MarginBounds.Width, intTemp + 15)
        End If

        Y1 = intTemp
        ' Row pitch is font height plus 8; e.g. height 12 gives 20, and MarginBounds.Height 1000
        ' then gives NumFit 50.
        sngColWidth = SaveFont.GetHeight(e.Graphics) + 8

        NumFit = e.MarginBounds.Height / sngColWidth
        ' Offset below each row's Y where its bottom rule and vertical lines end.
        sngBorder = 16                                      '行高
        Do While LinesPrinted < NumFit
            ' Stops as soon as every item has been printed, even mid-page.
            If SaveNum >= m_objListView.Items.Count Then Exit Do
            LinesPrinted += 1
            ' Row Y is derived from LinesPrinted, so the first row sits one pitch below the
            ' header.
            intTemp = Y1 + LinesPrinted * sngColWidth
            ' Print borders around the text.
            If InBox = True Then
                e.Graphics.DrawLine(PrintPen, X1, intTemp - 8, X1, intTemp + sngBorder)  '左边竖线
                If intColCount < 2 Then
                    e.Graphics.DrawLine(PrintPen, e.MarginBounds.Width, intTemp - 8, e.MarginBounds.Width, intTemp + sngBorder)   '右边竖线
                End If
            End If

            ' Print the name and value of the result field.
            strContent = m_objListView.Items(SaveNum).Text
            ' Column 0 holds the item's own text; other columns come from SubItems(i−1), so each
            ' visible column needs that subitem.
            If m_objListView.Columns(0).Width > 3 Then e.Graphics.DrawString(strContent, SaveFont, Brushes.Black, X1, intTemp)
            If intColCount > 1 Then
                X = X1
                X = X + m_objListView.Columns(0).Width
                For i = 2 To intColCount
                    If m_objListView.Columns(i - 1).Width > 3 Then
                        strContent = m_objListView.Items(SaveNum).SubItems(i - 1).Text
                        e.Graphics.DrawString(strContent, SaveFont, Brushes.Black, X, intTemp)
                        If InBox = True Then                    '竖线
                            e.Graphics.DrawLine(PrintPen, X, intTemp - 8, X, intTemp + sngBorder)        '列宽不为0的竖线线
                        End If
                        X = X + m_objListView.Columns(i - 1).Width
                    End If
                Next
                If InBox = True Then                    '竖线
                    e.Graphics.DrawLine(PrintPen, e.MarginBounds.Width, intTemp - 8, e.MarginBounds.Width, intTemp + sngBorder)   '右边竖线
                End If
            End If
            If UnderLIne = True Then
                e.Graphics.DrawLine(PrintPen, X1, intTemp + sngBorder, e.MarginBounds.Width, intTemp + sngBorder)
            End If
            ' Moves to the next item before the page-full test, so a break never repeats a row.
            SaveNum = SaveNum + 1
            ' Does the print page have room for another line? 打印的页面空间放不下另外的条目？
            If e.MarginBounds.Height < intTemp + sngColWidth * 2 Then
                ' PageNum counts the pages ended by this break.
                PageNum = PageNum + 1
                LinesPrinted += 1
                intTemp = Y1 + LinesPrinted * sngColWidth
                e.Graphics.DrawString("Page " & VB.Trim(Str(PageNum)), PageFont, Brushes.Black, e.MarginBounds.Width / 2 + e.MarginBounds.Left, intTemp)
                ' Kept so the final page's number can be placed at the same height.
                LastY = intTemp
                Exit Do
            End If

        Loop
        ' HasMorePages asks for another PrintPage call while items remain.
        If SaveNum < m_objListView.Items.Count Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
            ' Only jobs that broke at least once get a last-page number, placed at LastY; e.g.
            ' with two breaks, "Page 1" and "Page 2" were written, and this writes "Page 3".
            If PageNum > 0 Then     '如果分页
                PageNum = PageNum + 1
                e.Graphics.DrawString("Page " & VB.Trim(Str(PageNum)), PageFont, Brushes.Black, e.MarginBounds.Width / 2 + e.MarginBounds.Left, LastY)
            End If
            ' Resetting at the end lets a print started from the preview window begin again at
            ' item 0.
            SaveNum = 0
            PageNum = 0
            LastY = 0
        End If
        DisposePrintObjects(PageFont, TitleFont, SubTitleFont, GroupFont, PrintPen)
        Exit Sub
err_:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        DisposePrintObjects(PageFont, TitleFont, SubTitleFont, GroupFont, PrintPen)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Disposes each argument but skips Nothing, so it also works from the error path when some
    ''' fonts were never created.
    ''' </summary>
    Private Sub DisposePrintObjects(ByVal ParamArray p_objItems() As IDisposable)
        For Each objItem As IDisposable In p_objItems
            If objItem IsNot Nothing Then objItem.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Opens page setup on PrintDocument1, seeded with the orientation radio buttons; on OK it
    ''' copies margins and orientation back and syncs the radio buttons. Any error is cleared
    ''' without a message.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo err_

        PageSetupDialog1.Document = PrintDocument1
        If Option1.Checked = True Then
            PageSetupDialog1.PageSettings.Landscape = False  '纵向
        Else
            PageSetupDialog1.PageSettings.Landscape = True   '横向
        End If

        PageSetupDialog1.AllowMargins = True
        PageSetupDialog1.AllowOrientation = True
        PageSetupDialog1.AllowPaper = True
        PageSetupDialog1.AllowPrinter = True
        If PageSetupDialog1.ShowDialog() = DialogResult.OK Then
            PrintDocument1 = PageSetupDialog1.Document
            ' Each margin is multiplied by 2.5 and rounded, e.g. 40 becomes 100.
            PrintDocument1.DefaultPageSettings.Margins.Left = CInt(PageSetupDialog1.PageSettings.Margins.Left * 2.5)
            PrintDocument1.DefaultPageSettings.Margins.Top = CInt(PageSetupDialog1.PageSettings.Margins.Top * 2.5)
            PrintDocument1.DefaultPageSettings.Margins.Bottom = CInt(PageSetupDialog1.PageSettings.Margins.Bottom * 2.5)
            PrintDocument1.DefaultPageSettings.Margins.Right = CInt(PageSetupDialog1.PageSettings.Margins.Right * 2.5)
            If PageSetupDialog1.PageSettings.Landscape = True Then
                Option1.Checked = False
                Option2.Checked = True
            Else
                Option2.Checked = False
                Option1.Checked = True
            End If
            PrintDocument1.DefaultPageSettings.Landscape = PageSetupDialog1.PageSettings.Landscape
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' On OK, the page settings are replaced with the chosen printer's defaults, so margins from
    ''' page setup are dropped and all four are set to 20 hundredths of an inch.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        PrintDialog1.PrinterSettings = PrintDocument1.PrinterSettings  '前一个版本打印设置
        If PrintDialog1.ShowDialog() = DialogResult.OK Then        '调用打印机代码选择..
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DefaultPageSettings = PrintDialog1.PrinterSettings.DefaultPageSettings
            PrintDocument1.DefaultPageSettings.Margins.Left = 20
            PrintDocument1.DefaultPageSettings.Margins.Top = 20
            PrintDocument1.DefaultPageSettings.Margins.Bottom = 20
            PrintDocument1.DefaultPageSettings.Margins.Right = 20
            ' Refreshes the caption so it names the newly chosen printer.
            DisplayCurrentPrinter()
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Sets the start flag before printing, so PrintPage begins at item 0.
        m_blnStartPrint = True
        PrintButtonClick(False)
    End Sub

    ''' <summary>
    ''' Applies the radio-button orientation to the document. It runs before every print or preview
    ''' because InitPrinterPapeSet forces portrait.
    ''' </summary>
    Private Sub SetPrintLandPapeType()
        On Error GoTo err_

        If Option1.Checked = True Then
            PrintDocument1.DefaultPageSettings.Landscape = False  '纵向
        Else
            PrintDocument1.DefaultPageSettings.Landscape = True   '横向
        End If
        Exit Sub

err_:
        Err.Clear()
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Closing raises the Closing event, which restores the source column widths.
        Me.Close()
    End Sub

    Private Sub Option1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Option1.CheckedChanged
        ' During Load the images are set directly, so these handlers skip the work.
        If m_blnIsFristRefresh = True Then Exit Sub
        Image1.Visible = True
        Image2.Visible = False
    End Sub

    Private Sub Option2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Option2.CheckedChanged
        If m_blnIsFristRefresh = True Then Exit Sub
        Image1.Visible = False
        Image2.Visible = True
    End Sub

    ''' <summary>
    ''' Runs once on Load. It records each source column's width and adds one ListView1 item per
    ''' column, in the same order, checked when the width is over 3. RefColToPrint and the saved
    ''' column flags both rely on that order.
    ''' </summary>
    Private Sub InitPrintColume()
        On Error GoTo err_
        Dim lngColCount As Integer
        lngColCount = m_objListView.Columns.Count
        ' ReDim with the count gives indexes 0 to count, one more than needed.
        ReDim m_fltColWidth(lngColCount)
        Dim i As Integer
        Dim Item As ListViewItem
        If lngColCount > 0 Then
            For i = 1 To lngColCount
                m_fltColWidth(i - 1) = m_objListView.Columns(i - 1).Width
                Item = New ListViewItem
                Item.Text = VB.Trim(m_objListView.Columns(i - 1).Text)
                If m_objListView.Columns(i - 1).Width > 3 Then
                    Item.Checked = True
                Else
                    Item.Checked = False
                End If
                ListView1.Items.Add(Item)
            Next
        End If
        Item = Nothing
        Exit Sub
err_:
        Item = Nothing
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Walks up to five ancestors of the ListView and stops at the first whose trimmed name is
    ''' longer than 3 characters and starts with FRM, in any case. If none matches, the fifth
    ''' ancestor's name remains; if a Parent is Nothing, the error is cleared and the last name read
    ''' remains.
    ''' </summary>
    Private Sub GetListViewConfigName()
        On Error GoTo err_
        m_strReprotFormName = VB.Trim(m_objListView.Parent.Name)
        ' A name of exactly "frm" is too short, while "frmX" matches.
        If m_strReprotFormName.Length > 3 Then
            If UCase(Mid(m_strReprotFormName, 1, 3)) = "FRM" Then Exit Sub
        End If
        m_strReprotFormName = VB.Trim(m_objListView.Parent.Parent.Name)
        If m_strReprotFormName.Length > 3 Then
            If UCase(Mid(m_strReprotFormName, 1, 3)) = "FRM" Then Exit Sub
        End If
        m_strReprotFormName = VB.Trim(m_objListView.Parent.Parent.Parent.Name)
        If m_strReprotFormName.Length > 3 Then
            If UCase(Mid(m_strReprotFormName, 1, 3)) = "FRM" Then Exit Sub
        End If
        m_strReprotFormName = VB.Trim(m_objListView.Parent.Parent.Parent.Parent.Name)
        If m_strReprotFormName.Length > 3 Then
            If UCase(Mid(m_strReprotFormName, 1, 3)) = "FRM" Then Exit Sub
        End If
        m_strReprotFormName = VB.Trim(m_objListView.Parent.Parent.Parent.Parent.Parent.Name)
        If m_strReprotFormName.Length > 3 Then
            If UCase(Mid(m_strReprotFormName, 1, 3)) = "FRM" Then Exit Sub
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub
    Private Sub frmListViewPrintSet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_
        m_blnIsFristRefresh = True
        ' The key must be built before ReadReportConfigSub uses it.
        GetListViewConfigName()            '获取报表名称
        m_strReprotFormName = m_strReprotFormName & m_objListView.Name
        ' ListView1 must be filled before the config is read, because the saved column flags are
        ' applied to its items.
        InitPrintColume()
        If m_blnPageVerTypeFlg = True Then
            Option1.Checked = False
            Option2.Checked = True
            Image1.Visible = False
            Image2.Visible = True
        Else
            Option1.Checked = True
            Option2.Checked = False
            Image1.Visible = True
            Image2.Visible = False
        End If

        ' A saved config overrides the orientation chosen just above.
        ReadReportConfigSub()                   '读取配置
        ' Uses the printer name that ReadReportConfigSub just stored.
        SetDefPrinterName()                     '设置默认打印机
        ' Applies the margins from the text boxes, which the config may have just filled.
        InitPrinterPapeSet()
        DisplayCurrentPrinter()
        m_blnIsFristRefresh = False
        m_blnSaveConfitFlag = False

        Exit Sub
err_:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' An empty saved name leaves PrintDocument1's current printer in place; errors while setting
    ''' the name are cleared.
    ''' </summary>
    Private Sub SetDefPrinterName()
        On Error GoTo err_
        Dim m_strPrinterName As String
        m_strPrinterName = m_strDefPrinterName
        If m_strPrinterName = "" Then Exit Sub
        PrintDocument1.PrinterSettings.PrinterName = m_strDefPrinterName
        Exit Sub
err_:
        Err.Clear()
    End Sub
    ' 显示当前打印机信息,方便操作者清楚地知道将要操作的打印机是谁.(名称,纸,边距,打印方式)

    Private Sub DisplayCurrentPrinter()
        On Error GoTo err_
        Label1.Text = "[" & m_strReportTitle & "]" & "打印选项..."
        ' The caption shows the target printer's name in brackets.
        Me.Text = "打印选项设置.." + "[" & VB.Trim(PrintDocument1.PrinterSettings.PrinterName) & "]"
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Forces portrait (SetPrintLandPapeType reapplies the radio choice before printing) and fixes
    ''' bottom and right margins at 20. Top comes from TextBox1 and left from TextBox2, each kept in
    ''' 1..100 or replaced by 20, and the value used is written back to the box.
    ''' </summary>
    Private Sub InitPrinterPapeSet()
        PrintDocument1.DefaultPageSettings.Landscape = False ' 纵向
        '打印边距设置
        PrintDocument1.DefaultPageSettings.Margins.Bottom = 20
        PrintDocument1.DefaultPageSettings.Margins.Right = 20

        Dim intValue As Integer
        ' Val then Integer conversion rounds, e.g. "12.6" becomes 13; "abc" gives 0 and "150" is
        ' out of range, so both become 20.
        intValue = Val(TextBox1.Text)
        If intValue <= 0 Or intValue > 100 Then
            intValue = 20
        End If
        TextBox1.Text = VB.Trim(intValue.ToString)
        PrintDocument1.DefaultPageSettings.Margins.Top = intValue

        intValue = Val(TextBox2.Text)
        If intValue <= 0 Or intValue > 100 Then
            intValue = 20
        End If
        TextBox2.Text = VB.Trim(intValue.ToString)
        PrintDocument1.DefaultPageSettings.Margins.Left = intValue

    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo err_
        ' Column widths must be applied first, because the export skips columns 3 wide or less.
        RefColToPrint()
        '======
        ExportDataToExcelSub(m_objListView, m_strReportTitle, m_strReportSubTitle)
        '======
        Exit Sub
err_:
        Err.Clear()

    End Sub
    ''' <summary>
    ''' ListView1 item k controls source column k. A checked column gets its saved width, or 90 if
    ''' that width was under 4, so a column hidden in the list can still be printed. An unchecked
    ''' column gets width 0. The widths stay changed until the form's Closing restores them.
    ''' </summary>
    Private Sub RefColToPrint()
        On Error GoTo err_
        Dim i As Integer
        If ListView1.Items.Count > 0 Then
            ' The bar runs from 1 up to count+2, one step per column.
            ProgressBar1.Maximum = ListView1.Items.Count + 2
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 1
            ProgressBar1.Visible = True
            For i = 1 To ListView1.Items.Count
                If ListView1.Items(i - 1).Checked = True Then
                    m_objListView.Columns(i - 1).Width = m_fltColWidth(i - 1)
                    If m_objListView.Columns(i - 1).Width < 4 Then
                        m_objListView.Columns(i - 1).Width = 90
                    End If
                Else
                    m_objListView.Columns(i - 1).Width = 0
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
            Next
            ProgressBar1.Value = ProgressBar1.Maximum
        End If
        ProgressBar1.Visible = False
        Exit Sub
err_:
        ProgressBar1.Visible = False
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Puts every source column back to the width captured on Load.
    ''' </summary>
    Private Sub ReSetTheListViewColWidth()
        On Error GoTo err_
        Dim lngColCount As Integer
        lngColCount = m_objListView.Columns.Count
        Dim i As Integer
        If lngColCount > 0 Then
            For i = 1 To lngColCount
                m_objListView.Columns(i - 1).Width = m_fltColWidth(i - 1)
            Next
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub frmListViewPrintSet_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Hands the caller's ListView back with its original widths, whatever printing or export
        ' changed.
        ReSetTheListViewColWidth()
    End Sub

    ''' <summary>
    ''' Builds a new Excel workbook through COM: a title row merged across the visible columns, an
    ''' optional subtitle row, a bold header row and one row per item, all limited to columns wider
    ''' than 3. It then draws borders and shows Excel. It returns True only when the whole path
    ''' finishes; on an error it shows a message and quits Excel.
    ''' </summary>
    Public Function ExportDataToExcelSub(ByRef lvListViewObj As System.Windows.Forms.ListView, Optional ByRef ExcelAppCaption As String = "", Optional ByRef p_strSubTitle As String = "") As Boolean
        On Error GoTo err_
        '将数据从ListView复制到EXCel中
        ExportDataToExcelSub = False
        Dim dblFontSize As Double

        ProgressBar1.Maximum = 10
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 1
        ProgressBar1.Visible = True
        ' A blank caption is replaced with a default, so the title row is always written.
        If IsDBNull(ExcelAppCaption) = True Or Len(VB.Trim(ExcelAppCaption)) < 1 Then
            ExcelAppCaption = "数据导出信息"
        End If
        If lvListViewObj Is Nothing Then
            MsgBox("对象引用失败!", MsgBoxStyle.Information, "提示")
            ProgressBar1.Visible = False
            Exit Function
        End If
        ProgressBar1.Value = 2
        Dim intColCount As Short
        Dim intRowCount As Integer

        ' intRowLine is the next 1-based sheet row to fill.
        Dim intRowLine As Integer               '已占行数

        Dim i As Integer
        Dim j As Short  '列
        Dim intC As Short                       '显示的列数
        Dim intSubCol As Short
        Dim intColWidth As Short
        '定义并创建一个EXcel对象
        Dim objApp As New EXCEL.Application
        Dim BOOK As EXCEL.Workbook
        Dim SHEET As EXCEL.Worksheet

        objApp.Workbooks.Add()
        BOOK = objApp.Workbooks.Item(1)
        SHEET = BOOK.Sheets.Item(1)
        objApp.DisplayAlerts = False
        ProgressBar1.Value = 4
        intRowLine = 1
        If lvListViewObj.Columns.Count < 1 Then
            Exit Function
        End If
        dblFontSize = lvListViewObj.Font.SizeInPoints
        intColCount = lvListViewObj.Columns.Count
        ' intC counts the visible columns and is the right edge for merges and borders; e.g.
        ' widths 100, 0, 80, 3, 60 give intC=3.
        intC = 0
        For i = 1 To intColCount
            If lvListViewObj.Columns(i - 1).Width > 3 Then          '不显示为0的列
                intC = intC + 1
            End If
        Next
        ProgressBar1.Value = 6
        If VB.Trim(ExcelAppCaption) <> "" Then
            ' Writes the caption into both A1 and A2; row 2 is later written by the subtitle or
            ' header row.
            SHEET.Range("A1", "A2").Value = ExcelAppCaption
            SHEET.Range("A1").RowHeight = 28
            SHEET.Range("A1").Font.Size = 12
            SHEET.Range("A1").Font.Bold = True
            SHEET.Range("A1").VerticalAlignment = 2
            SHEET.Range("A1").HorizontalAlignment = 3
            ' Merges row 1 from column 1 to column intC so the title spans the visible columns.
            SHEET.Range(SHEET.Cells(1, 1), SHEET.Cells(1, intC)).Merge()  '合并单元格
            intRowLine = intRowLine + 1
        End If
        ProgressBar1.Value = 7
        If VB.Trim(p_strSubTitle) <> "" Then
            SHEET.Range("A" + VB.Trim(Str(intRowLine))).RowHeight = 16
            SHEET.Cells(intRowLine, 1) = VB.Trim(p_strSubTitle)
            SHEET.Range(SHEET.Cells(intRowLine, 1), SHEET.Cells(intRowLine, intC)).Merge()  '合并单元格
            SHEET.Cells(intRowLine, 1).Font.Size = dblFontSize
            SHEET.Range("A" + VB.Trim(Str(intRowLine))).VerticalAlignment = 2
            SHEET.Range("A" + VB.Trim(Str(intRowLine))).HorizontalAlignment = 2
            intRowLine = intRowLine + 1
        End If
        ProgressBar1.Value = 8
        SHEET.Range("A" + VB.Trim(Str(intRowLine))).RowHeight = 14
        intColCount = lvListViewObj.Columns.Count
        j = 1
        ' j is the sheet column and advances only for visible columns, so hidden ListView columns
        ' leave no gaps.
        For i = 1 To intColCount
            If lvListViewObj.Columns(i - 1).Width > 3 Then          '不显示为0的列
                SHEET.Cells(intRowLine, j) = lvListViewObj.Columns(i - 1).Text
                SHEET.Range("A1").VerticalAlignment = 2
                SHEET.Range("A1").HorizontalAlignment = 3
                SHEET.Cells(intRowLine, j).VerticalAlignment = 2
                SHEET.Cells(intRowLine, j).Font.Size = dblFontSize
                SHEET.Cells(intRowLine, j).Font.Bold = True             '设置内容加粗
                ' Pixel width × 0.136, truncated, e.g. 100 gives 13.
                intColWidth = Int(lvListViewObj.Columns(i - 1).Width * 0.136)         '设置Excle列宽
                SHEET.Columns(j).ColumnWidth = intColWidth
                ' "@" formats the whole column as text, so exported values stay text instead of
                ' being read as numbers.
                SHEET.Columns(j).NumberFormatLocal = "@"
                ' Right-aligned ListView columns get alignment code 4; all others get 2.
                If lvListViewObj.Columns(i - 1).TextAlign = HorizontalAlignment.Right Then
                    SHEET.Columns(j).HorizontalAlignment = 4
                Else
                    SHEET.Columns(j).HorizontalAlignment = 2
                End If
                j = j + 1
            End If
        Next
        intRowLine = intRowLine + 1
        ProgressBar1.Value = ProgressBar1.Maximum
        ProgressBar1.Visible = False

        If lvListViewObj.Items.Count > 0 Then
            intRowCount = lvListViewObj.Items.Count
            ' For lists over 2000 rows the bar is capped at 2000.
            If intRowCount > 2000 Then
                ProgressBar1.Maximum = 2000
            Else
                ProgressBar1.Maximum = intRowCount + 3
            End If
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 1
            ProgressBar1.Visible = True
            ' Each item fills one sheet row; j is reset per row, and column 0's text goes to sheet
            ' column 1 only if that column is visible.
            For i = 1 To lvListViewObj.Items.Count
                ' The item text is the first column, so it is left out like any hidden column;
                ' only visible columns advance j.
                j = 1
                If lvListViewObj.Columns(0).Width > 3 Then          '不显示为0的列
                    SHEET.Cells(intRowLine, 1) = lvListViewObj.Items(i - 1).Text
                    SHEET.Cells(intRowLine, 1).Font.Size = dblFontSize
                    j = 2
                End If
                If intColCount > 1 Then
                    For intSubCol = 1 To intColCount - 1
                        If lvListViewObj.Columns(intSubCol).Width > 3 Then          '不显示为0的列
                            SHEET.Cells(intRowLine, j) = lvListViewObj.Items(i - 1).SubItems(intSubCol).Text
                            SHEET.Cells(intRowLine, j).Font.Size = dblFontSize
                            j = j + 1
                        End If
                    Next
                End If
                intRowLine = intRowLine + 1
                ' Only the first 1999 rows advance the bar, so a 5000-row list stops at exactly
                ' 2000.
                If i < 2000 Then
                    ProgressBar1.Value = ProgressBar1.Value + 1
                End If
            Next
            ProgressBar1.Value = ProgressBar1.Maximum
        End If
        ProgressBar1.Visible = False

        ' Borders cover row 2 through the last data row across intC columns, so the title row is
        ' left without them.
        SHEET.Range(SHEET.Cells(2, 1), SHEET.Cells(intRowLine - 1, intC)).Borders.LineStyle = EXCEL.XlLineStyle.xlContinuous    '加边线
        objApp.Caption = ExcelAppCaption
        objApp.Visible = True
        objApp.WindowState = CType(2, EXCEL.XlWindowState)

        ExportDataToExcelSub = True
        ' Success only drops the references; Excel stays open and visible for the user.
        objApp = Nothing
        BOOK = Nothing
        SHEET = Nothing
        Exit Function                              '正常退出
err_:
        ProgressBar1.Visible = False
        MsgBox("导出数据到Excle文件失败!请确认是否安装Excle!" + vbCrLf + Err.Description, MsgBoxStyle.Information, "提示")
        ' The error path quits and releases Excel so a half-built workbook does not stay running.
        QuitExcelApp(objApp)
        objApp = Nothing
        BOOK = Nothing
        SHEET = Nothing
        Err.Clear()
    End Function

    ''' <summary>
    ''' Turns off prompts, quits and releases the COM object; any failure is swallowed so the error
    ''' path can finish.
    ''' </summary>
    Private Sub QuitExcelApp(ByVal p_objApp As EXCEL.Application)
        If p_objApp Is Nothing Then Exit Sub
        Try
            p_objApp.DisplayAlerts = False
            p_objApp.Quit()
            System.Runtime.InteropServices.Marshal.ReleaseComObject(p_objApp)
        Catch
        End Try
    End Sub

    Private Sub frmListViewPrintSet_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        On Error GoTo err_
        ' Key code 27 is Escape, which closes the form.
        If Asc(e.KeyChar) = 27 Then
            Me.Close()
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub frmListViewPrintSet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        On Error GoTo err_
        ' F1 prints through the same path as Button3, but only while that button is enabled.
        If e.KeyCode = Keys.F1 Then         '打印热建
            If Button3.Enabled = True Then
                Call Button3_Click(sender, e)
            End If
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Preview also resets the start flag, so the preview pages begin at item 0.
        m_blnStartPrint = True
        PrintButtonClick(True)

    End Sub
    ''' <summary>
    ''' Applies the column choice and orientation before either path. Printing closes the form
    ''' afterwards, which restores the widths; preview keeps the form open, so the widths stay
    ''' changed until it closes.
    ''' </summary>
    Private Sub PrintButtonClick(ByVal p_blnPreview As Boolean)
        On Error GoTo err_
        ' Start the document printing process.
        RefColToPrint()
        SetPrintLandPapeType()
        If p_blnPreview = False Then            '打印
            ' Under Mono a preview leaves its own controller on the document.
            PrintDocument1.PrintController = New System.Drawing.Printing.StandardPrintController
            PrintDocument1.Print()
            Me.Close()
        Else                                    '预览
            PrintPreviewDialog1.Document = PrintDocument1
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            ' Zoom 1 shows the preview at 100 percent.
            PrintPreviewDialog1.PrintPreviewControl.Zoom = 1
            PrintPreviewDialog1.Icon = Me.Icon
            PrintPreviewDialog1.ShowDialog()
        End If
        Exit Sub
err_:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Saves first, then InitPrinterPapeSet re-checks the margins and writes the values used
        ' back into the text boxes.
        SaveReportConfigSub()
        InitPrinterPapeSet()
        MsgBox("已成功保存当前配置样式为默认格式！", MsgBoxStyle.Information, "提示")
        m_blnSaveConfitFlag = True
    End Sub

    ''' <summary>
    ''' Returns the document's current printer name; if reading it fails, the "" assigned first is
    ''' returned.
    ''' </summary>
    Private Function GetDefPrinterName() As String
        On Error GoTo err_
        GetDefPrinterName = ""
        Return PrintDocument1.PrinterSettings.PrinterName
err_:
        Err.Clear()
    End Function

    Private Sub SaveReportConfigSub()
        On Error GoTo err_
        Dim strSaveSetting As String
        If CheckBox1.Checked = True Then           '0/1 Ex. 1,
            strSaveSetting = "1,"
        Else
            strSaveSetting = "0,"
        End If
        m_strDefPrinterName = GetDefPrinterName()
        strSaveSetting = strSaveSetting + m_strDefPrinterName + "/*/,"
        If Option1.Checked = True Then              '纵向0/横向1
            strSaveSetting = strSaveSetting + "0,"
        Else
            strSaveSetting = strSaveSetting + "1,"
        End If
        If Check1.Checked = True Then               '自动缩放整页宽
            strSaveSetting = strSaveSetting + "1,"
        Else
            strSaveSetting = strSaveSetting + "0,"
        End If
        If Check2.Checked = True Then               '打印网格竖线
            strSaveSetting = strSaveSetting + "1,"
        Else
            strSaveSetting = strSaveSetting + "0,"
        End If
        If Check3.Checked = True Then               '打印网格横线
            strSaveSetting = strSaveSetting + "1,"
        Else
            strSaveSetting = strSaveSetting + "0,"
        End If
        If Check4.Checked = True Then               '报表体用虚线
            strSaveSetting = strSaveSetting + "1,"
        Else
            strSaveSetting = strSaveSetting + "0,"
        End If
        If Check5.Checked = True Then               '要打印行图标checkimg
            strSaveSetting = strSaveSetting + "1,"
        Else
            strSaveSetting = strSaveSetting + "0,"
        End If
        If Check6.Checked = True Then               '要打印酒店名称
            strSaveSetting = strSaveSetting + "1,"
        Else
            strSaveSetting = strSaveSetting + "0,"
        End If

        Dim dblValue As Double
        ' Val turns non-numeric text into 0, which InitPrinterPapeSet later replaces with 20.
        dblValue = Val(TextBox1.Text)
        strSaveSetting = strSaveSetting & VB.Trim(dblValue.ToString) & ","
        dblValue = Val(TextBox2.Text)
        strSaveSetting = strSaveSetting & VB.Trim(dblValue.ToString) & ","

        Dim i As Integer
        Dim j As Integer
        i = ListView1.Items.Count
        For j = 1 To i
            If ListView1.Items(j - 1).Checked = True Then
                strSaveSetting = strSaveSetting & "1,"
            Else
                strSaveSetting = strSaveSetting & "0,"
            End If
        Next

        mdlIniFile.SaveReportConfig(m_strReprotFormName, strSaveSetting)
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Parses the string from SaveReportConfigSub from left to right, in the same field order. A
    ''' flag is only the first character of its field, while margins use the whole field. Each step
    ''' stops once fewer than 2 characters remain, leaving later controls as Load set them; an empty
    ''' config changes nothing.
    ''' </summary>
    Private Sub ReadReportConfigSub()
        On Error GoTo err_
        ' The current printer name is the fallback until the config supplies one.
        m_strDefPrinterName = GetDefPrinterName()

        Dim strReadSetting As String
        Dim dblValue As Double
        Dim intPos1 As Integer
        Dim strTemp As String
        Dim i As Integer
        Dim n As Integer

        strReadSetting = VB.Trim(mdlIniFile.ReadReportConfig(m_strReprotFormName))          '取配置,如果为空则默认配置
        If Len(strReadSetting) < 1 Then Exit Sub
        intPos1 = InStr(1, strReadSetting, ",")
        If intPos1 > 0 Then
            strTemp = Mid(strReadSetting, 1, 1)

        Else
            strTemp = "0"
        End If
        If strTemp = "1" Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If
        ' Drops the first field and its comma before looking for the printer name.
        strReadSetting = Mid(strReadSetting, intPos1 + 1)
        If Len(strReadSetting) < 2 Then Exit Sub
        intPos1 = InStr(1, strReadSetting, "/*/,")
        If intPos1 > 0 Then
            strTemp = Mid(strReadSetting, 1, intPos1 - 1)
        Else
            strTemp = ""
        End If
        m_strDefPrinterName = strTemp
        strReadSetting = Mid(strReadSetting, intPos1 + 4)
        If Len(strReadSetting) < 2 Then Exit Sub
        intPos1 = InStr(1, strReadSetting, ",")
        If intPos1 > 0 Then
            strTemp = Mid(strReadSetting, 1, 1)
        Else
            strTemp = "1"
        End If
        If strTemp = "0" Then           '纵向
            Option1.Checked = True
            Option2.Checked = False
            Image2.Visible = False
            Image1.Visible = True
        Else
            Option1.Checked = False
            Option2.Checked = True
            Image1.Visible = False
            Image2.Visible = True
        End If
        strReadSetting = Mid(strReadSetting, intPos1 + 1)
        If Len(strReadSetting) < 2 Then Exit Sub
        intPos1 = InStr(1, strReadSetting, ",")
        If intPos1 > 0 Then
            strTemp = Mid(strReadSetting, 1, 1)
        Else
            strTemp = "1"
        End If
        If strTemp = "1" Then           '自动缩放整页宽
            Check1.Checked = True
        Else
            Check1.Checked = False
        End If
        strReadSetting = Mid(strReadSetting, intPos1 + 1)
        If Len(strReadSetting) < 2 Then Exit Sub
        intPos1 = InStr(1, strReadSetting, ",")
        If intPos1 > 0 Then
            strTemp = Mid(strReadSetting, 1, 1)
        Else
            strTemp = "1"
        End If
        If strTemp = "1" Then           '打印网格竖线
            Check2.Checked = True
        Else
            Check2.Checked = False
        End If
        strReadSetting = Mid(strReadSetting, intPos1 + 1)
        If Len(strReadSetting) < 2 Then Exit Sub
        intPos1 = InStr(1, strReadSetting, ",")
        If intPos1 > 0 Then
            strTemp = Mid(strReadSetting, 1, 1)
        Else
            strTemp = "1"
        End If
        If strTemp = "1" Then           '打印网格横线
            Check3.Checked = True
        Else
            Check3.Checked = False
        End If

        strReadSetting = Mid(strReadSetting, intPos1 + 1)
        If Len(strReadSetting) < 2 Then Exit Sub
        intPos1 = InStr(1, strReadSetting, ",")
        If intPos1 > 0 Then
            strTemp = Mid(strReadSetting, 1, 1)
        Else
            strTemp = "1"
        End If
        If strTemp = "1" Then           '报表体采用虚线
            Check4.Checked = True
        Else
            Check4.Checked = False
        End If

        strReadSetting = Mid(strReadSetting, intPos1 + 1)
        If Len(strReadSetting) < 2 Then Exit Sub
        intPos1 = InStr(1, strReadSetting, ",")
        If intPos1 > 0 Then
            strTemp = Mid(strReadSetting, 1, 1)
        Else
            strTemp = "1"
        End If
        If strTemp = "1" Then           '打印行图标
            Check5.Checked = True
        Else
            Check5.Checked = False
        End If
        strReadSetting = Mid(strReadSetting, intPos1 + 1)
        If Len(strReadSetting) < 2 Then Exit Sub
        intPos1 = InStr(1, strReadSetting, ",")
        If intPos1 > 0 Then
            strTemp = Mid(strReadSetting, 1, 1)
        Else
            strTemp = "1"
        End If
        If strTemp = "1" Then           '是否打印酒店名称
            Check6.Checked = True
        Else
            Check6.Checked = False
        End If

        strReadSetting = Mid(strReadSetting, intPos1 + 1)
        If Len(strReadSetting) < 2 Then Exit Sub
        ' Margin fields keep all characters up to the comma, so multi-digit values survive.
        intPos1 = InStr(1, strReadSetting, ",")
        If intPos1 > 0 Then
            strTemp = Mid(strReadSetting, 1, intPos1 - 1)
        Else
            strTemp = "1"
        End If
        dblValue = Val(strTemp)
        TextBox1.Text = VB.Trim(dblValue.ToString)

        strReadSetting = Mid(strReadSetting, intPos1 + 1)
        If Len(strReadSetting) < 2 Then Exit Sub
        intPos1 = InStr(1, strReadSetting, ",")
        If intPos1 > 0 Then
            strTemp = Mid(strReadSetting, 1, intPos1 - 1)
        Else
            strTemp = "1"
        End If
        dblValue = Val(strTemp)
        TextBox2.Text = VB.Trim(dblValue.ToString)

        strReadSetting = Mid(strReadSetting, intPos1 + 1)
        If Len(strReadSetting) < 2 Then Exit Sub

        ' Column flags are applied to ListView1 items in order; flags beyond the item count are
        ' ignored, and items without a flag keep the check InitPrintColume gave them. E.g.
        ' "1,0,1," with three items gives checked, unchecked, checked.
        n = ListView1.Items.Count
        i = 0
        intPos1 = InStr(1, strReadSetting, ",")
        Do While intPos1 > 0 And i < n
            If intPos1 > 0 Then
                strTemp = Mid(strReadSetting, 1, 1)
            Else
                strTemp = "1"
            End If
            i = i + 1
            If i > n Then Exit Do
            If strTemp = "1" Then           '打印该列
                ListView1.Items(i - 1).Checked = True
            Else
                ListView1.Items(i - 1).Checked = False
            End If
            strReadSetting = Mid(strReadSetting, intPos1 + 1)
            ' After the last "1," nothing remains, so this exit ends the loop normally.
            If Len(strReadSetting) < 2 Then Exit Sub
            intPos1 = InStr(1, strReadSetting, ",")
        Loop
        Exit Sub
err_:
        Err.Clear()
    End Sub
End Class
