' Generates daily bill numbers, looks up a bill's list number and writes or reverses a bill's
' settlement in Bill_Main. Every query is limited to the chain number held in
' main_ParamList.m_strSelChainNo. All the functions build SQL in the shared sqlstr, and the two
' readers fill the shared mds dataset and clear it after reading. Any runtime error is caught,
' cleared and turned into a sentinel return value instead of being raised.
Imports System.Data.SqlClient
Imports System.Math
Module mdlBill

    '取得新的单号
    Public Function CreateNewBillNo(ByVal p_datSerDay As Date) As String
        ' On any error the function returns "No", so callers must test for that value before using
        ' the result as a bill number.
        On Error GoTo L0
        CreateNewBillNo = "No"

        Dim l_datDayNow As Date
        ' A year of 1900 marks "no date given", so the server date is fetched instead of the
        ' client clock.
        If p_datSerDay.Year = 1900 Then
            l_datDayNow = mdlPublic.GetServerDate(True)
        Else
            l_datDayNow = p_datSerDay
        End If

        Dim l_strBillNo As String
        ' The prefix is "CB" plus the two-digit year, two-digit month and two-digit day, eight
        ' characters in all, so numbering restarts each day.
        l_strBillNo = "CB" & Right(l_datDayNow.Year.ToString(), 2) & Trim(l_datDayNow.Month.ToString("D2")) & Trim(l_datDayNow.Day.ToString("D2"))

        ' The prefix match and chain filter make the sequence per day and per chain; the
        ' five-character suffixes are zero-padded, so their maximum as text equals their numeric
        ' maximum.
        sqlstr = "SELECT Max(Right(Bill_No,5))As MaxListNo FROM Bill_Main Where Bill_No Like '" & Trim(l_strBillNo) & "%'"
        sqlstr = sqlstr & " And Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        mds = GetDateSet(sqlstr, True)
        Dim p_intBillNo As Integer
        p_intBillNo = 0
        ' With no matching bills, MAX returns NULL and the count stays 0, so the first bill of the
        ' day ends in 00001.
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("MaxListNo")) Then
                        p_intBillNo = CInt(mds.Tables(0).Rows(0).Item("MaxListNo"))
                    End If
                End If
            End If
            mds.Clear()
        End If

        ' For example, a highest suffix of 00042 becomes 43 and is written as 00043.
        p_intBillNo = p_intBillNo + 1

        CreateNewBillNo = l_strBillNo & Trim(p_intBillNo.ToString("D5"))
Exit Function
L0:
    Err.Clear()
    CreateNewBillNo = "No"
End Function

    '根据单号取得流水
    Public Function GetBillListFromBillNo(ByVal p_blnKeyFlg As Boolean, ByVal p_strBillNo As String) As String
        On Error GoTo L0
        ' "0" is returned when no bill matches, when List_No is NULL or when an error occurs.
        GetBillListFromBillNo = "0"

        sqlstr = "SELECT List_No FROM Bill_Main Where Bill_No = '" & Replace(Trim(p_strBillNo), "'", "''")
        sqlstr = sqlstr & "' And Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        mds = GetDateSet(sqlstr, p_blnKeyFlg)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("List_No")) Then
                        GetBillListFromBillNo = Trim(mds.Tables(0).Rows(0).Item("List_No").ToString)
                    End If
                End If
            End If
            mds.Clear()
        End If
Exit Function
L0:
    Err.Clear()
    GetBillListFromBillNo = "0"
End Function


    ''' <summary>
    ''' Settles a bill: it writes every payment channel, the discount and the totals, stamps
    ''' Reck_Time with the server's GetDate() and the current user as settler, and marks the bill
    ''' 已结.
    ''' </summary>
    Public Function SaveBillReckItem(ByVal p_strListNo As String, ByVal p_blnKeyFlg As Boolean, ByVal p_fltRateVal As Double, ByVal p_fltAllBillVal As Double, ByVal p_fltFactPay As Double, Optional ByVal p_fltCash As Double = 0.0#, Optional ByVal p_fltCheck As Double = 0.0#, Optional ByVal p_fltCredit As Double = 0.0#, Optional ByVal p_fltVIP As Double = 0.0#, Optional ByVal p_fltVoucher As Double = 0.0#, Optional ByVal p_fltExchange As Double = 0.0#, Optional ByVal p_fltSigning As Double = 0.0#, Optional ByVal p_fltTransfer As Double = 0.0#, Optional ByVal p_fltWX As Double = 0.0#, Optional ByVal p_fltZFB As Double = 0.0#, Optional ByVal p_fltSM As Double = 0.0#, Optional ByVal p_strTemp As String = "", Optional ByVal p_strVipSubNo As String = "") As Boolean
        On Error GoTo L0
        SaveBillReckItem = False

        sqlstr = "Update Bill_Main Set Reck_Time=GetDate(),Pay_Cash=" & Trim(p_fltCash.ToString())
        sqlstr = sqlstr & ",Pay_Credit=" & Trim(p_fltCredit.ToString())
        sqlstr = sqlstr & ",Pay_Check=" & Trim(p_fltCheck.ToString())
        sqlstr = sqlstr & ",Pay_VIP=" & Trim(p_fltVIP.ToString())
        sqlstr = sqlstr & ",Pay_Voucher=" & Trim(p_fltVoucher.ToString())
        sqlstr = sqlstr & ",Pay_Exchange=" & Trim(p_fltExchange.ToString())
        sqlstr = sqlstr & ",Pay_Signing=" & Trim(p_fltSigning.ToString())
        sqlstr = sqlstr & ",Pay_Transfer=" & Trim(p_fltTransfer.ToString())
        sqlstr = sqlstr & ",Pay_WX=" & Trim(p_fltWX.ToString())
        sqlstr = sqlstr & ",Pay_ZFB=" & Trim(p_fltZFB.ToString())
        sqlstr = sqlstr & ",Pay_SM=" & Trim(p_fltSM.ToString())
        sqlstr = sqlstr & ",Item_RateVal=" & Trim(p_fltRateVal.ToString())
        sqlstr = sqlstr & ",AllBillValue=" & Trim(p_fltAllBillVal.ToString())
        sqlstr = sqlstr & ",Item_FactPay=" & Trim(p_fltFactPay.ToString())
        sqlstr = sqlstr & ",Reck_Man='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'"
        ' PrintTemp is always overwritten, so the default empty p_strTemp blanks any stored
        ' template.
        sqlstr = sqlstr & ",Bill_State='已结',PrintTemp='" & Replace(Trim(p_strTemp), "'", "''") & "'"

        ' VIP_SubNo changes only when a non-blank value is passed; otherwise the stored value
        ' stays.
        If Trim(p_strVipSubNo).Length > 0 Then
            sqlstr = sqlstr & ",VIP_SubNo='" & Replace(Trim(p_strVipSubNo), "'", "''") & "'"
        End If

        sqlstr = sqlstr & " Where List_No ='" & Replace(Trim(p_strListNo), "'", "''") & "'"
        sqlstr = sqlstr & " And Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        ' AddStockBillDubtList runs only after the update succeeds, and the function returns True
        ' only in that case.
        If RunCommSql(sqlstr, False, False) Then
            AddStockBillDubtList(p_strListNo, False)
            SaveBillReckItem = True
        End If
Exit Function
L0:
    Err.Clear()
    SaveBillReckItem = False
End Function

    ''' <summary>
    ''' Reverses a settlement made by SaveBillReckItem for the same list number and chain, returning
    ''' True only if the update succeeds.
    ''' </summary>
    Public Function SaveBillReckBack(ByVal p_strListNo As String, ByVal p_blnKeyFlg As Boolean) As Boolean
        On Error GoTo L0
        SaveBillReckBack = False

        ' The payment, discount and totals columns listed here are zeroed. Settler, print template
        ' and member sub-number are blanked, and the bill is open (未结) again.
        sqlstr = "Update Bill_Main Set Pay_Cash=0,Pay_Credit=0,Pay_Check=0,Pay_VIP=0,Pay_Voucher=0,Pay_Exchange=0,Pay_Signing=0,Pay_Transfer=0,Item_RateVal=0"
        sqlstr = sqlstr & ",AllBillValue=0,Item_FactPay=0,Reck_Man='',Bill_State='未结',PrintTemp='',VIP_SubNo=''"

        sqlstr = sqlstr & " Where List_No ='" & Replace(Trim(p_strListNo), "'", "''") & "'"
        sqlstr = sqlstr & " And Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        ' As with settling, AddStockBillDubtList is called only when the update command succeeds.
        If RunCommSql(sqlstr, False, False) Then
            AddStockBillDubtList(p_strListNo, False)
            SaveBillReckBack = True
        End If
Exit Function
L0:
    Err.Clear()
    SaveBillReckBack = False
End Function

End Module
