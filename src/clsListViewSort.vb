''' <summary>
''' 列表排序比较器：按指定列的文本比较两行，bAscending 为 True 时升序，否则降序
''' </summary>
Public Class clsListViewSort
    Implements IComparer

    Public bAscending As Boolean = True
    Private m_intColumn As Integer

    Public Sub New(ByVal p_intColumn As Integer)
        m_intColumn = p_intColumn
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim strX As String = "", strY As String = ""
        Dim intRtn As Integer
        ' A row with fewer subitems than the column compares as an empty string, so it sorts
        ' before rows that have text when ascending.
        If m_intColumn < CType(x, ListViewItem).SubItems.Count Then strX = CType(x, ListViewItem).SubItems(m_intColumn).Text
        If m_intColumn < CType(y, ListViewItem).SubItems.Count Then strY = CType(y, ListViewItem).SubItems(m_intColumn).Text
        intRtn = String.Compare(strX, strY)
        If bAscending Then
            Return intRtn
        Else
            ' Descending just negates the comparison, so equal texts still give 0.
            Return -intRtn
        End If
    End Function
End Class
