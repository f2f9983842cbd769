Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' 远程数据源的服务调用(webQUAVOTIXService)在界面线程上同步等待回应。Mono下若界面线程装有
        ''' WindowsFormsSynchronizationContext，回应的后续处理会排进这个正在等待的线程，调用时常卡死;
        ''' 故不自动安装，界面线程用普通的SynchronizationContext。
        ''' </summary>
        Shared Sub New()
            System.Windows.Forms.WindowsFormsSynchronizationContext.AutoInstall = False
        End Sub

    End Class

End Namespace
