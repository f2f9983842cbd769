''' <summary>
''' 更改密码: the logged-in user changes their own password. The old one is checked, as frmLoad
''' checks it, by CipherString against the stored cipher main_ParamList.m_strUserPswd.
''' </summary>
Public Class frmLoadPswd
    ''' <summary>
    ''' Set to True only after the password row has been updated. The caller can read it once the
    ''' dialog closes.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean '判断是否更新

    Private Sub frmLoadPswd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmLoadPswd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '加载主窗体图标
        SetFormIcon(Me)
        ' Shown as "number|name" from the logged-in session.
        TextBox4.Text = Trim(main_ParamList.m_strUserNo) & "|" & Trim(main_ParamList.m_strUserName)
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        m_blnUpdateFlag = False
    End Sub

    Private Function SaveItem() As Boolean
        On Error GoTo L0
        Dim strPSWD As String

        SaveItem = False
        '检查原密码
        If CipherString(TextBox1.Text) <> Trim(main_ParamList.m_strUserPswd) Then
            MsgBox("原密码错误,请确认输入信息是否正确！", MsgBoxStyle.Exclamation, "提示")
            TextBox1.Focus()
            Exit Function
        End If
        '两次输入的新密码必须相同
        If TextBox2.Text <> TextBox3.Text Then
            MsgBox("两次输入的新密码不一致,请重新输入！", MsgBoxStyle.Exclamation, "提示")
            TextBox3.Focus()
            Exit Function
        End If

        strPSWD = CipherString(TextBox2.Text)
        sqlstr = "Update User_QuanXian Set User_Password=? Where Use_No=?"
        ' The session cipher changes only when RunCommSql succeeds, so the next old-password check
        ' uses what was actually stored.
        If RunCommSql(sqlstr, New Object() {strPSWD, Trim(main_ParamList.m_strUserNo)}, True, False) Then
            main_ParamList.m_strUserPswd = strPSWD
            Call WriteUsedInform(False, "更改密码:工号:" & Trim(main_ParamList.m_strUserNo))
            MsgBox("更改密码成功！", MsgBoxStyle.Information, "提示")
            SaveItem = True
        End If
        Exit Function
L0:
        ' Errors are shown and SaveItem returns False, so the form stays open.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If SaveItem() Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter moves from old to new to confirm. Enter in the confirm box saves.
        If e.KeyValue = Keys.Enter Then
            TextBox2.Focus()
        End If
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyValue = Keys.Enter Then
            TextBox3.Focus()
        End If
    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        If e.KeyValue = Keys.Enter Then
            Call Button1_Click(sender, e)
        End If
    End Sub

End Class
