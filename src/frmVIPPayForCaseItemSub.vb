''' <summary>
''' A dialog for choosing a voucher type and a voucher count. Load reads the incoming list number
''' and count from the public fields and shows the type's value, days, chain number and time window.
''' Button3 lets the user pick another type. Button2 checks the input, writes it back to the public
''' fields and sets m_blnUpdateFlag to True. Closing through Button1 or Escape leaves the flag
''' False. Errors in these handlers are cleared and ignored.
''' </summary>
Public Class frmVIPPayForCaseItemSub
    Public m_blnUpdateFlag As Boolean
    Public m_intVoucherCount As Integer
    Public m_strVTListNo As String
    Private Sub frmVIPPayForCaseItemSub_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHand
        '如果列表号为空，则设为“0” 
        If Trim(m_strVTListNo) = "" Then
            m_strVTListNo = "0"
        End If


        '初始化数据
        Me.TextBoxS1.Text = ""
        Me.TextBoxS2.Text = ""
        Me.TextBoxS3.Text = Trim(Me.m_intVoucherCount.ToString)
        Me.TextBoxS4.Text = ""
        Me.TextBoxS5.Text = ""
        '初始化电子券信息
        Me.TextBoxS1.Tag = Trim(Me.m_strVTListNo)
        Me.InitVoucherTypeInform(Me.m_strVTListNo)
        Me.m_blnUpdateFlag = False

        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub
    '初始化电子券信息
    Private Sub InitVoucherTypeInform(ByVal p_strVTListNo As String)
        On Error GoTo ErrorHand
        Dim sSql As String
        '首先清空数据集
        If mds IsNot Nothing Then
            mds.Clear()
        End If

        ' A non-numeric list number, such as the "0" default after trimming, is numeric and goes
        ' on. Anything else returns here, leaving the text boxes as Load set them.
        If Not IsNumeric(p_strVTListNo) Then Exit Sub
        Me.TextBoxS1.Text = ""
        Me.TextBoxS2.Text = ""
        Me.TextBoxS4.Text = ""
        Me.TextBoxS5.Text = ""
        sSql = "Select * From TR_Vouchers_Type Where ListNo=" & p_strVTListNo
        mds = mdlDataBase.GetDateSet(sSql, True)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Value")) Then
                        Me.TextBoxS1.Text = Trim(mds.Tables(0).Rows(0).Item("Item_Value").ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Days")) Then
                        Me.TextBoxS2.Text = Trim(mds.Tables(0).Rows(0).Item("Item_Days").ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Chain_No")) Then
                        Me.TextBoxS4.Text = Trim(mds.Tables(0).Rows(0).Item("Chain_No"))
                    End If

                    Dim time As Date
                    Dim sTime As String
                    ' A null time falls back to midnight, which formats as "00:00". For example, a
                    ' null Time1 with a Time2 of 18:30 shows "00:00至18:30".
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Time1")) Then
                        time = CDate(mds.Tables(0).Rows(0).Item("Time1"))
                    Else
                        time = CDate("1900-01-01")
                    End If
                    sTime = time.ToString("HH:mm")
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Time2")) Then
                        time = CDate(mds.Tables(0).Rows(0).Item("Time2"))
                    Else
                        time = CDate("1900-01-01")
                    End If
                    sTime &= "至" & time.ToString("HH:mm")
                    Me.TextBoxS5.Text = sTime
                End If
            End If
            ' The shared dataset is emptied once the first row has been copied into the text
            ' boxes, so no rows carry over to the next lookup.
            mds.Clear()
        End If

        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo Err

        Dim strVTListNo As String
        Dim intCount As Integer

        strVTListNo = Trim(Me.TextBoxS1.Tag)
        intCount = mdlPublic.main_ParamList.StringToLong(Me.TextBoxS3.Text)

        ' A blank Tag is mapped to "0", the same rule Load uses, so "0" always means that no type
        ' is selected.
        If Trim(strVTListNo) = "" Then strVTListNo = "0"

        ' A count that parses to zero is rejected just like a missing type, and the dialog stays
        ' open.
        If strVTListNo = "0" Or intCount = 0 Then
            MsgBox("请选择电子券类型和输入电子券数量！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        ' The public fields change only after validation passes. A cancelled dialog therefore
        ' leaves the caller's values untouched.
        Me.m_intVoucherCount = intCount
        Me.m_strVTListNo = strVTListNo
        Me.m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
Err:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Escape acts as Cancel and F1 as Confirm, reusing the button handlers.
    ''' </summary>
    Private Sub frmVIPPayForCaseItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo Err

        Dim frm As frmVoucherTypeList
        Dim strVTListNo As String

        frm = New frmVoucherTypeList
        frm.ShowDialog()

        ' Without a confirmed selection in the list form, the current type and its displayed
        ' details stay as they are.
        If frm.m_blnUpdateFlag Then
            strVTListNo = frm.m_strVTListNo
            Me.TextBoxS1.Tag = strVTListNo
            Me.InitVoucherTypeInform(strVTListNo)
        End If

        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' after its fields have been read.
        frm.Dispose()
        frm = Nothing

        Exit Sub
Err:
        Err.Clear()
    End Sub
End Class
