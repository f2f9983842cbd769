''' <summary>
''' Saves and reads a fingerprint value on the VIP_Item row matched by Sub_No. AddFingerDBVal runs
''' an update that sets FingerFlg to 1 and stores the text in FingerVal, then shows a success or
''' failure message on Label1. GetFingerDBVal returns the stored FingerVal only when FingerFlg is
''' set.
''' </summary>
Public Class FingerSuit
    Private m_strVipSubNo As String

    Private fpcHandle As Integer
    Private FTempLen As Short
    Private FRegTemplate As Object
    Private FingerCount As Integer
    Private FFingerNames() As String
    Private FMatchType As Short

    Private Function AddFingerDBVal(ByVal p_strVipNo As String, ByVal p_strRemarks As String) As Boolean
        On Error GoTo hErr
        Dim l_blnOK As Boolean = False

        ' Single quotes are doubled so the values fit inside SQL string literals. For example,
        ' O'Neil becomes O''Neil.
        Dim l_strVal As String = " Update VIP_Item Set FingerFlg=1,FingerVal='" & Replace(p_strRemarks, "'", "''") & "'"
        l_strVal = l_strVal & " Where Sub_No='" & Replace(p_strVipNo, "'", "''") & "'"


        If RunCommSql(l_strVal, True, False) = True Then
            Label1.Text = "已成功保存指纹！"
        Else
            Label1.Text = "保存指纹失败！"
        End If

        Label1.Refresh()

        ' The return value only reports that no error was raised. Whether the update succeeded
        ' appears only in the label text.
        Return True
hErr:
        Call Err.Clear()
        Return l_blnOK
    End Function
    Public Function GetFingerDBVal(ByVal p_strVipNo As String) As String
        On Error GoTo hErr
        ' An empty string is returned for a blank number, no row, a null or non-positive flag, a
        ' null value, or any error.
        GetFingerDBVal = ""

        If Trim(p_strVipNo) = "" Then Exit Function

        Dim l_strSQL As String = "Select FingerVal,FingerFlg From VIP_Item Where Sub_No='" & Replace(Trim(p_strVipNo), "'", "''") & "'"
        mds = GetDateSet(l_strSQL, True)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("FingerFlg")) Then
                        If mds.Tables(0).Rows(0).Item("FingerFlg") > 0 Then
                            If Not IsDBNull(mds.Tables(0).Rows(0).Item("FingerVal")) Then _
                                GetFingerDBVal = mds.Tables(0).Rows(0).Item("FingerVal")
                        End If
                    End If
                End If
            End If
            ' The dataset's tables are emptied once the value has been read.
            mds.Clear()
        End If

        Exit Function
hErr:
        Call Err.Clear()
        Return GetFingerDBVal
    End Function

    Private Sub FingerSuit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
