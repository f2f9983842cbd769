''' <summary>
''' 设置系统版本号:保存VIP_Config中的系统版本号(VIPAppVerNo)与自动更新地址(AutoUpdateWebUrl).
''' 程序登录后比较该版本号与自身版本号(ScanAutoUpdateFile),较新时从该地址更新.
''' </summary>
Public Class frmSysVerNo

    ''' <summary>
    ''' F1 and Escape reuse the button handlers, so the keyboard takes the same path as the mouse:
    ''' F1 saves and closes only on success, and Escape closes without saving.
    ''' </summary>
    Private Sub frmSysVerNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmSysVerNo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)

        ' TextBox3 shows m_lngVIPAppVerListNo, which SaveVerNo never writes; only TextBox1 and
        ' TextBox2 are saved.
        TextBox3.Text = Trim(main_ParamList.m_lngVIPAppVerListNo.ToString)
        TextBox1.Text = Trim(main_ParamList.m_lngVIPAppNewVerListNo.ToString)
        TextBox2.Text = Trim(main_ParamList.m_strAutoUpdateWebUrl)
    End Sub

    ''' <summary>
    ''' Returns True only when the update reports success; a non-numeric version, a failed update or
    ''' a runtime error all leave it False, which keeps the form open in Button1_Click.
    ''' </summary>
    Private Function SaveVerNo() As Boolean
        On Error GoTo Err_Handle

        SaveVerNo = False
        ' IsNumeric also accepts decimals, and CLng then rounds them to even, so "2.5" is stored
        ' as 2; a number too large for Long raises an error that Err_Handle shows.
        If Not IsNumeric(Trim(TextBox1.Text)) Then
            MsgBox("系统版本号必须为数字！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If

        If RunCommSql("Update VIP_Config Set VIPAppVerNo=?,AutoUpdateWebUrl=? Where ListNo=1", New Object() {CLng(Trim(TextBox1.Text)), Trim(TextBox2.Text)}, True, False) Then
            ' The in-memory parameters change only after the database write succeeds, so they
            ' cannot run ahead of VIP_Config.
            main_ParamList.m_lngVIPAppNewVerListNo = CLng(Trim(TextBox1.Text))
            main_ParamList.m_strAutoUpdateWebUrl = Trim(TextBox2.Text)
            Call WriteUsedInform(False, "设置系统版本号:" & Trim(TextBox1.Text) & ",更新地址:" & Trim(TextBox2.Text))
            SaveVerNo = True
        End If
        Exit Function
Err_Handle:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If SaveVerNo() Then
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
