''' <summary>系统 menu: settings, users and groups, rights, re-login, about, the update check and the login's settings dialog.</summary>
Public Class SysAdmTests

    ''' <summary>Answers the next frmLoad with a user of branch 001 and an empty password.</summary>
    Private Shared Sub AnswerLogin(ByVal user As String)
        ' The handler returns False while ComboBox3 is still empty, so it answers the login only
        ' after that list has been filled; it returns True once it has typed the user and clicked
        ' ButtonX1.
        Ui.OnShown(Of frmLoad)(Function(f)
                                   If f.ComboBox3.Items.Count = 0 Then Return False
                                   f.ComboBox1.Text = user
                                   ' The password typed is "admin" for the user admin and an empty
                                   ' string for every other user.
                                   f.TextBox1.Text = If(user = "admin", "admin", "")
                                   f.ButtonX1.PerformClick()
                                   Return True
                               End Function)
    End Sub

    <Fact>
    Public Sub AboutShowsProductVersionAndHotel()
        ' The frmAbout handler is registered before the menu click that opens the dialog. It
        ' captures Label1, Label3 and Label5 joined with "|", then clicks Button1.
        Ui.Run(Sub()
                   Session.Start()
                   Dim shown As String = ""
                   Ui.OnShown(Of frmAbout)(Sub(f)
                                               shown = f.Label1.Text & "|" & f.Label3.Text & "|" & f.Label5.Text
                                               f.Button1.PerformClick()
                                           End Sub)
                   Session.ClickMenu("关于AToolStripMenuItem")
                   ' The expected text takes the hotel part from main_ParamList.m_strCustomName,
                   ' so the assert follows whatever name the loaded parameters hold. The middle
                   ' part, 10085, is the version number that the update check below treats as
                   ' current.
                   Assert.Equal("会员管理系统连锁版|10085|" & main_ParamList.m_strCustomName, shown)
               End Sub)
    End Sub

    <Fact>
    Public Sub UpdateCheckHandsOnTheAddressOnlyForANewerVersion()
        Ui.Run(Sub()
                   Session.Start()
                   ' check writes a candidate new version number and update address into
                   ' main_ParamList, then runs ScanAutoUpdateFile on the main form and reads its
                   ' result as a Boolean. This lets each case vary one input at a time.
                   Dim check = Function(lngNewVer As Long, strUrl As String)
                                   main_ParamList.m_lngVIPAppNewVerListNo = lngNewVer
                                   main_ParamList.m_strAutoUpdateWebUrl = strUrl
                                   Return CBool(Session.CallMain("ScanAutoUpdateFile"))
                               End Function
                   Try
                       ' The version equals the current 10085, so the check answers False even
                       ' though the address points at an existing file.
                       Assert.False(check(10085, "/bin/true"))
                       ' With a newer version 10090, an empty address still gives False.
                       Assert.False(check(10090, ""))
                       ' A newer version with an address that does not exist on disk also gives
                       ' False.
                       Assert.False(check(10090, "/nonexistent/update"))
                       ' The result is True only when both hold: 10090 is above 10085 and
                       ' /bin/true exists.
                       Assert.True(check(10090, "/bin/true"))
                   Finally
                       ' The check overwrote two main_ParamList fields. GetVTRoomConfigDB(False)
                       ' is called in Finally, as in the other tests here that change settings, so
                       ' later tests start from the stored configuration.
                       main_ParamList.GetVTRoomConfigDB(False)
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub SystemInformSavesAndClearsTheSmsRecords()
        Ui.Run(Sub()
                   Session.Start()
                   Dim strSuffix As String = DataHost.Scalar("select coalesce(SMS_Suffix, '') from VIP_Config")
                   ' A full copy of Web_SMS_Item is kept in sa_sms_keep, because the dialog is
                   ' about to delete every SMS record.
                   DataHost.Execute("create table sa_sms_keep as select * from Web_SMS_Item")
                   Try
                       Ui.OnShown(Of frmSystemInform)(Sub(f)
                                                          f.TabControl1.SelectedTab = f.TabPage2
                                                          f.Button1.PerformClick()
                                                          f.TextSMS3.Text = "【测试SA】"
                                                          f.Button5.PerformClick()
                                                      End Sub)
                       Session.ClickMenu("系统信息ToolStripMenuItem")
                       Assert.Contains("确实要清空所有短信发送记录吗？", Ui.Messages)
                       Assert.Equal("0", DataHost.Scalar("select count(*) from Web_SMS_Item"))
                       Assert.Equal("【测试SA】", DataHost.Scalar("select SMS_Suffix from VIP_Config"))
                   Finally
                       ' The restore runs in a fixed order. The table is emptied and refilled from
                       ' the copy before the copy is dropped; only then is the saved suffix
                       ' written back.
                       DataHost.Execute("delete from Web_SMS_Item; insert into Web_SMS_Item select * from sa_sms_keep; drop table sa_sms_keep; update VIP_Config set SMS_Suffix = '" & strSuffix & "'")
                       main_ParamList.GetVTRoomConfigDB(False)
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub SystemInformSetsVersionReaderAndModules()
        Ui.Run(Sub()
                   Session.Start()
                   ' blnModul is set only by the frmSystemModulSet handler, so it proves that
                   ' Button7 really opened that dialog.
                   Dim blnModul As Boolean = False
                   Try
                       Ui.OnShown(Of frmSystemInform)(Sub(f)
                                                          ' Each nested handler is registered just before the
                                                          ' button that opens its dialog. frmSysVerNo answers
                                                          ' Button3, frmSystemModulSet answers Button7, and
                                                          ' frmVipCardPart answers Button6 on TabPage3.
                                                          Ui.OnShown(Of frmSysVerNo)(Sub(v)
                                                                                         v.TextBox1.Text = "10090"
                                                                                         v.TextBox2.Text = "http://127.0.0.1/update/"
                                                                                         v.Button1.PerformClick()
                                                                                     End Sub)
                                                          f.TabControl1.SelectedTab = f.TabPage2
                                                          f.Button3.PerformClick()
                                                          Ui.OnShown(Of frmSystemModulSet)(Sub(m)
                                                                                               blnModul = True
                                                                                               m.Close()
                                                                                           End Sub)
                                                          f.Button7.PerformClick()
                                                          Ui.OnShown(Of VipCardLib.frmVipCardPart)(Sub(c)
                                                                                                       c.ComboType.SelectedIndex = 4
                                                                                                       c.Texts(0).Text = "19200"
                                                                                                       c.Texts(4).Text = "SA"
                                                                                                       c.ButtonOK.PerformClick()
                                                                                                   End Sub)
                                                          f.TabControl1.SelectedTab = f.TabPage3
                                                          f.Button6.PerformClick()
                                                          ' Button5 is clicked last, after every sub-dialog
                                                          ' has been answered.
                                                          f.Button5.PerformClick()
                                                      End Sub)
                       Session.ClickMenu("系统信息ToolStripMenuItem")
                       Assert.Equal("10090 http://127.0.0.1/update/", DataHost.Scalar("select VIPAppVerNo || ' ' || AutoUpdateWebUrl from VIP_Config"))
                       Assert.True(blnModul)
                       Assert.Equal("4", DataHost.Scalar("select Card_Type from VIP_Config"))
                       Assert.Equal("19200 SA", DataHost.Scalar("select lngComBaudRate || ' ' || strRoomNoHeader from Room_LockIFConfig"))
                   Finally
                       ' The restore writes fixed values back instead of values read before the
                       ' test. The asserts only hold if the data starts from these same values.
                       DataHost.Execute("update VIP_Config set VIPAppVerNo = 10085, AutoUpdateWebUrl = null, Card_Type = 0; update Room_LockIFConfig set lngComBaudRate = 9600, strRoomNoHeader = null")
                       main_ParamList.GetVTRoomConfigDB(False)
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub UserManagementAddsEditsAndDeletesGroupsAndUsers()
        Ui.Run(Sub()
                   Session.Start()
                   Ui.Messages.Clear()
                   Ui.OnShown(Of frmUserLoad)(Sub(f)
                                                  Dim group = Function() f.TreeView1.Nodes(0).Nodes.Cast(Of TreeNode)().FirstOrDefault(Function(n) n.Text = "测试前台组")
                                                  ' a group of branch 001 that may also log into SA1; a second one of the same name is refused
                                                  For Each strName As String In {"测试前台组", "测试前台组"}
                                                      ' For each name, the frmLoadAddGroup handler is
                                                      ' registered before f.Button1 opens the dialog. The
                                                      ' first pass saves the group. In the second pass the
                                                      ' dialog stays visible after the refusal, and
                                                      ' Button2 closes it.
                                                      Ui.OnShown(Of frmLoadAddGroup)(Sub(g)
                                                                                         g.TextBox1.Text = strName
                                                                                         g.TextBox4.Text = "30"
                                                                                         g.CheckedListBox1.SetItemChecked(g.CheckedListBox1.Items.IndexOf("SA1|测试分店SA"), True)
                                                                                         g.Button1.PerformClick()
                                                                                         If g.Visible Then g.Button2.PerformClick()
                                                                                     End Sub)
                                                      f.Button1.PerformClick()
                                                  Next
                                                  ' a user of it; a second user with the same number is refused
                                                  For Each strUser As String In {"测试甲", "测试乙"}
                                                      Ui.OnShown(Of frmLoadAddUser)(Sub(u)
                                                                                        u.TextBox1.Text = "SA11"
                                                                                        u.TextBox2.Text = strUser
                                                                                        u.ComboBox1.SelectedIndex = u.ComboBox1.Items.IndexOf("测试前台组")
                                                                                        ' The password and its confirmation match, so only
                                                                                        ' the duplicate number can make the second save
                                                                                        ' fail.
                                                                                        u.TextBox3.Text = "sa11"
                                                                                        u.TextBox4.Text = "sa11"
                                                                                        u.Button1.PerformClick()
                                                                                        If u.Visible Then u.Button2.PerformClick()
                                                                                    End Sub)
                                                      f.Button4.PerformClick()
                                                  Next
                                                  ' Only the first user stays under the group. Each
                                                  ' user node carries the user number in its Tag,
                                                  ' which gives "测试甲/SA11".
                                                  Assert.Equal({"测试甲/SA11"}, group().Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text & "/" & CStr(n.Tag)))
                                                  ' rename the user
                                                  f.TreeView1.SelectedNode = group().Nodes(0)
                                                  ' Button5 opens the edit dialog for the selected
                                                  ' user. Only the name is changed, so the password,
                                                  ' group and number stay as saved.
                                                  Ui.OnShown(Of frmLoadAddUser)(Sub(u)
                                                                                    u.TextBox2.Text = "测试丙"
                                                                                    u.Button1.PerformClick()
                                                                                End Sub)
                                                  f.Button5.PerformClick()
                                                  Assert.Equal("测试丙", group().Nodes(0).Text)
                                                  ' The stored password equals CipherString("sa11"),
                                                  ' not the plain text. The join also checks the
                                                  ' group's ReportDays, its SA1 chain row, and that
                                                  ' the group belongs to branch 001.
                                                  Assert.Equal("测试丙 " & CipherString("sa11") & " 30 SA1", DataHost.Scalar(
                                                      "select u.Use_Name || ' ' || u.User_Password || ' ' || g.ReportDays || ' ' || c.Chain_No from User_QuanXian u " &
                                                      "join User_Group g on g.Group_No = u.Group_No join User_Group_Chain c on c.Group_No = g.Group_No where u.Use_No = 'SA11' and g.Chain_No = '001'"))
                                                  ' delete the user, then the group
                                                  f.TreeView1.SelectedNode = group().Nodes(0)
                                                  ' The user is deleted before its group. The group is
                                                  ' then selected again by lookup, because the tree
                                                  ' nodes are rebuilt.
                                                  f.Button6.PerformClick()
                                                  f.TreeView1.SelectedNode = group()
                                                  f.Button3.PerformClick()
                                                  Assert.Null(group())
                                                  f.Button7.PerformClick()
                                              End Sub)
                   ' The menu click opens frmUserLoad, and the whole handler above runs inside it.
                   ' The database asserts below therefore see the final state.
                   Session.ClickMenu("用户管理ToolStripMenuItem")
                   Assert.Contains("已经存在用户组 测试前台组 ！", Ui.Messages)
                   Assert.Contains("已经存在工号为 SA11 的用户！", Ui.Messages)
                   ' The two counts are joined into one string, so "0 0" proves that neither the
                   ' user nor the group is left.
                   Assert.Equal("0 0", DataHost.Scalar("select (select count(*) from User_QuanXian where Use_No = 'SA11') || ' ' || (select count(*) from User_Group where Group_Name = '测试前台组')"))
               End Sub)
    End Sub

    <Fact>
    Public Sub RightsSavedForTheOwnGroupShowItsMenus()
        Ui.Run(Sub()
                   ' The session logs in as SA01 with an empty password. The 会员 menu starts hidden
                   ' for SA01's group.
                   Session.Start("SA01", "")
                   Assert.False(Session.Main.会员ToolStripMenuItem.Available)
                   ' Like AnswerLogin, the handler waits until ComboBox1 is filled. It then picks
                   ' 测试权限组, ticks the men_bar2 node under the first root, saves with Button2 and
                   ' clicks Button3.
                   Ui.OnShown(Of frmLoadLimit)(Function(f)
                                                   If f.ComboBox1.Items.Count = 0 Then Return False
                                                   f.ComboBox1.SelectedIndex = f.ComboBox1.Items.IndexOf("测试权限组")
                                                   f.TreeView1.Nodes(0).Nodes("men_bar2").Checked = True
                                                   f.Button2.PerformClick()
                                                   f.Button3.PerformClick()
                                                   Return True
                                               End Function)
                   Session.ClickMenu("权限管理ToolStripMenuItem")
                   ' The saved right is read back as Use_Flag 1 on the men_bar2 row of group 71.
                   Assert.Equal("1", DataHost.Scalar("select Use_Flag from Sys_Group_Quanxian where Group_No = 71 and Modul_Name = 'men_bar2'"))
                   ' The menu becomes available in the running session without a new login,
                   ' because the rights were saved for the logged-in user's own group.
                   Assert.True(Session.Main.会员ToolStripMenuItem.Available)
               End Sub)
    End Sub

    <Fact>
    Public Sub ReloginSwitchesUserAndMenus()
        Ui.Run(Sub()
                   Session.Start()
                   ' The answer is registered before the menu click, so the frmLoad opened by 重新登录
                   ' logs in 测试会员员. That user's number is SA02.
                   AnswerLogin("测试会员员")
                   Session.ClickMenu("重新登录ToolStripMenuItem")
                   Assert.Equal("SA02", main_ParamList.m_strUserNo)
                   ' After the switch, the menus follow the new user's rights: 用户管理 is hidden,
                   ' while ToolStripButton2 stays enabled.
                   Assert.False(Session.Main.用户管理ToolStripMenuItem.Available)
                   Assert.True(Session.Main.ToolStripButton2.Enabled)
                   AnswerLogin("admin")
                   ' ToolStripButton1 opens the login again. Answered as admin, it brings 用户管理
                   ' back.
                   Session.ClickMenu("ToolStripButton1")
                   Assert.Equal("admin", main_ParamList.m_strUserNo)
                   Assert.True(Session.Main.用户管理ToolStripMenuItem.Available)
               End Sub)
    End Sub

    <Fact>
    Public Sub LoginSettingsDialogSavesTheConnectionSettings()
        Ui.Run(Sub()
                   ' Only the data and the parameters are loaded, with no Session.Start, so
                   ' frmLoad is shown here directly as at program start.
                   DataHost.EnsureStarted()
                   main_ParamList.LoadParamInfor()
                   Dim strFile As String = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile
                   Dim strKept As String = IO.File.ReadAllText(strFile)
                   Try
                       ' Once ComboBox3 is filled, the frmAppConfig handler is registered and
                       ' ButtonX3 opens it. That handler changes only the row whose first cell is
                       ' LocalServerIP, then saves.
                       Ui.OnShown(Of frmLoad)(Function(f)
                                                  If f.ComboBox3.Items.Count = 0 Then Return False
                                                  Ui.OnShown(Of AppConfigLib.frmAppConfig)(Sub(c)
                                                                                              For Each r As DataGridViewRow In c.Grid.Rows
                                                                                                  If CStr(r.Cells(0).Value) = "LocalServerIP" Then r.Cells(1).Value = "10.0.0.71"
                                                                                              Next
                                                                                              c.ButtonSave.PerformClick()
                                                                                          End Sub)
                                                  f.ButtonX3.PerformClick()
                                                  Return True
                                              End Function)
                       ' The dialog is shown modally here. The handler above runs during
                       ' ShowDialog, and the flags are read after it returns.
                       Dim frm As New frmLoad
                       frm.ShowDialog()
                       Assert.False(frm.m_blnUpdateFlag)
                       frm.Dispose()
                       Assert.False(main_blnSaveConfig)
                       ' The new value must reach the file on disk as an add element of the same
                       ' key, not only the in-memory settings.
                       Assert.Contains("<add key=""LocalServerIP"" value=""10.0.0.71"" />", IO.File.ReadAllText(strFile))
                   Finally
                       IO.File.WriteAllText(strFile, strKept)
                       main_blnSaveConfig = True
                   End Try
               End Sub)
    End Sub
End Class

''' <summary>微信商城 menu: the mall's items and what it sold.</summary>
Public Class WeChatMallTests

    <Fact>
    Public Sub MallItemsAreAddedEditedAndDeleted()
        Ui.Run(Sub()
                   Session.Start()
                   Ui.Messages.Clear()
                   ' The menu opens frmCGSItemList as a non-modal form, and OpenForm fetches that
                   ' instance so the test can drive its buttons.
                   Session.ClickMenu("微信项目管理ToolStripMenuItem")
                   Dim f As frmCGSItemList = Session.OpenForm(Of frmCGSItemList)()
                   ' numbered by the program (the shipped setting), the number not editable
                   For Each strName As String In {"测试房券", "测试餐券"}
                       ' The edit dialog shows TextBox1, the number, disabled because numbering is
                       ' automatic. TextBox2, TextBox3 and TextBox4 take the name, the unit and
                       ' the price.
                       Ui.OnShown(Of frmCGSItemListEdit)(Sub(e)
                                                             Assert.False(e.TextBox1.Enabled)
                                                             e.TextBox2.Text = strName
                                                             e.TextBox3.Text = "张"
                                                             e.TextBox4.Text = "88"
                                                             e.Button1.PerformClick()
                                                         End Sub)
                       f.Button1.PerformClick()
                   Next
                   ' Items(1) is the second item added, 测试餐券. Its price is changed to 66.5 and
                   ' CheckBox1 is cleared, which the list then shows as "X".
                   f.ListView1.Items(1).Selected = True
                   Ui.OnShown(Of frmCGSItemListEdit)(Sub(e)
                                                         e.TextBox4.Text = "66.5"
                                                         e.CheckBox1.Checked = False
                                                         e.Button1.PerformClick()
                                                     End Sub)
                   f.Button2.PerformClick()
                   ' Items(0), the first item 测试房券, is deleted, which leaves only number 0002.
                   f.ListView1.Items(0).Selected = True
                   f.Button3.PerformClick()
                   ' The remaining row shows the number padded to four digits, the price with two
                   ' decimals (66.5 becomes "66.50"), "X" for the cleared box, and an empty last
                   ' column.
                   Assert.Equal({"0002|测试餐券|张|66.50|X|"}, Session.Rows(f.ListView1).Select(Function(r) String.Join("|", r)))
                   ' typed numbers are checked against the others
                   main_ParamList.m_blnItemAddAutoItemNo = False
                   Try
                       Ui.OnShown(Of frmCGSItemListEdit)(Sub(e)
                                                             e.TextBox1.Text = "0002"
                                                             e.TextBox2.Text = "测试重号"
                                                             e.Button1.PerformClick()
                                                             e.Button2.PerformClick()
                                                         End Sub)
                       f.Button1.PerformClick()
                   Finally
                       ' The automatic numbering is restored in Finally, so a failed assert inside
                       ' the Try cannot leave manual numbering on for later tests.
                       main_ParamList.m_blnItemAddAutoItemNo = True
                   End Try
                   Assert.Contains("已经存在编号为 0002 的项目！", Ui.Messages)
                   ' The refused save adds no row, so the table still holds one item.
                   Assert.Equal("1", DataHost.Scalar("select count(*) from WX_Item_List"))
               End Sub)
    End Sub

    <Fact>
    Public Sub MallSalesAreTotalledPerItemOverTheDates()
        Ui.Run(Sub()
                   Session.Start()
                   Session.ClickMenu("微信商城管理ToolStripMenuItem")
                   Dim f As frmWXReportItemTJ = Session.OpenForm(Of frmWXReportItemTJ)()
                   ' Both pickers cover the single day 2020-05-01, up to 23:59.
                   f.DateTimePicker1.Value = #5/1/2020#
                   f.DateTimePicker2.Value = #5/1/2020 11:59:00 PM#
                   f.Button1.PerformClick()
                   ' Each item gets one row with quantity and amount. The 合计 row sums them without
                   ' decimals: 3+2=5 and 60+31=91.
                   Assert.Equal({"W01|测试早餐券|张|3.00|60.00", "W02|测试洗衣券|张|2.00|31.00", "合计:| | |5|91"},
                                Session.Rows(f.ListView1).Select(Function(r) String.Join("|", r)))
               End Sub)
    End Sub
End Class
