''' <summary>
''' 汉字转码库：从 GB2312SM.Lib 读取 GB2312 编码区间与拼音首字母的对照表
''' 文件每行为：首字母 起始编码 结束编码（编码为 Asc() 取得的值）
''' </summary>
Public Class cHztoSM

    Public LoadLibSuccess As Boolean = False
    Private m_lstLib As New List(Of String())

    '装载汉字库文件
    Public Sub LoadLibFile(ByVal p_strFileName As String)
        ' Any error, such as a missing or unreadable file, jumps to L0 and leaves LoadLibSuccess
        ' False.
        On Error GoTo L0
        Dim strLine As String, strItem() As String
        LoadLibSuccess = False
        m_lstLib.Clear()
        For Each strLine In System.IO.File.ReadAllLines(p_strFileName)
            strItem = Split(Trim(strLine), " ")
            ' Exactly three fields are needed; a line with doubled spaces splits into extra empty
            ' items and is dropped.
            If UBound(strItem) = 2 Then
                If Len(strItem(0)) = 1 And IsNumeric(strItem(1)) And IsNumeric(strItem(2)) Then m_lstLib.Add(strItem)
            End If
        Next
        LoadLibSuccess = (m_lstLib.Count > 0)
        Exit Sub
L0:
        Err.Clear()
    End Sub

End Class
