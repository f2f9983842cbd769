Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' 程序启动时：不在界面线程上安装 WinForms 同步上下文。在 Mono 下有该上下文时，
        ''' 界面线程上调用远程服务(ZennoLioSoapClient)偶尔会一直等到超时才返回，虽然服务早已应答。
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            System.Windows.Forms.WindowsFormsSynchronizationContext.AutoInstall = False
        End Sub

    End Class

End Namespace
