''' <summary>
''' Keeps stock bills in step with the item table for the selected chain. It looks up a bill's
''' internal list number by bill number and chain through the shared sqlstr and mds, then uses that
''' list number, as text, to run the per-bill update procedure or to check a purchase or return
''' bill. Checking changes stock and prices and marks the bill checked in one batch.
''' </summary>
Module mdlStock
    ''//////////盘点 调价 报损单增加操作记录[********************]//////////'
    Public Function GetBillListFromStockBillNo(ByVal p_blnKeyFlg As Boolean, ByVal p_strBillNo As String) As String
        On Error GoTo DBErr
        ' "0" is returned when the bill is not found for the selected chain, when List_No is null
        ' or when an error occurs.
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
        ' Returns True and does nothing else.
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
        ' With the stock flag off, nothing runs and False is returned.
        If main_ParamList.m_blnUseStockFlag Then
            sqlstr = "EXECUTE Pos_StockSaleBillUpdateItem " & Trim(p_strBillListNo)
            If RunCommSql(sqlstr, p_blnKey, False) Then Return True
        End If
        Exit Function
DBErr:
        Err.Clear()
        Exit Function
    End Function
    ''//////////审核采购/退货单据: 库存数量按单据增减(采购加,退货减),采购进价记为项目进价,单据置为已审[********************]//////////'
    Public Function CheckStockBillList(ByVal p_strBillListNo As String, ByVal p_blnKey As Boolean) As Boolean
        On Error GoTo DBErr
        CheckStockBillList = False
        ' Per item, CT rows subtract and CG rows add. The price is the highest CG price, which is
        ' null when only CT rows exist, so Coalesce keeps the old StockPrice. Example: CG 10 at
        ' 5.0 plus CT 3 adds 7 and sets the price to 5.0.
        sqlstr = "Update Item_List Set Item_Lave=Coalesce(Item_Lave,0)+s.Cnt,StockPrice=Coalesce(s.Prc,StockPrice) From (Select a.Item_No,Sum(Case When a.Bill_Type='CT' Then -a.Item_Count Else a.Item_Count End) As Cnt"
        sqlstr = sqlstr & ",Max(Case When a.Bill_Type='CG' Then a.Item_Price End) As Prc"
        sqlstr = sqlstr & " From Pos_Stock_List a,Pos_Stock_Bill b Where a.BListNo=b.List_No And b.List_No=? And (b.BillState=0 Or b.BillState Is Null)"
        sqlstr = sqlstr & " And (a.Bill_Type='CG' Or a.Bill_Type='CT') Group By a.Item_No) s"
        sqlstr = sqlstr & " Where Item_List.Item_No=s.Item_No And Item_List.Type_ListNo In (Select List_No From Item_Type Where Chain_No=?)"
        ' The second statement marks the bill checked. Because both statements accept only
        ' unchecked bills, running the check again changes nothing.
        sqlstr = sqlstr & ";Update Pos_Stock_Bill Set BillState=1,CheckTime=GetDate(),CheckMan=? Where List_No=? And (BillState=0 Or BillState Is Null)"
        ' The values follow the order of the ? marks: list number, chain, user, list number. Val
        ' turns non-numeric text into 0.
        Return RunCommSql(sqlstr, New Object() {CInt(Val(p_strBillListNo)), Trim(main_ParamList.m_strSelChainNo), Trim(main_ParamList.m_strUserName), CInt(Val(p_strBillListNo))}, p_blnKey, False)
DBErr:
        Err.Clear()
        Exit Function
    End Function
End Module
