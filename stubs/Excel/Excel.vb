' Stand-in for Microsoft.Office.Interop.Excel. Excel is a host program and there is no COM here, so
' this keeps workbooks, sheets and cell values in memory with only the members VipApp uses; when the
' program makes the application visible, each sheet is written as a tab-separated file in the temp
' folder and its path is printed.
Imports System.Collections.Generic
Imports System.IO
Imports System.Text

Namespace Global.Microsoft.Office.Interop.Excel

    Public Enum XlLineStyle
        xlContinuous = 1
    End Enum

    Public Enum XlWindowState
        xlMaximized = -4137
        xlMinimized = -4140
        xlNormal = -4143
    End Enum

    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks
        Public Property DisplayAlerts As Boolean = True
        Public Property Caption As Object = ""
        Public Property WindowState As XlWindowState
        Private m_blnVisible As Boolean

        Public Property Visible As Boolean
            Get
                Return m_blnVisible
            End Get
            Set(value As Boolean)
                m_blnVisible = value
                If value Then
                    For Each book As Workbook In Workbooks.m_Books
                        For Each sheet As Worksheet In book.Sheets.m_Sheets
                            Dim strFile As String = Path.Combine(Path.GetTempPath(), "VipAppExcel_" & DateTime.Now.ToString("yyyyMMddHHmmssfff") & "_" & sheet.Index & ".tsv")
                            File.WriteAllText(strFile, sheet.ToTabText(), Encoding.UTF8)
                            Console.WriteLine(strFile)
                        Next
                    Next
                End If
            End Set
        End Property

        ''' <summary>Closes the workbooks unsaved, as Excel does with DisplayAlerts off.</summary>
        Public Sub Quit()
            Workbooks.m_Books.Clear()
        End Sub
    End Class

    Public Class Workbooks
        Friend ReadOnly m_Books As New List(Of Workbook)
        ''' <summary>
        ''' The Template argument is ignored here, and every new workbook starts with one empty
        ''' sheet, whereas Excel builds the workbook from the given template.
        ''' </summary>
        Public Function Add(Optional Template As Object = Nothing) As Workbook
            Dim book As New Workbook
            m_Books.Add(book)
            Return book
        End Function
        Default Public ReadOnly Property Item(Index As Object) As Workbook
            Get
                Return m_Books(CInt(Index) - 1)
            End Get
        End Property
    End Class

    Public Class Workbook
        Public ReadOnly Property Sheets As New Sheets
    End Class

    Public Class Sheets
        Friend ReadOnly m_Sheets As New List(Of Worksheet) From {New Worksheet(1)}
        Default Public ReadOnly Property Item(Index As Object) As Object
            Get
                Return m_Sheets(CInt(Index) - 1)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Friend ReadOnly Index As Integer
        Friend ReadOnly m_Cells As New Dictionary(Of Long, Object)
        Friend m_intMaxRow As Integer
        Friend m_intMaxCol As Integer

        Friend Sub New(index As Integer)
            Me.Index = index
        End Sub

        ''' <summary>A1-style address, or two cells/addresses giving the corners.</summary>
        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                Dim a As Range = ToRange(Cell1)
                If Cell2 Is Nothing Then Return a
                Dim b As Range = ToRange(Cell2)
                Return New Range(Me, Math.Min(a.m_R1, b.m_R1), Math.Min(a.m_C1, b.m_C1), Math.Max(a.m_R2, b.m_R2), Math.Max(a.m_C2, b.m_C2))
            End Get
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, Integer.MaxValue, Integer.MaxValue)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Me, 1, 1, Integer.MaxValue, Integer.MaxValue, True)
            End Get
        End Property

        ''' <summary>
        ''' Only a single-cell address such as B7 is read here, while Excel also accepts an area
        ''' such as A1:C3 in one string, which this stub cannot parse.
        ''' </summary>
        Private Function ToRange(cell As Object) As Range
            If TypeOf cell Is Range Then Return CType(cell, Range)
            Dim s As String = CStr(cell).ToUpperInvariant()
            Dim intCol As Integer = 0, i As Integer = 0
            While i < s.Length AndAlso Char.IsLetter(s(i))
                intCol = intCol * 26 + (AscW(s(i)) - AscW("A"c) + 1)
                i += 1
            End While
            Dim intRow As Integer = CInt(s.Substring(i))
            Return New Range(Me, intRow, intCol, intRow, intCol)
        End Function

        Friend Sub SetValue(row As Integer, col As Integer, value As Object)
            m_Cells(CLng(row) * 100000 + col) = value
            m_intMaxRow = Math.Max(m_intMaxRow, row)
            m_intMaxCol = Math.Max(m_intMaxCol, col)
        End Sub

        Friend Function GetValue(row As Integer, col As Integer) As Object
            Dim v As Object = Nothing
            m_Cells.TryGetValue(CLng(row) * 100000 + col, v)
            Return v
        End Function

        Friend Function ToTabText() As String
            Dim sb As New StringBuilder
            For r As Integer = 1 To m_intMaxRow
                Dim parts As New List(Of String)
                For c As Integer = 1 To m_intMaxCol
                    Dim v As Object = GetValue(r, c)
                    parts.Add(If(v Is Nothing, "", Convert.ToString(v)))
                Next
                sb.Append(String.Join(vbTab, parts)).Append(vbLf)
            Next
            Return sb.ToString()
        End Function
    End Class

    Public Class Range
        Friend ReadOnly m_Sheet As Worksheet
        Friend ReadOnly m_R1, m_C1, m_R2, m_C2 As Integer
        Private ReadOnly m_blnColumns As Boolean

        Friend Sub New(sheet As Worksheet, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer, Optional columns As Boolean = False)
            m_Sheet = sheet : m_R1 = r1 : m_C1 = c1 : m_R2 = r2 : m_C2 = c2 : m_blnColumns = columns
        End Sub

        ''' <summary>Cells(row, col) is the cell, Columns(col) the column; setting a cell sets its value.</summary>
        Default Public Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Object
            Get
                If m_blnColumns Then
                    Dim c As Integer = m_C1 + CInt(RowIndex) - 1
                    Return New Range(m_Sheet, 1, c, Integer.MaxValue, c)
                End If
                Dim r As Integer = m_R1 + CInt(RowIndex) - 1
                Dim col As Integer = m_C1 + If(ColumnIndex Is Nothing, 1, CInt(ColumnIndex)) - 1
                Return New Range(m_Sheet, r, col, r, col)
            End Get
            Set(value As Object)
                CType(Item(RowIndex, ColumnIndex), Range).Value = value
            End Set
        End Property

        Public Property Value As Object
            Get
                ' Gives only the top-left cell's value, even for a range of several cells, whereas
                ' Excel returns a two-dimensional array for such a range.
                Return m_Sheet.GetValue(m_R1, m_C1)
            End Get
            Set(value As Object)
                For r As Integer = m_R1 To m_R2
                    For c As Integer = m_C1 To m_C2
                        m_Sheet.SetValue(r, c, value)
                    Next
                Next
            End Set
        End Property

        ''' <summary>
        ''' These formatting members only keep what is set and never reach the written text, unlike
        ''' Excel, where they change the sheet's layout.
        ''' </summary>
        Public Property RowHeight As Object
        Public Property ColumnWidth As Object
        Public Property NumberFormatLocal As Object
        Public Property VerticalAlignment As Object
        Public Property HorizontalAlignment As Object
        Public ReadOnly Property Font As New Font
        Public ReadOnly Property Borders As New Borders

        ''' <summary>
        ''' Merges nothing here, while Excel joins the cells of the range into one.
        ''' </summary>
        Public Function Merge(Optional Across As Object = Nothing) As Object
            Return Nothing
        End Function
    End Class

    Public Class Font
        Public Property Size As Object
        Public Property Bold As Object
    End Class

    Public Class Borders
        Public Property LineStyle As Object
    End Class

End Namespace
