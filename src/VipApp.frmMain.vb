Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D

Imports System.Security
Imports System.Security.Cryptography
Imports System.Security.AccessControl
Imports System.Windows.Forms
Imports VipApp.LongCrypt.LongCrypt
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 检查自动更新(Timer2登录后调用一次):VIP_Config中的版本号(m_lngVIPAppNewVerListNo)比本程序的版本号
    ''' (m_lngVIPAppVerListNo)新,且设置了更新地址(m_strAutoUpdateWebUrl)时,把更新地址交给系统打开(网址由浏览器下载,
    ''' 更新程序的路径则直接运行),返回True,主窗体随即关闭以便更新;否则或打开失败时返回False,程序照常运行.
    ''' </summary>
    Private Function ScanAutoUpdateFile() As Boolean
        ' Compares the configured new version number with the running one and, if it is higher and
        ' an update location is set, hands that location to the operating system; any runtime
        ' error jumps to L0 with the result still False.
        On Error GoTo L0

        ScanAutoUpdateFile = False
        ' Equal numbers also exit, e.g. new 5 against current 5 returns False.
        If main_ParamList.m_lngVIPAppNewVerListNo <= main_ParamList.m_lngVIPAppVerListNo Then Exit Function
        If Trim(main_ParamList.m_strAutoUpdateWebUrl).Length = 0 Then Exit Function

        Process.Start(Trim(main_ParamList.m_strAutoUpdateWebUrl))
        ' Set only after Process.Start returns, so a failed launch leaves False.
        ScanAutoUpdateFile = True
        Exit Function
L0:
        Err.Clear()
    End Function

End Class
