''' <summary>
''' Prints the rows of a caller-supplied ListView onto a single page, with a report title and up to
''' four optional header lines above them, and lets the user choose the printer. It also remembers
''' that printer between sessions. The caller must set m_objListView and the title fields before
''' showing the form, because Load reads the list straight away. Load first builds the config key
''' from an ancestor whose name starts with "FRM" plus the list's own name, then reads the stored
''' printer, applies it, sets the margins and refreshes the captions. The save button stores the
''' current printer under the same key, and PrintPage draws everything in one pass.
''' </summary>
Public Class frmPrintPos
    Public m_objListView As ListView '//需要打印的列表控件
    Public m_blnUpdateFlag As Boolean
    Public m_strReportTitle As String '//报表名称
    Public m_strHeader1 As String = ""
    Public m_strHeader2 As String = ""
    Public m_strHeader3 As String = ""
    Public m_strHeader4 As String = ""

    Private m_strReprotFormName As String
    Private m_strDefPrinterName As String
    Private m_lvOldFont As Font
    Private m_lvNewFont As Font
    '-----------------------------------------------------
    Private m_blnStartPrint As Boolean = True

    ''' <summary>
    ''' Escape closes the form, and F1 prints only while the print button is enabled.
    ''' </summary>
    Private Sub frmPOSPrinter_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ButtonX3_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If ButtonX2.Enabled Then
                ButtonX2_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmPOSPrinter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' KeyPreview lets the form see Escape and F1 before the focused control handles them.
        Me.KeyPreview = True
        Me.GetListViewConfigName() '//获取ListView控件所属父窗体名称
        ' The key is the ancestor name followed by the list name, so "frmStock" and "lvItems" give
        ' "frmStocklvItems".
        m_strReprotFormName = m_strReprotFormName + m_objListView.Name
        m_lvOldFont = m_objListView.Font
        '获取初始设定的配置文件
        Call ReadReportConfigSub()
        ' SetDefPrinterName needs the name that ReadReportConfigSub has just read, so it must run
        ' after it.
        Call SetDefPrinterName()
        Call InitPrinterPapeSet()
        Call DisplayCurrentPrinter()
    End Sub
    Private Sub SetDefPrinterName()
SetDefPrinterName_Start:
        On Error GoTo SetDefPrinterName_Error
        ' An empty name leaves the document on its current printer.
        If m_strDefPrinterName = "" Then Exit Sub
        PrintDocument1.PrinterSettings.PrinterName = m_strDefPrinterName
        Exit Sub
SetDefPrinterName_Error:
        Err.Clear()
    End Sub
    Private Sub DisplayCurrentPrinter()
DisplayCurrentPrinter_Start:
        On Error GoTo DisplayCurrentPrinter_Error
        LabelReport1.Text = "[" & m_strReportTitle & "]打印选项..."
        ' The caption reflects whichever printer PrintDocument1 holds at this moment, so it is
        ' called again after the printer dialog.
        Me.Text = "打印选项设置.." & "[" & Trim(PrintDocument1.PrinterSettings.PrinterName) & "]"
        Exit Sub
DisplayCurrentPrinter_Error:
        Err.Clear()
    End Sub
    Private Sub InitPrinterPapeSet()
        ' Margins are in hundredths of an inch, which gives a top margin of 0.1 inch and 0.01 inch
        ' on the other sides.
        With PrintDocument1.DefaultPageSettings
            .Landscape = False
            .Margins.Bottom = 1
            .Margins.Right = 1
            .Margins.Top = 10
            .Margins.Left = 1
        End With
    End Sub

    Private Sub ReadReportConfigSub()
ReadReportConfigSub_Start:
        On Error GoTo ReadReportConfigSub_Error
        Dim strRecord As String,
        tmpLen As Integer
        '获取默认打印机名称
        m_strDefPrinterName = GetDefPrinterName()
        strRecord = Trim(ReadReportConfig(m_strReprotFormName))
        ' With no stored record, the printer name stays the one from GetDefPrinterName, and
        ' SetDefPrinterName then re-applies that same printer.
        If Len(strRecord) < 1 Then Exit Sub

        tmpLen = InStr(1, strRecord, "/*/,")
        If tmpLen > 0 Then
            m_strDefPrinterName = Mid(strRecord, 1, tmpLen - 1)
        Else

            ' Without the separator the name becomes empty, so SetDefPrinterName keeps the current
            ' printer.
            m_strDefPrinterName = ""
        End If
        strRecord = Mid(strRecord, tmpLen + 4)
        If Len(strRecord) < 2 Then Exit Sub
        Exit Sub
ReadReportConfigSub_Error:
        Err.Clear()
    End Sub


    Private Sub SaveReportConfigSub()
SaveReportConfigSub_Start:
        On Error GoTo SaveReportConfigSub_Error
        Dim strRecord As String
        '获取默认打印机名称
        m_strDefPrinterName = GetDefPrinterName()
        strRecord = ""
        '//获取打印设置...
        strRecord = strRecord & m_strDefPrinterName & "/*/,"
        '//保存配置文件
        Call SaveReportConfig(m_strReprotFormName, strRecord)
        Exit Sub
SaveReportConfigSub_Error:
        Err.Clear()
    End Sub

    Private Function GetDefPrinterName() As String
GetDefPrinterName_Start:
        On Error GoTo GetDefPrinterName_Error
        ' Returns "" if reading PrinterName raises an error.
        GetDefPrinterName = ""
        GetDefPrinterName = PrintDocument1.PrinterSettings.PrinterName
        Exit Function
GetDefPrinterName_Error:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Walks up to five ancestors and stops at the first one whose trimmed name is longer than
    ''' three characters and starts with "FRM", ignoring case. For a list inside panel "pnlMain" on
    ''' form "frmStock", the second check matches. A name of exactly "frm" never matches. If the
    ''' chain ends early, the Nothing parent raises an error, and the handler keeps the last name
    ''' that was assigned.
    ''' </summary>
    Private Sub GetListViewConfigName() '//定位到父窗体

GetListViewConfigName_Start:
        On Error GoTo GetListViewConfigName_Error
        m_strReprotFormName = Trim(m_objListView.Parent.Name)
        If m_strReprotFormName.Length > 3 Then
            If UCase(Mid(m_strReprotFormName, 1, 3)) = "FRM" Then Exit Sub
        End If
        m_strReprotFormName = Trim(m_objListView.Parent.Parent.Name)
        If m_strReprotFormName.Length > 3 Then
            If UCase(Mid(m_strReprotFormName, 1, 3)) = "FRM" Then Exit Sub
        End If
        m_strReprotFormName = Trim(m_objListView.Parent.Parent.Parent.Name)
        If m_strReprotFormName.Length > 3 Then
            If UCase(Mid(m_strReprotFormName, 1, 3)) = "FRM" Then Exit Sub
        End If
        m_strReprotFormName = Trim(m_objListView.Parent.Parent.Parent.Parent.Name)
        If m_strReprotFormName.Length > 3 Then
            If UCase(Mid(m_strReprotFormName, 1, 3)) = "FRM" Then Exit Sub
        End If
        m_strReprotFormName = Trim(m_objListView.Parent.Parent.Parent.Parent.Parent.Name)
        If m_strReprotFormName.Length > 3 Then
            If UCase(Mid(m_strReprotFormName, 1, 3)) = "FRM" Then Exit Sub
        End If
        Exit Sub
GetListViewConfigName_Error:
        Err.Clear()
    End Sub

    '保存配置
    Private Sub ButtonX7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX7.Click
        Call SaveReportConfigSub()
        ' Re-applies the fixed margins after saving.
        Call InitPrinterPapeSet()  '//页面设置初始化
        MsgBox("已成功保存当前配置样式为默认格式！", MsgBoxStyle.Information, "提示")
    End Sub

    ''' <summary>
    ''' Draws the whole report on one page. HasMorePages is always set to False, so rows that pass
    ''' the bottom of the page are not carried to another page.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        On Error GoTo ehPrint
        Dim fnt As Font
        Dim fntB As Font
        Dim J As Integer, k As Integer
        Dim X As Single
        Dim Y As Single
        Dim cp As Single
        Dim ynode As Single
        Dim linePen As Pen

        '/////////////////
        Dim lineNo As Single

        X = 1
        Y = 1
        '/////////////////////////////////
        ' Create new Font object.
        fntB = New Font("宋体", 13, FontStyle.Bold)
        fnt = New Font("宋体", 9)
        '创建一个Pen对象，用于绘制虚线
        linePen = New Pen(Color.Black)
        Dim nMargin As Single
        Dim halfMargin As Single
        Dim Data As String = "打印测试文字信息"
        '设置开始打印的X轴
        Y = 20
        X = 15
        '设置行间距
        cp = fntB.GetHeight(e.Graphics)
        '设置控件宽度
        nMargin = 300
        ynode = Y

        e.Graphics.DrawString(m_strReportTitle, fntB, Brushes.Black, X, ynode) '//打印报表标题
        ynode = ynode + cp * 1.5
        J = m_objListView.Items.Count
        If J > 0 Then
            cp = fnt.GetHeight(e.Graphics) + 8
            halfMargin = 0

            If m_strHeader1.Length > 0 Then
                e.Graphics.DrawString(m_strHeader1, fnt, Brushes.Black, X, ynode) '//打印报表抬头
                ynode = ynode + cp
            End If
            If m_strHeader2.Length > 0 Then
                e.Graphics.DrawString(m_strHeader2, fnt, Brushes.Black, X, ynode) '//打印报表抬头
                ynode = ynode + cp
            End If
            If m_strHeader3.Length > 0 Then
                e.Graphics.DrawString(m_strHeader3, fnt, Brushes.Black, X, ynode) '//打印报表抬头
                ynode = ynode + cp
            End If
            If m_strHeader4.Length > 0 Then
                e.Graphics.DrawString(m_strHeader4, fnt, Brushes.Black, X, ynode) '//打印报表抬头
                ynode = ynode + cp
            End If

            ' A row whose text is "--" draws a solid rule, and "-*-" draws a dotted rule. Either
            ' rule runs from x 15 to 300 and advances only 0.4 of a row, so with cp = 20 that is 8
            ' units.
            For k = 0 To J - 1
                Data = m_objListView.Items(k).Text
                If Data = "--" Then
                    linePen.DashStyle = Drawing2D.DashStyle.Solid
                    e.Graphics.DrawLine(linePen, X, ynode + halfMargin, nMargin, ynode + halfMargin) '//打印字符串
                    ynode = ynode + cp * 0.4
                ElseIf Data = "-*-" Then
                    linePen.DashStyle = Drawing2D.DashStyle.Dot
                    e.Graphics.DrawLine(linePen, X, ynode + halfMargin, nMargin, ynode + halfMargin) '//打印字符串
                    ynode = ynode + cp * 0.4
                Else
                    e.Graphics.DrawString(Data, fnt, Brushes.Black, X, ynode) '//打印字符串
                    lineNo = X
                    ' The second cell starts after the width of the first column. With a width of
                    ' 120 it is drawn at x 135.
                    lineNo = lineNo + m_objListView.Columns.Item(0).Width

                    ' A row without a first subitem raises an error here, which jumps to ehPrint.
                    ' The rows after it are not drawn.
                    Data = m_objListView.Items(k).SubItems(1).Text
                    e.Graphics.DrawString(Data, fnt, Brushes.Black, lineNo, ynode) '//打印字符串
                    ' A third cell, where the row has one, starts past the second list column.
                    If m_objListView.Items(k).SubItems.Count > 2 Then e.Graphics.DrawString(m_objListView.Items(k).SubItems(2).Text, fnt, Brushes.Black, lineNo + m_objListView.Columns.Item(1).Width, ynode)
                    ynode = ynode + cp
                End If
            Next
        End If

        '//计算是否有下一页打印内容
        e.HasMorePages = False
        ' The fonts and pen are created on every call, so they are disposed at the end of every
        ' page.
        fnt.Dispose()
        fnt = Nothing
        fntB.Dispose()
        fntB = Nothing
        linePen.Dispose()
        linePen = Nothing
        Exit Sub
' Errors still dispose the drawing objects. Whatever was drawn before the error stays on the page.
ehPrint:
        fnt.Dispose()
        fnt = Nothing
        fntB.Dispose()
        fntB = Nothing
        linePen.Dispose()
        linePen = Nothing
        Err.Clear()
    End Sub
    Private Sub ButtonX2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        m_blnStartPrint = True
        ' The form closes once Print returns.
        ' Under Mono the preview leaves its own controller on the document.
        PrintDocument1.PrintController = New System.Drawing.Printing.StandardPrintController
        PrintDocument1.Print()
        Me.Close()
    End Sub

    Private Sub ButtonX5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        ' The dialog opens with the document's current printer already selected.
        PrintDialog1.PrinterSettings = PrintDocument1.PrinterSettings
        If PrintDialog1.ShowDialog <> Windows.Forms.DialogResult.None Then

            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            ' Copying the dialog's page settings replaces the margins, so the same fixed margins
            ' are set again right after.
            PrintDocument1.DefaultPageSettings = PrintDialog1.PrinterSettings.DefaultPageSettings
            PrintDocument1.DefaultPageSettings.Margins.Left = 1
            PrintDocument1.DefaultPageSettings.Margins.Top = 10
            PrintDocument1.DefaultPageSettings.Margins.Bottom = 1
            PrintDocument1.DefaultPageSettings.Margins.Right = 1
            DisplayCurrentPrinter()

        End If

    End Sub

    ''' <summary>
    ''' Closing here does not save the chosen printer; only the save button stores it.
    ''' </summary>
    Private Sub ButtonX3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub


End Class
