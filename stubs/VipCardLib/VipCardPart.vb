' Stand-in for the parameter part of the member-card reader library (VipCardLib): the device's own
' settings dialog. It shows the reader settings the program hands it - card type, COM port, baud
' rate and the door-lock interface's server, user, password, room-number header and lock type -
' and hands them back edited when 确定 is pressed; the program keeps and saves them.
Imports System.Windows.Forms

Namespace Global.VipCardLib

    Partial Public Class VipCard

        ''' <summary>
        ''' Shows the reader settings; True, with the arguments changed, when 确定 is pressed.
        ''' </summary>
        Public Shared Function ShowPart(ByRef p_intCardTypeID As Integer, ByRef p_lngComPortNo As Long, ByRef p_lngComBaudRate As Long,
                                        ByRef p_strServerName As String, ByRef p_strServerUserName As String, ByRef p_strServerUserPswd As String,
                                        ByRef p_strRoomNoHeader As String, ByRef p_strLockType As String) As Boolean
            Using frm As New frmVipCardPart
                frm.ComboType.SelectedIndex = If(p_intCardTypeID >= 0 And p_intCardTypeID <= 5, p_intCardTypeID, 0)
                frm.ComboPort.SelectedIndex = CInt(Math.Min(Math.Max(p_lngComPortNo, 1), 9)) - 1
                frm.Texts(0).Text = p_lngComBaudRate.ToString
                frm.Texts(1).Text = p_strServerName
                frm.Texts(2).Text = p_strServerUserName
                frm.Texts(3).Text = p_strServerUserPswd
                frm.Texts(4).Text = p_strRoomNoHeader
                frm.Texts(5).Text = p_strLockType
                If frm.ShowDialog() <> DialogResult.OK Then Return False
                p_intCardTypeID = frm.ComboType.SelectedIndex
                p_lngComPortNo = frm.ComboPort.SelectedIndex + 1
                p_lngComBaudRate = CLng(Val(frm.Texts(0).Text))
                p_strServerName = Trim(frm.Texts(1).Text)
                p_strServerUserName = Trim(frm.Texts(2).Text)
                p_strServerUserPswd = Trim(frm.Texts(3).Text)
                p_strRoomNoHeader = Trim(frm.Texts(4).Text)
                p_strLockType = Trim(frm.Texts(5).Text)
            End Using
            Return True
        End Function
    End Class

    ''' <summary>The dialog: card type, COM port and the lock interface's fields; 确定 F1, 取消 ESC.</summary>
    Public Class frmVipCardPart
        Inherits Form
        Public ReadOnly ComboType As New ComboBox
        Public ReadOnly ComboPort As New ComboBox
        Public ReadOnly Texts As TextBox() = {New TextBox, New TextBox, New TextBox, New TextBox, New TextBox, New TextBox}
        Public ReadOnly ButtonOK As New Button
        Public ReadOnly ButtonCancel As New Button

        Public Sub New()
            Dim captions As String() = {"卡片类型:", "串口号:", "波特率:", "服务器:", "用户名:", "密码:", "房号前缀:", "门锁类型:"}
            Dim fields As Control() = {ComboType, ComboPort, Texts(0), Texts(1), Texts(2), Texts(3), Texts(4), Texts(5)}
            Text = "会员读卡参数"
            ClientSize = New Drawing.Size(360, 270)
            StartPosition = FormStartPosition.CenterScreen
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            KeyPreview = True
            ComboType.DropDownStyle = ComboBoxStyle.DropDownList
            ComboType.Items.AddRange(New Object() {"标签卡", "磁条卡", "RFID卡", "RFM1卡(联盟)", "门锁卡", "明泰URF-R300-R"})
            ComboPort.DropDownStyle = ComboBoxStyle.DropDownList
            For i As Integer = 1 To 9
                ComboPort.Items.Add("COM" & i)
            Next
            Texts(3).PasswordChar = "*"c
            For i As Integer = 0 To captions.Length - 1
                Controls.Add(New Label With {.Text = captions(i), .AutoSize = True, .Location = New Drawing.Point(16, 19 + i * 30)})
                fields(i).SetBounds(90, 16 + i * 30, 160, 21)
                Controls.Add(fields(i))
            Next
            ButtonOK.SetBounds(270, 16, 75, 29)
            ButtonOK.Text = "确定 F1"
            ButtonCancel.SetBounds(270, 56, 75, 29)
            ButtonCancel.Text = "取消 ESC"
            AddHandler ButtonOK.Click, Sub() DialogResult = DialogResult.OK
            AddHandler ButtonCancel.Click, Sub() Close()
            AddHandler KeyDown, Sub(sender As Object, e As KeyEventArgs)
                                    If e.KeyCode = Keys.F1 Then DialogResult = DialogResult.OK
                                    If e.KeyCode = Keys.Escape Then Close()
                                End Sub
            Controls.AddRange(New Control() {ButtonOK, ButtonCancel})
        End Sub
    End Class

End Namespace
