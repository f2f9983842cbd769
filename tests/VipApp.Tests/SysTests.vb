''' <summary>
''' 系统 > 更改密码 and 操作日志, 信息维护 > 分店信息设置 and 销售区域设置.
''' Data: tests/data/sys.sql (users S81-S84, log rows of 2032-07-01/02, branches SY1/SY3/SY5,
''' areas SYA1/SYA3, the choices of the dialogs, cards of SY2 and SY5).
''' </summary>
Public Class SysTests

    ''' <summary>
    ''' Every item is compared by its trimmed first column. Matching items are selected and all
    ''' others deselected, so the edit and delete buttons act on that row alone.
    ''' </summary>
    Private Shared Sub SelectRow(ByVal lv As ListView, ByVal first As String)
        For Each it As ListViewItem In lv.Items
            it.Selected = (it.Text.Trim() = first)
        Next
    End Sub

    Private Shared Function Row(ByVal lv As ListView, ByVal first As String) As String()
        Return Session.Rows(lv).FirstOrDefault(Function(r) r(0).Trim() = first)
    End Function

    <Fact>
    Public Sub ChangePasswordRefusesAWrongOldOneAndAMismatchThenTheNewOneLogsIn()
        Ui.Run(Sub()
                   ' S81 logs in with an empty password, which is the old password the dialog
                   ' expects below.
                   Session.Start("S81", "")
                   Ui.Messages.Clear()
                   Ui.OnShown(Of frmLoadPswd)(Sub(f)
                                                  f.TextBox1.Text = "x"
                                                  f.TextBox2.Text = "sy123"
                                                  f.TextBox3.Text = "sy123"
                                                  f.Button1.PerformClick()
                                                  f.TextBox1.Text = ""
                                                  f.TextBox3.Text = "sy124"
                                                  f.Button1.PerformClick()
                                                  f.TextBox3.Text = "sy123"
                                                  f.Button1.PerformClick()
                                              End Sub)
                   Session.Main.更改密码ToolStripMenuItem.PerformClick()
                   Assert.Equal({"原密码错误,请确认输入信息是否正确！", "两次输入的新密码不一致,请重新输入！", "更改密码成功！"}, Ui.Messages)
                   ' The new password is stored enciphered with CipherString, and the session's
                   ' m_strUserPswd is updated to the same value.
                   Assert.Equal(CipherString("sy123"), DataHost.Scalar("select User_Password from User_QuanXian where Use_No = 'S81'"))
                   Assert.Equal(CipherString("sy123"), main_ParamList.m_strUserPswd)
                   ' The change leaves exactly one Used_Record row whose remark names the user,
                   ' the action and the number.
                   Assert.Equal("1", DataHost.Scalar("select count(*) from Used_Record where Remarks = 'S81:更改密码:工号:S81'"))
                   ' frmLoad takes the new password and no longer the old one.
                   Assert.True(Session.Login("S81", "sy123"))
                   Assert.False(Session.Login("S81", ""))
               End Sub)
    End Sub

    <Fact>
    Public Sub OperationLogShowsTheRowsOfTheChosenDaysBranchUserAndText()
        Ui.Run(Sub()
                   Session.Start()
                   Session.Main.操作日志ToolStripMenuItem.PerformClick()
                   ' Pump lets the form opened by the menu appear before OpenForm looks it up.
                   Ui.Pump()
                   Dim f As frmUsedList = Session.OpenForm(Of frmUsedList)()
                   f.DateTimePicker1.Value = #7/1/2032#
                   f.DateTimePicker2.Value = #7/1/2032#
                   ' "<所有>" selects every branch, so the 001 row at 11:00 also appears alongside
                   ' the SY1 rows of that day.
                   f.ComboBox1.Text = "<所有>"
                   f.Button1.PerformClick()
                   ' Only columns 0, 1, 2 and 5 are compared: branch, user name, time and log
                   ' text.
                   Assert.Equal({"SY1|SY甲|2032-07-01 09:00:00|S83:登录系统..", "SY1|SY甲|2032-07-01 09:30:00|S83:删除会员类型:SY银卡",
                                 "SY1|SY乙|2032-07-01 10:00:00|S84:删除会员类型:SY铜卡", "001|SY甲|2032-07-01 11:00:00|S83:登录系统.."},
                                Session.Rows(f.ListView1).Select(Function(r) String.Join("|", r(0), r(1), r(2), r(5))))
                   f.ComboBox1.Text = "SY1|SY一店"
                   f.ComboBox2.Text = "S83|SY甲"
                   f.TextBox1.Text = "删除"
                   f.Button1.PerformClick()
                   Assert.Equal({"SY1", "SY甲", "2032-07-01 09:30:00", "10.0.0.1", "SY前台", "S83:删除会员类型:SY银卡"}, Session.Rows(f.ListView1).Single())
               End Sub)
    End Sub

    ''' <summary>
    ''' Adds SY2 with its level, type, area and stock flag, is refused the number 001, renames SY1 and
    ''' deletes SY3; 分店售卡排行表 then counts SY2's card under the level and area given here.
    ''' </summary>
    <Fact>
    Public Sub BranchesAreAddedEditedAndDeletedAndTheReportsReadTheirLevelAndArea()
        Ui.Run(Sub()
                   Session.Start()
                   Ui.Messages.Clear()
                   Session.Main.分店信息设置ToolStripMenuItem.PerformClick()
                   Ui.Pump(600)
                   Dim f As frmChain = Session.OpenForm(Of frmChain)()
                   Ui.OnShown(Of frmChainEdit)(Sub(e)
                                                   e.TextBox1.Text = "SY2"
                                                   e.TextBox2.Text = "SY二店"
                                                   e.ComboBox1.Text = "SY三星"
                                                   e.TextBox3.Text = "加盟店"
                                                   e.ComboBox2.Text = "SYA1|SY杭州区"
                                                   e.CheckBox1.Checked = True
                                                   e.Button1.PerformClick()
                                               End Sub)
                   f.Button1.PerformClick()
                   Ui.OnShown(Of frmChainEdit)(Sub(e)
                                                   ' Number 001 already exists, so Button1 is refused
                                                   ' and the dialog stays visible; Button2 then closes
                                                   ' it.
                                                   e.TextBox1.Text = "001"
                                                   e.TextBox2.Text = "SY重号"
                                                   e.Button1.PerformClick()
                                                   Assert.True(e.Visible)
                                                   e.Button2.PerformClick()
                                               End Sub)
                   f.Button1.PerformClick()
                   SelectRow(f.ListView1, "SY1")
                   Ui.OnShown(Of frmChainEdit)(Sub(e)
                                                   ' When editing, the number is locked, so only the
                                                   ' name of SY1 changes.
                                                   Assert.False(e.TextBox1.Enabled)
                                                   e.TextBox2.Text = "SY一店新"
                                                   e.Button1.PerformClick()
                                               End Sub)
                   f.Button2.PerformClick()
                   SelectRow(f.ListView1, "SY3")
                   f.Button3.PerformClick()

                   Assert.Contains("已经存在分店编号 001 的信息！", Ui.Messages)
                   Assert.Equal({"SY2", "SY二店", "SY三星", "加盟店", "SYA1|SY杭州区", "√", "X", "X"}, Row(f.ListView1, "SY2"))
                   Assert.Equal("SY一店新", Row(f.ListView1, "SY1")(1))
                   Assert.Null(Row(f.ListView1, "SY3"))
                   ' The refused add under 001 leaves the existing branch 001 and its name
                   ' untouched.
                   Assert.Equal("总店", DataHost.Scalar("select Chain_Name from Chain_Infor where Chain_No = '001'"))
                   Assert.Equal("0", DataHost.Scalar("select count(*) from Chain_Infor where Chain_No = 'SY3'"))

                   Session.Main.分店售卡排行表ToolStripMenuItem.PerformClick()
                   Ui.Pump()
                   Dim r As frmReportChainSaleCard = Session.OpenForm(Of frmReportChainSaleCard)()
                   ' The report covers the day 2032-06-02 and filters by the level and area given
                   ' to SY2 above. The single row therefore depends on the values saved by the add
                   ' dialog.
                   r.DateTimePicker1.Value = #6/2/2032#
                   r.DateTimePicker2.Value = #6/2/2032 11:59:00 PM#
                   r.ComboBox1.Text = "SY三星"
                   r.ComboBox2.Text = "SYA1|SY杭州区"
                   r.Button1.PerformClick()
                   Assert.Equal({"1", "SYA1|SY杭州区", "SY2|SY二店", "1"}, Session.Rows(r.ListView1)(0))
               End Sub)
    End Sub

    ''' <summary>
    ''' Adds SYA5 with its places, level and fee rate, is refused a second area named as SYA1,
    ''' changes SYA1's rate and deletes SYA3; 区域管理费用明细汇总表 then charges SY5's card commission
    ''' at SYA5's rate under SYA5's level.
    ''' </summary>
    <Fact>
    Public Sub AreasAreAddedEditedAndDeletedAndTheFeeReportAppliesTheirRate()
        Ui.Run(Sub()
                   Session.Start()
                   Ui.Messages.Clear()
                   Dim rows As List(Of String()) = Nothing
                   ' Each frmAreaEdit handler is registered inside the frmArea handler before the
                   ' button that opens it. The list is then read into rows before Button4 is
                   ' clicked.
                   Ui.OnShown(Of frmArea)(Sub(a)
                                              Ui.OnShown(Of frmAreaEdit)(Sub(e)
                                                                             e.TextBox1.Text = "SYA5"
                                                                             e.TextBox2.Text = "SY五区"
                                                                             e.ComboBox1.Text = "SY浙江"
                                                                             e.ComboBox2.Text = "SY华东"
                                                                             e.ComboBox3.Text = "SY宁波"
                                                                             e.ComboBox4.Text = "SY三星"
                                                                             e.TextBox3.Text = "5"
                                                                             e.Button1.PerformClick()
                                                                         End Sub)
                                              a.Button1.PerformClick()
                                              Ui.OnShown(Of frmAreaEdit)(Sub(e)
                                                                             e.TextBox1.Text = "SYA9"
                                                                             ' SYA9 reuses SYA1's name SY杭州区, so the save is
                                                                             ' refused with a message naming "SYA9|SY杭州区", and
                                                                             ' the dialog stays open.
                                                                             e.TextBox2.Text = "SY杭州区"
                                                                             e.Button1.PerformClick()
                                                                             Assert.True(e.Visible)
                                                                             e.Button2.PerformClick()
                                                                         End Sub)
                                              a.Button1.PerformClick()
                                              SelectRow(a.ListView2, "SYA1")
                                              Ui.OnShown(Of frmAreaEdit)(Sub(e)
                                                                             ' The edit dialog opens with the stored province of
                                                                             ' SYA1. Only the rate is changed, to 6.
                                                                             Assert.Equal("SY浙江", e.ComboBox1.Text)
                                                                             e.TextBox3.Text = "6"
                                                                             e.Button1.PerformClick()
                                                                         End Sub)
                                              a.Button2.PerformClick()
                                              SelectRow(a.ListView2, "SYA3")
                                              a.Button3.PerformClick()
                                              ' The rows are captured while frmArea is still open,
                                              ' because the asserts run only after the menu click
                                              ' returns.
                                              rows = Session.Rows(a.ListView2)
                                              a.Button4.PerformClick()
                                          End Sub)
                   Session.Main.销售区域设置ToolStripMenuItem.PerformClick()
                   Assert.Contains("已经存在销售区域 SYA9|SY杭州区 的信息！", Ui.Messages)
                   Assert.Equal({"SYA5", "SY五区", "SY浙江", "SY华东", "SY宁波", "SY三星", "5.00"}, rows.Single(Function(r) r(0) = "SYA5"))
                   Assert.Equal("6.00", rows.Single(Function(r) r(0) = "SYA1")(6))
                   Assert.DoesNotContain(rows, Function(r) r(0) = "SYA3" OrElse r(0) = "SYA9")

                   Session.Main.区域管理费用明细汇总表ToolStripMenuItem.PerformClick()
                   Ui.Pump()
                   Dim t As frmReportChainTJHZ = Session.OpenForm(Of frmReportChainTJHZ)()
                   t.DateTimePicker1.Value = #6/1/2032#
                   t.DateTimePicker2.Value = #6/1/2032 11:59:00 PM#
                   t.ComboBox1.Text = "SY三星"
                   t.Button1.PerformClick()
                   ' With the level filter SY三星, the first row ties SY5 to SYA5, the area that was
                   ' just added.
                   Assert.Equal({"SYA5|SY五区", "SY5|SY五店", "2", "40.00", "0", "0", "40", "2"}, Session.Rows(t.ListView1)(0))
               End Sub)
    End Sub

End Class
