' Shows one room booking in an edit dialog. For a new booking the user picks a member and a room,
' and the form checks for overlapping bookings before running the check-in procedure. For an
' existing booking named by m_strListNo, it loads the stored order with the pick and submit
' buttons locked and may offer cancellation. Load fills defaults, then either enables entry or
' calls InitWebOrderInform. The check-in picker, check-out picker and day count keep each other in
' step through three ValueChanged handlers, guarded by m_blnIsFristRef, and every query goes
' through the sqlstr string and mds dataset that all methods here reuse.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Public Class frmBookEdit
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Read in Load, so the caller must set it before showing the form: True opens an empty booking
    ''' for entry, False loads the order named by m_strListNo and disables ButtonS1, ButtonS2 and
    ''' Button2.
    ''' </summary>
    Public m_blnNewBookFlag As Boolean
    ''' <summary>
    ''' Order key of an existing booking; it is placed into the SQL text without quotes in both the
    ''' load query and the cancel command.
    ''' </summary>
    Public m_strListNo As String
    Dim m_datServerTime As Date
    ''' <summary>
    ''' Re-entry guard: while True the three date and day-count handlers return at once; Load keeps
    ''' it True until every control is filled, and each handler sets it True while it writes the
    ''' other control.
    ''' </summary>
    Dim m_blnIsFristRef As Boolean

    Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub frmBookEdit_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo L0
        SetFormIcon(Me)
        ' Raised before any picker or the day count is written so the handlers ignore these
        ' programmatic changes; otherwise setting DateTimePicker4 would overwrite the check-out
        ' just set or a stored CancelTime.
        m_blnIsFristRef = True
        m_datServerTime = GetServerDate(True)
        DateTimePicker1.Value = m_datServerTime
        ' 1900-01-01 is the empty value for the send-time and birth-date pickers, which are only
        ' overwritten when the order or member row has a value.
        DateTimePicker2.Value = CDate("1900-01-01")
        DateTimePicker3.Value = DateTimePicker2.Value
        ' 23.9999 hours after midnight is 23:59:59.64 of the server's day, so the default check-in
        ' is the last moment of today.
        DateTimePicker4.Value = CDate((m_datServerTime.Date).AddHours(23.9999))
        ' 37 hours after midnight is 13:00 the next day, the same value the day-count formula
        ' gives for the default of one day (1*24+13).
        DateTimePicker5.Value = CDate((m_datServerTime.Date).AddHours(37))
        TextBoxS1.Text = Trim(main_ParamList.m_strUserName)
        TextBoxS2.Text = "预订"
        TextBoxS3.Text = ""
        TextBoxS4.Text = ""
        TextBoxS5.Text = ""
        TextBoxV1.Text = ""
        TextBoxV2.Text = ""
        TextBoxV3.Text = ""
        TextBoxV4.Text = ""
        TextBoxV5.Text = ""
        TextBoxV6.Text = ""
        TextBoxV7.Text = ""
        TextBoxV8.Text = ""
        TextBoxV9.Text = ""
        TextBoxV10.Text = ""
        TextBox1.Tag = ""
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        NumericUpDown1.Value = 1
        Button3.Enabled = False
        If m_blnNewBookFlag = True Then
            ButtonS1.Enabled = True
            ButtonS2.Enabled = True
            Button2.Enabled = True
        Else
            ButtonS1.Enabled = False
            ButtonS2.Enabled = False
            Button2.Enabled = False
            ' The stored order replaces the defaults above while the guard is still set, so the
            ' stored check-out is kept even if it disagrees with the day count.
            Call InitWebOrderInform()
            ' Cancellation is offered only when the stored state mapped to "成功" or "失败"; the other
            ' states leave Button3 disabled.
            If Trim(TextBoxS3.Text) = "成功" Or Trim(TextBoxS3.Text) = "失败" Then
                Button3.Enabled = True
            End If
        End If

        m_blnIsFristRef = False
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Reads only the first returned row; if no row comes back every control keeps its Load
    ''' default, and the chain lookup at the end gets an empty number and yields an empty name.
    ''' </summary>
    Private Sub InitWebOrderInform()
        On Error GoTo L0
        sqlstr = "Select * From Web_Order_Inform Where ListNo=" & Trim(m_strListNo)
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("TradeMan")) Then
                    TextBoxS1.Text = Trim(mds.Tables(0).Rows(0).Item("TradeMan"))
                Else
                    TextBoxS1.Text = ""
                End If
                TextBoxS2.Text = "预订"
                ' Any positive CheckInType shows "入住"; a null or non-positive value leaves "预订".
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("CheckInType")) Then
                    If mds.Tables(0).Rows(0).Item("CheckInType") > 0 Then
                        TextBoxS2.Text = "入住"
                    End If
                End If
                ' "登记" is the fallback for a null BillState or any code outside 1 to 4.
                TextBoxS3.Text = "登记"
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("BillState")) Then
                    Dim objStateCode As Object = mds.Tables(0).Rows(0).Item("BillState")
                    If objStateCode = 1 Then
                        TextBoxS3.Text = "成功"
                    ElseIf objStateCode = 2 Then
                        TextBoxS3.Text = "失败"
                    ElseIf objStateCode = 3 Then
                        TextBoxS3.Text = "取消"
                    ElseIf objStateCode = 4 Then
                        TextBoxS3.Text = "入住"
                    End If
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Order_No")) Then
                    TextBoxS4.Text = Trim(mds.Tables(0).Rows(0).Item("Order_No"))
                Else
                    TextBoxS4.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("StateTemp")) Then
                    TextBoxS5.Text = Trim(mds.Tables(0).Rows(0).Item("StateTemp"))
                Else
                    TextBoxS5.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("TradeTime")) Then
                    DateTimePicker1.Value = mds.Tables(0).Rows(0).Item("TradeTime")
                End If
                ' The send time is shown only when Send_Flag is positive and Send_Time is set;
                ' otherwise the picker keeps the 1900 placeholder.
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Send_Flag")) Then
                    If mds.Tables(0).Rows(0).Item("Send_Flag") > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("Send_Time")) Then
                            DateTimePicker2.Value = mds.Tables(0).Rows(0).Item("Send_Time")
                        End If
                    End If
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_SubBorth")) Then
                    DateTimePicker3.Value = mds.Tables(0).Rows(0).Item("VIP_SubBorth")
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("CheckIn_Time")) Then
                    DateTimePicker4.Value = mds.Tables(0).Rows(0).Item("CheckIn_Time")
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("CancelTime")) Then
                    DateTimePicker5.Value = mds.Tables(0).Rows(0).Item("CancelTime")
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Stay_Days")) Then
                    ' A stored value outside the control's Minimum to Maximum range throws, the
                    ' jump to L0 swallows it, and the fields below keep their defaults.
                    NumericUpDown1.Value = mds.Tables(0).Rows(0).Item("Stay_Days")
                Else
                    NumericUpDown1.Value = 1
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Chain_No")) Then
                    ' The chain number is kept in the Tag; the Text gets the "number|name" display
                    ' built at the end of this method.
                    TextBox1.Tag = Trim(mds.Tables(0).Rows(0).Item("Chain_No"))
                Else
                    TextBox1.Tag = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_Type")) Then
                    TextBox2.Text = Trim(mds.Tables(0).Rows(0).Item("Room_Type"))
                Else
                    TextBox2.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_No")) Then
                    TextBox3.Text = Trim(mds.Tables(0).Rows(0).Item("Room_No"))
                Else
                    TextBox3.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_Price")) Then
                    TextBox4.Text = Trim(mds.Tables(0).Rows(0).Item("Room_Price").ToString)
                Else
                    TextBox4.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_SubName")) Then
                    TextBoxV1.Text = Trim(mds.Tables(0).Rows(0).Item("VIP_SubName"))
                Else
                    TextBoxV1.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_SubNo")) Then
                    TextBoxV2.Text = Trim(mds.Tables(0).Rows(0).Item("VIP_SubNo"))
                Else
                    TextBoxV2.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_SubTelNo")) Then
                    TextBoxV3.Text = Trim(mds.Tables(0).Rows(0).Item("VIP_SubTelNo"))
                Else
                    TextBoxV3.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_SubIDType")) Then
                    TextBoxV4.Text = Trim(mds.Tables(0).Rows(0).Item("VIP_SubIDType"))
                Else
                    TextBoxV4.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_SubIDNo")) Then
                    TextBoxV5.Text = Trim(mds.Tables(0).Rows(0).Item("VIP_SubIDNo"))
                Else
                    TextBoxV5.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_SubSex")) Then
                    TextBoxV6.Text = Trim(mds.Tables(0).Rows(0).Item("VIP_SubSex"))
                Else
                    TextBoxV6.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_SubArea")) Then
                    TextBoxV7.Text = Trim(mds.Tables(0).Rows(0).Item("VIP_SubArea"))
                Else
                    TextBoxV7.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_SubAddres")) Then
                    TextBoxV8.Text = Trim(mds.Tables(0).Rows(0).Item("VIP_SubAddres"))
                Else
                    TextBoxV8.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) Then
                    TextBoxV9.Text = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
                Else
                    TextBoxV9.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_SubNation")) Then
                    TextBoxV10.Text = Trim(mds.Tables(0).Rows(0).Item("VIP_SubNation"))
                Else
                    TextBoxV10.Text = ""
                End If
            End If
            mds.Clear()
        End If
        ' Runs whether or not a row was found; when the name is empty the display stays blank even
        ' if the Tag holds a number.
        Dim strChainName As String = GetChainNameFromNo(Trim(TextBox1.Tag), False)
        If strChainName.Length > 0 Then strChainName = Trim(TextBox1.Tag) & "|" & strChainName
        TextBox1.Text = strChainName
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Moving check-in keeps the day count and recomputes check-out as the new check-in date's
    ''' midnight plus count*24+13 hours; for example a count of 2 and any check-in time on day D
    ''' gives D+2 at 13:00.
    ''' </summary>
    Private Sub DateTimePicker4_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DateTimePicker4.ValueChanged
        On Error GoTo L0
        If m_blnIsFristRef = True Then Exit Sub
        m_blnIsFristRef = True
        DateTimePicker5.Value = CDate((DateTimePicker4.Value.Date).AddHours(NumericUpDown1.Value * 24 + 13))
        m_blnIsFristRef = False
        Exit Sub
L0:
        ' Clearing the guard on the error path keeps all three handlers working after a failed
        ' assignment.
        m_blnIsFristRef = False
        Err.Clear()
    End Sub

    Private Sub DateTimePicker5_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DateTimePicker5.ValueChanged
        On Error GoTo L0
        ' Derives the day count from the new check-out: the start is check-in minus 23.5 hours,
        ' counted by day to check-out. With check-in at the default D 23:59:59 the start is D
        ' 00:29:59, so a check-out of D+3 13:00 gives 3.
        Dim datStartTime As DateTime
        If m_blnIsFristRef = True Then Exit Sub
        m_blnIsFristRef = True
        datStartTime = DateTimePicker4.Value.AddHours(-23.5)
        ' If the result is outside the control's range the assignment throws, and L0 leaves the
        ' count unchanged.
        NumericUpDown1.Value = DateDiff(DateInterval.Day, datStartTime, DateTimePicker5.Value)
        m_blnIsFristRef = False
        Exit Sub
L0:
        m_blnIsFristRef = False
        Err.Clear()
    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NumericUpDown1.ValueChanged
        On Error GoTo L0
        If m_blnIsFristRef = True Then Exit Sub
        ' The guard is set before writing DateTimePicker5 so its handler returns at once instead
        ' of recomputing the count just entered.
        m_blnIsFristRef = True
        ' Here check-out is check-in date + days*24 + 13 h. For example, 3 days gives 13:00
        ' three days later.
        DateTimePicker5.Value = CDate((DateTimePicker4.Value.Date).AddHours(NumericUpDown1.Value * 24 + 13))
        m_blnIsFristRef = False
        Exit Sub
L0:
        m_blnIsFristRef = False
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Submits a new booking: it requires a chosen chain, room and member, rejects an overlapping
    ''' booking, then runs Web_RoomCheckIn.
    ''' </summary>
    Private Sub Button2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button2.Click
        On Error GoTo L0
        Dim strChainNo, strStartTime, strEndTime, strRoomNo, strSubNo, strRemarks As String
        Dim blnExitsBill As Boolean
        strChainNo = Trim(CStr(TextBox1.Tag))
        strSubNo = Trim(TextBoxV2.Text)
        strRoomNo = Trim(TextBox3.Text)
        strRemarks = Trim(TextBoxV9.Text)
        ' Only the date parts are used, so the overlap check and the procedure see check-in and
        ' check-out at midnight and the 13:00 check-out hour is dropped.
        strStartTime = DateTimePicker4.Value.ToString("yyyy-MM-dd")
        strEndTime = DateTimePicker5.Value.ToString("yyyy-MM-dd")
        If strChainNo.Length < 1 Then
            MsgBox("请选择入住的分店信息！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        If strRoomNo.Length < 1 Then
            MsgBox("请选择入住的房间信息！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        If strSubNo.Length < 1 Then
            MsgBox("请选择会员信息！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        blnExitsBill = False

        ' Counts bookings of the same chain and room with BillState other than 3 (shown as "取消")
        ' that either span the new start date or check in between the new start and end dates,
        ' with single quotes doubled in text values. Example: an existing check-in on D+1 blocks a
        ' new booking from D to D+2 by the second clause, and one from D-2 with CancelTime D+1
        ' blocks it by the first.
        sqlstr = "Select Count(ListNo)As BillCount From Web_Order_Inform Where Chain_No='" & Replace(strChainNo, "'", "''") & "'"
        sqlstr = sqlstr & " And Room_No='" & Replace(strRoomNo, "'", "''") & "' And BillState<>3"
        sqlstr = sqlstr & " And ((CheckIn_Time<='" & strStartTime & "' And CancelTime>='" & strStartTime & "')"

        sqlstr = sqlstr & " Or (CheckIn_Time>='" & strStartTime & "' and CheckIn_Time<='" & strEndTime & "'))"

        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("BillCount")) Then
                    ' A null count or an empty result leaves blnExitsBill False, so the booking
                    ' goes ahead.
                    If mds.Tables(0).Rows(0).Item("BillCount") > 0 Then blnExitsBill = True
                End If
            End If
            mds.Clear()
        End If
        If blnExitsBill = True Then
            MsgBox("该房间在指定日期内有重复的预订单据，不能提交预订！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        sqlstr = "Execute Web_RoomCheckIn '" & Replace(strChainNo, "'", "''") & "','" & Replace(strSubNo, "'", "''") & "','" & Replace(strRoomNo, "'", "''") & "','"
        sqlstr = sqlstr & strStartTime & "','" & strEndTime & "','" & Replace(strRemarks, "'", "''") & "'"
        ' On success the state shows "登记" and Button2 is disabled so the same booking cannot be
        ' submitted twice from this form.
        If RunCommSql(sqlstr, False, False) = True Then
            TextBoxS3.Text = "登记"
            Button2.Enabled = False
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ButtonS1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonS1.Click
        Dim frmRef As VipApp.frmVIPOtherFind
        frmRef = New frmVIPOtherFind
        frmRef.ShowDialog()
        ' Member fields change only when the finder sets m_blnUpdateFlag; the dialog is disposed
        ' either way.
        If frmRef.m_blnUpdateFlag = True Then
            Call GetVIPSubInofrm(Trim(frmRef.m_strSelVIPSubNo))
        End If
        frmRef.Dispose()
        frmRef = Nothing
    End Sub
    ''' <summary>
    ''' Fills the member fields from the first VIP_Item row with the given member number; if no row
    ''' is found every field keeps its current value.
    ''' </summary>
    Private Sub GetVIPSubInofrm(ByVal p_strSubNo As String)
        On Error GoTo L0
        sqlstr = "Select VIP_No,Sub_No,Sub_Name,Sub_TelNo,Sub_IDType,Sub_IDNo,Sub_Sex,Sub_Area,Sub_Addres,Sub_Borth,Sub_Nation"
        sqlstr = sqlstr & " From VIP_Item Where Sub_No='" & Replace(Trim(p_strSubNo), "'", "''") & "'"
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then

                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_Name")) Then
                    TextBoxV1.Text = Trim(mds.Tables(0).Rows(0).Item("Sub_Name"))
                Else
                    TextBoxV1.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_No")) Then
                    TextBoxV2.Text = Trim(mds.Tables(0).Rows(0).Item("Sub_No"))
                Else
                    TextBoxV2.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_TelNo")) Then
                    TextBoxV3.Text = Trim(mds.Tables(0).Rows(0).Item("Sub_TelNo"))
                Else
                    TextBoxV3.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_IDType")) Then
                    TextBoxV4.Text = Trim(mds.Tables(0).Rows(0).Item("Sub_IDType"))
                Else
                    TextBoxV4.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_IDNo")) Then
                    TextBoxV5.Text = Trim(mds.Tables(0).Rows(0).Item("Sub_IDNo"))
                Else
                    TextBoxV5.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_Sex")) Then
                    TextBoxV6.Text = Trim(mds.Tables(0).Rows(0).Item("Sub_Sex"))
                Else
                    TextBoxV6.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_Area")) Then
                    TextBoxV7.Text = Trim(mds.Tables(0).Rows(0).Item("Sub_Area"))
                Else
                    TextBoxV7.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_Addres")) Then
                    TextBoxV8.Text = Trim(mds.Tables(0).Rows(0).Item("Sub_Addres"))
                Else
                    TextBoxV8.Text = ""
                End If

                ' A null birth date leaves the picker at its earlier value, which may belong to
                ' the previously chosen member.
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_Borth")) Then
                    DateTimePicker3.Value = mds.Tables(0).Rows(0).Item("Sub_Borth")
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_Nation")) Then
                    TextBoxV10.Text = Trim(mds.Tables(0).Rows(0).Item("Sub_Nation"))
                Else
                    TextBoxV10.Text = ""
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Returns the trimmed chain name for a chain number, or an empty string when the number is
    ''' empty, no row or a null name comes back, or an error occurs; p_blnKey goes straight to
    ''' GetDateSet.
    ''' </summary>
    Private Function GetChainNameFromNo(ByVal p_strChainNo As String, ByVal p_blnKey As Boolean) As String
        On Error GoTo L0
        Dim strtmp As String
        strtmp = ""
        ' Set first so the early exit on an empty number returns an empty string.
        GetChainNameFromNo = strtmp

        If p_strChainNo.Length < 1 Then Exit Function
        sqlstr = "Select Chain_Name From Chain_Infor Where Chain_No='" & Replace(Trim(p_strChainNo), "'", "''") & "'"
        ' Clearing mds here discards any result a caller still holds, so callers finish reading
        ' mds before calling this.
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, p_blnKey)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Chain_Name")) Then
                    strtmp = Trim(mds.Tables(0).Rows(0).Item("Chain_Name"))
                End If
            End If
            mds.Clear()
        End If
        GetChainNameFromNo = strtmp
        Exit Function
L0:
        Err.Clear()
        Return strtmp
    End Function

    Private Sub ButtonS2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonS2.Click
        On Error GoTo L0
        Dim strtmp As String
        Dim frmRef As VipApp.frmBookSelRoom
        frmRef = New frmBookSelRoom
        ' The room picker opens with the current member, chain and dates as its defaults.
        frmRef.m_strDefSubNo = Trim(TextBoxV2.Text)
        frmRef.m_strSelChainNo = Trim(CStr(TextBox1.Tag))
        frmRef.m_datDefStartDate = DateTimePicker4.Value
        frmRef.m_datDefEndDate = DateTimePicker5.Value
        frmRef.ShowDialog()
        If frmRef.m_blnUpdateFlag = True Then
            Me.TextBox1.Tag = Trim(frmRef.m_strSelChainNo)
            ' DateTimePicker4 is assigned first because its handler rewrites DateTimePicker5 from
            ' the day count; the next line then sets the picked check-out, and that handler
            ' recomputes the day count to match.
            DateTimePicker4.Value = frmRef.m_datSelInTime
            DateTimePicker5.Value = frmRef.m_datSelOutTime
            TextBox2.Text = Trim(frmRef.m_strSelRoomType)
            TextBox3.Text = Trim(frmRef.m_strSelRoomNo)
            TextBox4.Text = Trim(frmRef.m_fltSelRoomPrice.ToString)
            strtmp = GetChainNameFromNo(Trim(TextBox1.Tag), True)
            ' Builds the same "number|name" display as InitWebOrderInform, blank when the name
            ' lookup returns nothing.
            If strtmp.Length > 0 Then strtmp = Trim(TextBox1.Tag) & "|" & strtmp
            TextBox1.Text = strtmp
        End If
        frmRef.Dispose()
        frmRef = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button3.Click
        If (MsgBox("确实要取消该预订单吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示——取消预订") = MsgBoxResult.Yes) Then
            ' Cancels the loaded order through Web_WCommandDoWith with the order number and the
            ' fixed arguments 1 and 0; the button is disabled only when RunCommSql returns True,
            ' so a failed call can be retried.
            sqlstr = "EXECUTE Web_WCommandDoWith " & Trim(m_strListNo) & ",1,0"
            If RunCommSql(sqlstr, True, False) Then
                Button3.Enabled = False
            End If
        End If
    End Sub
End Class
