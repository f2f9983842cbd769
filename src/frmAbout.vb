''' <summary>
''' 关于:产品名称、程序版本号(main_ParamList.m_lngVIPAppVerListNo)与酒店名称.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Esc and F1 both close the form by reusing the button's handler.
        If e.KeyCode = Keys.Escape Or e.KeyCode = Keys.F1 Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0
        ' If any step here fails, On Error jumps to L0 and the labels after it keep their designer
        ' text.
        Call SetFormIcon(Me)

        Label3.Text = Trim(main_ParamList.m_lngVIPAppVerListNo.ToString)
        Label5.Text = Trim(main_ParamList.m_strCustomName)
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
