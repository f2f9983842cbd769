Module mdlStock
    ''//////////盘点 调价 报损单增加操作记录[********************]//////////'
    Public Function GetBillListFromStockBillNo(ByVal p_blnKeyFlg As Boolean, ByVal p_strBillNo As String) As String
        On Error GoTo DBErr
        GetBillListFromStockBillNo = "0"
        sqlstr = "SELECT List_No FROM Pos_Stock_Bill Where Bill_No = '" & Replace(Trim(p_strBillNo), "'", "''")
        sqlstr = sqlstr & "' And Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        mds = GetDateSet(sqlstr, p_blnKeyFlg)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("List_No")) Then
                        GetBillListFromStockBillNo = Trim(mds.Tables(0).Rows(0)("List_No").ToString)
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Function
DBErr:
        Err.Clear()
        Exit Function
    End Function
    ''//////////保存每次操作的盘点[********************]//////////'
    Public Function AddStockDubtList() As Boolean
        On Error GoTo DBErr
        AddStockDubtList = False
        Return True
        Exit Function
DBErr:
        Err.Clear()
        Exit Function
    End Function
    ''//////////保存每次操作的盘点[********************]//////////'
    Public Function AddStockBillDubtList(ByVal p_strBillListNo As String, ByVal p_blnKey As Boolean) As Boolean
        On Error GoTo DBErr
        AddStockBillDubtList = False
        If main_ParamList.m_blnUseStockFlag Then
            sqlstr = "EXECUTE Pos_StockSaleBillUpdateItem " & Trim(p_strBillListNo)
            If RunCommSql(sqlstr, p_blnKey, False) Then Return True
        End If
        Exit Function
DBErr:
        Err.Clear()
        Exit Function
    End Function
End Module
