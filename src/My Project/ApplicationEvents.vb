Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' 程序启动时：不在界面线程上安装 WinForms 同步上下文。在 Mono 下有该上下文时，
        ''' 界面线程上调用远程服务(ZennoLioSoapClient)偶尔会一直等到超时才返回，虽然服务早已应答。
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' AutoInstall is read when a control is first created, so it has to be switched off
            ' here, before the application framework builds the main form.
            System.Windows.Forms.WindowsFormsSynchronizationContext.AutoInstall = False
        End Sub

        ''' <summary>
        ''' 主窗体在载入时关闭(登录取消或没有使用权限)：Windows 下程序随之结束，Mono 下显示已释放的
        ''' 主窗体时抛出 ObjectDisposedException，这里同样让程序正常结束。
        ''' </summary>
        Protected Overrides Sub OnRun()
            Try
                MyBase.OnRun()
            Catch ex As ObjectDisposedException
                ' Only the disposed main form counts as a normal end; a disposed-object error
                ' naming any other object is rethrown with Throw, which keeps its stack trace.
                If ex.ObjectName <> GetType(frmMain).FullName Then Throw
            End Try
        End Sub

    End Class

End Namespace
