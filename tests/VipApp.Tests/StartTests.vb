Imports System.ServiceModel

''' <summary>The program's start, as far as the licence allows, and what it does behind it.</summary>
Public Class StartTests

    <Fact>
    Public Sub LoadParamInforReadsTheShippedSettings()
        ' Reads the settings the test host ships with into the shared main_ParamList.
        main_ParamList.LoadParamInfor()
        Assert.Equal(1, main_ParamList.m_intDataSourceType)
        Assert.Equal("001", main_ParamList.m_strLocalChainNo)
    End Sub

    <Fact>
    Public Sub StartLogsInThenRefusesWithoutLicenceAndCloses()
        ' Logs in first, then clears messages so only the start's own messages are checked.
        Ui.Run(Sub()
                   Session.Login("admin", "admin")
                   Ui.Messages.Clear()
                   Dim frm As New frmMain
                   ' ComboBox3 must have items before the login is filled in. The handler returns
                   ' False while it is empty and True once it has pressed ButtonX1.
                   Ui.OnShown(Of frmLoad)(Function(f)
                                              If f.ComboBox3.Items.Count = 0 Then Return False
                                              f.ComboBox1.Text = "admin"
                                              f.TextBox1.Text = "admin"
                                              f.ButtonX1.PerformClick()
                                              Return True
                                          End Function)
                   Try
                       Try
                           frm.Show()
                       Catch ex As ObjectDisposedException
                           ' Mono, as in the program's OnRun: the window closed itself while loading.
                       End Try
                       ' Gives the window 500 ms of message pumping to finish loading and close.
                       Ui.Pump(500)
                       ' The refusal is checked by prefix, so any text after it does not matter.
                       Assert.Contains(Ui.Messages, Function(m) m.StartsWith("对不起,您已没有使用系统的权限！"))
                       Assert.True(frm.IsDisposed)
                       ' The shared settings object has been let go by the refused start, as after
                       ' a normal exit.
                       Assert.Null(main_ParamList)
                   Finally
                       ' Runs even when an assertion fails, so later tests in the run find the
                       ' shared objects rebuilt.
                       Renew()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub RightsShowAndHideTheMenus()
        Ui.Run(Sub()
                   Session.Start()
                   Assert.True(Session.Main.会员ToolStripMenuItem.Available)
                   Assert.True(Session.Main.报表查询ToolStripMenuItem.Available)
                   Assert.True(Session.Main.ToolStripButton2.Enabled)
                   ' Even for admin this line is not shown.
                   Assert.False(Session.Main.集团查询Line1.Available)
                   ' A second start as a user without rights hides the menus and disables the
                   ' button.
                   Session.Start("测试无权", "")
                   Assert.False(Session.Main.会员ToolStripMenuItem.Available)
                   Assert.False(Session.Main.报表查询ToolStripMenuItem.Available)
                   Assert.False(Session.Main.ToolStripButton2.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub ClockAndExit()
        Ui.Run(Sub()
                   Session.Start()
                   ' Calls the timer handler by name instead of waiting for the timer to fire.
                   Session.CallMain("Timer1_Tick", Nothing, EventArgs.Empty)
                   ' The status label begins with the time to the minute (16 characters), so only
                   ' that prefix is compared.
                   Assert.Equal(Now.ToString("yyyy-MM-dd HH:mm"), Session.Main.ToolStripStatusLabel2.Text.Substring(0, 16))
                   Dim frm As frmMain = Session.Main
                   Try
                       ' ReleaseSystem saves the settings into the running program's own .config
                       ' (here the test host's, which has none of them: that is reported and passed over).
                       Session.ClickMenu("退出系统ToolStripMenuItem")
                       Assert.True(frm.IsDisposed)
                       Assert.Null(main_ParamList)
                       Assert.Null(webQUAVOTIXService)
                   Finally
                       Renew()
                   End Try
               End Sub)
    End Sub

    ''' <summary>What ReleaseSystem let go, made again for the tests that follow.</summary>
    Private Shared Sub Renew()
        ' Rebuilds in turn each shared object that ReleaseSystem sets to Nothing or empties.
        main_ParamList = New clsParamList
        objDBConn = New DBConn
        mds = New DataSet
        main_user = New DataSet
        webQUAVOTIXService = New VipApp.ZennoLio.ZennoLioSoapClient
        ' The service client points at the local test host's port, not at a configured address.
        webQUAVOTIXService.Endpoint.Address = New EndpointAddress("http://127.0.0.1:" & DataHost.Port & "/ZennoLio.asmx")
        ' Date.MinValue here is the value the test setup leaves in main_LastDBLinkTime.
        main_LastDBLinkTime = Date.MinValue
    End Sub
End Class
