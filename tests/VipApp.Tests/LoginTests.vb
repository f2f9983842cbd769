''' <summary>The login dialog, the licence check and the rights that follow the login.</summary>
Public Class LoginTests

    <Fact>
    Public Sub AdministratorLogsInAndGetsTheGroupsRights()
        Ui.Run(Sub()
                   ' A successful admin login fills main_ParamList with chain number 001 and the
                   ' user number admin, and the rights lookup then answers true for both menu keys
                   ' men_bar2 and men_bar80.
                   Assert.True(Session.Login("admin", "admin"))
                   Assert.Equal("001", main_ParamList.m_strSelChainNo)
                   Assert.Equal("admin", main_ParamList.m_strUserNo)
                   Assert.True(GetUserLimits("men_bar2"))
                   Assert.True(GetUserLimits("men_bar80"))
               End Sub)
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefused()
        Ui.Run(Sub()
                   Ui.Messages.Clear()
                   ' The same user with a wrong password is refused, and the password-error text
                   ' must be among the messages collected since the Clear call.
                   Assert.False(Session.Login("admin", "nimda"))
                   Assert.Contains("密码错误,请确认输入信息是否正确！", Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub SixthWrongPasswordLocksTheUserAndIsLogged()
        Ui.Run(Sub()
                   Ui.Messages.Clear()
                   ' Six passwords in a row are tried for one user. The sixth failure locks the
                   ' account, seen in the database under Use_No T91 as a LockTime later than now
                   ' (read back as t) and as exactly one Used_Record entry whose remarks end with
                   ' T91.
                   Assert.False(Session.Login("测试锁定", "1", "2", "3", "4", "5", "6"))
                   Assert.Contains(Ui.Messages, Function(m) m.EndsWith("该账户已锁定！"))
                   Assert.Equal("t", DataHost.Scalar("select LockTime > localtimestamp from User_QuanXian where Use_No = 'T91'"))
                   Assert.Equal("1", DataHost.Scalar("select count(*) from Used_Record where Remarks like '%账户锁定%T91'"))
                   Ui.Messages.Clear()
                   ' Once locked, a later login as T91 is refused with the lock message, whatever
                   ' the password.
                   Assert.False(Session.Login("T91", "zzzz"))
                   Assert.Contains("您的账户已锁定,24小时后方能继续使用,或至电至会员中心解锁！", Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub FailedDefaultUserLoginStillAsksTheNextUsersPassword()
        Ui.Run(Sub()
                   Session.Login("admin", "admin")
                   Ui.Messages.Clear()
                   Ui.OnShown(Of frmLoad)(Function(f)
                                              ' The handler returns False while TextBox1 is still
                                              ' disabled, so it acts only once the password box
                                              ' can be used. It then tries a wrong admin password
                                              ' and clicks ButtonX2 if the dialog is still
                                              ' visible.
                                              If Not f.TextBox1.Enabled Then Return False
                                              f.ComboBox1.Text = "admin"
                                              f.TextBox1.Text = "nimda"
                                              f.ButtonX1.PerformClick()
                                              If f.Visible Then f.ButtonX2.PerformClick()
                                              Return True
                                          End Function)
                   ' m_strDefLogUserNo names a user that does not exist. The default login
                   ' therefore fails, but the dialog must still take the typed user's password,
                   ' and the wrong one leaves m_blnUpdateFlag False.
                   Dim frm As New frmLoad With {.m_strDefLogUserNo = "无此用户"}
                   frm.ShowDialog()
                   Assert.False(frm.m_blnUpdateFlag)
                   Assert.Contains("密码错误,请确认输入信息是否正确！", Ui.Messages)
                   frm.Dispose()
               End Sub)
    End Sub

    <Fact>
    Public Sub GroupWithoutRightsGetsNone()
        Ui.Run(Sub()
                   ' This group has no rights, so after a login with an empty password both menu
                   ' keys that admin holds come back false.
                   Assert.True(Session.Login("测试无权", ""))
                   Assert.False(GetUserLimits("men_bar2"))
                   Assert.False(GetUserLimits("men_bar80"))
               End Sub)
    End Sub

    <Fact>
    Public Sub LicenceCheckRefusesOnTheShippedData()
        Ui.Run(Sub()
                   Assert.True(Session.Login("admin", "admin"))
                   ' The licence check returns false even after a valid login, because of the data
                   ' the tests run on.
                   Assert.False(GetKeyFromServer())
               End Sub)
    End Sub
End Class
