' Holds the application's settings in public fields and fills them from three sources: the host's
' DNS entry, the executable's appSettings, and single rows of the VIP_Config, Room_LockIFConfig
' and Chain_Infor tables. LoadParamInfor is the entry point. It resolves the host, fixes the
' startup path, reads the config keys and only then builds the two connection strings.
' WriteConfigPart and SaveRoomViewPart write fields back by editing the .config XML in place, and
' the Save methods for the tables write them back with UPDATE statements. Most methods trap their
' own errors, so a failure shows up as a default value, a False result or a message box rather
' than an exception.
Imports System.Configuration
Imports System.Net
Imports System.Net.Dns
Imports System.Xml
Public Class clsParamList
    ''' <summary>
    ''' Set to 10085 here and not changed by this class. GetVTRoomConfigDB fills the separate
    ''' m_lngVIPAppNewVerListNo from the VIPAppVerNo column, with 10000 when that column is NULL or
    ''' no row is found.
    ''' </summary>
    Public m_lngVIPAppVerListNo As Long = 10085
    Public m_lngVIPAppNewVerListNo As Long
    Public m_strAutoUpdateWebUrl As String
    Public m_blnExitAppShowMsg As Boolean
    Public m_intDataSourceType As Integer
    Public m_strAppPath As String
    Public m_strWebWCFAddress As String
    Public m_blnVIPDubtAutoReader As Boolean
    Public m_intChainAccreditCount As Integer
    Public m_intChainSoftCount As Integer
    Public m_strLocalChainNo As String
    Public m_strLocalChainName As String
    Public m_strCustomName As String
    Public m_strCustomTel As String
    Public m_strCustomFax As String
    Public m_strCustomAddres As String
    Public m_strLocalPosNo As String
    Public m_strLocalPosName As String
    Public m_blnUseStockFlag As Boolean
    Public m_blnCustomFlg As Boolean
    Public m_strLocalServerName As String
    Public m_strLocalDBPswd As String
    ''' <summary>
    ''' Both strings stay "NO" until LoadParamInfor replaces them, so that value marks that loading
    ''' has not run yet.
    ''' </summary>
    Public m_strConnectionString1 As String = "NO"
    Public m_strConnectionString2 As String = "NO"
    Public m_blnLoadCanSelChain As Boolean
    Public m_blnWebScanFlag As Boolean
    Public m_lngManIDPortNo As Long
    Public m_strManIDType As String
    Public m_intReckPayForAutoRound As Integer
    Public m_strUserDefUserName As String
    Public m_strUsrGroupNo As String
    Public m_strUserName As String
    Public m_strUserNo As String
    Public m_strUserPswd As String
    Public m_strComputerIp As String
    Public m_strComputerName As String
    Public m_strSelChainNo As String
    Public m_strSelChainName As String
    Public m_strSelChainType As String
    Public m_blnIsAllChain As Boolean
    Public m_strChainTypeName As String
    Public m_datServerDate As DateTime
    Public m_blnReportCanSelChain As Boolean
    Public m_blnReportCanSelArea As Boolean
    Public m_blnReportCanSelClass As Boolean
    ''' <summary>
    ''' The m_DB fields, the SMS fields and m_fltIntegralCashRate all come from the VIP_Config row
    ''' with ListNo=1 through GetVTRoomConfigDB, and SaveVTRoomConfigDB writes them back.
    ''' </summary>
    Public m_DBintCardTypeID As Integer
    Public m_DBblnCanInputVipNo As Boolean
    Public m_DBblnScoreAutoReader As Boolean
    Public m_DBblnBalanceMsgFlg As Boolean
    Public m_DBfltBalanceValue As Double
    Public m_DBfltBalanceChainValue As Double
    Public m_DBfltBalanceVTypeValue As Double
    Public m_DBfltBalanceCurrentValue As Double
    Public m_DBblnNewVIPStateDefNoOK As Boolean
    Public m_DBblnAutoCreateVipNo As Boolean
    Public m_DBblnCanRemotePayVIP As Boolean
    Public m_DBblnCanTelMoreVip As Boolean
    Public m_DBblnNewVIPAutoSendPswdSMS As Boolean
    Public m_fltIntegralCashRate As Double
    Public m_blnAppModuleFlag1 As Boolean
    Public m_blnAppModuleFlag2 As Boolean
    Public m_blnAppModuleFlag3 As Boolean
    ''' <summary>
    ''' Print offsets and counts, each read from and written to the config key of the same name
    ''' without the m_ prefix.
    ''' </summary>
    Public m_PFintPayForPrintTop As Integer
    Public m_PFintPayForPrintLeft As Integer
    Public m_PFintPayForPrintPages As Integer
    Public m_PFintPayForPrintBC As Integer
    Public m_PFintBillPrintTop As Integer
    Public m_PFintBillPrintLeft As Integer
    Public m_PFintBillPrintPages As Integer
    Public m_PFintBillPrintBC As Integer
    Public m_lngVipMainDefTopCount As Long
    Public m_lngBilMainDefTopCount As Long
    Public m_strSMS_KeyNo As String
    Public m_strSMS_KeyPwd As String
    Public m_strSMS_Suffix As String
    Public m_blnSMS_UseFlg As Boolean
    Public m_lngLockComPortNo As Long
    ''' <summary>
    ''' Filled from Room_LockIFConfig by GetLockIFInform, which uses 9600 when the column is NULL or
    ''' the table has no row.
    ''' </summary>
    Public m_lngComBaudRate As Long
    ''' <summary>
    ''' Read from the strLockServerName key. It is separate from m_strLocalServerName, which comes
    ''' from LocalServerIP and feeds the connection strings.
    ''' </summary>
    Public m_strServerName As String
    Public m_strServerUserName As String
    Public m_strServerUserPswd As String
    Public m_strRoomNoHeader As String
    Public m_strLockType As String
    ''' <summary>
    ''' Holds two flags, at indexes 0 and 1, stored in config as one "0" or "1" character per flag
    ''' in index order. For example, True and False are stored as "10".
    ''' </summary>
    Public m_blnReportCheckFlag(1) As Boolean
    Public m_intRoomRowCount As Integer
    Public m_blnItemAddAutoItemNo As Boolean
    Public m_strWeiXinPayUrl As String
    ''' <summary>
    ''' A failure inside LoadConfigParam only shows a message box. The connection strings are still
    ''' built from whatever server and password values it managed to set; an unset value goes
    ''' through Trim as an empty string.
    ''' </summary>
    Public Sub LoadParamInfor()
        LoadComputerName()
        LoadConfig()
        LoadConfigParam()
        ' Both strings use the values LoadConfigParam has just read, so the order of the calls
        ' above matters. The first string uses OLE DB syntax and the second the SqlClient form;
        ' both log in as sa to HotelQUAVOTIX. With server "db1" and password "p", the second reads
        ' "Server=db1;database=HotelQUAVOTIX;uid=sa;pwd=p".
        m_strConnectionString1 = "Provider=SQLOLEDB;Server=" & Trim(Me.m_strLocalServerName) & ";uid=sa;pwd=" & Trim(Me.m_strLocalDBPswd) & ";database=" & Trim("HotelQUAVOTIX")
        m_strConnectionString2 = "Server=" & Trim(Me.m_strLocalServerName) & ";database=" & Trim("HotelQUAVOTIX") & ";uid=sa;pwd=" & Trim(Me.m_strLocalDBPswd)
    End Sub

    ''' <summary>
    ''' Resolves the machine's own name through DNS and keeps the first address of the entry, which
    ''' can be IPv4 or IPv6 depending on the order the resolver returns. If resolution fails or the
    ''' list is empty, the error is cleared. Both fields then keep their earlier values, Nothing on
    ''' a first load, because the name is assigned only after the address succeeds.
    ''' </summary>
    Private Sub LoadComputerName()
        On Error GoTo halaErr
        Dim objEntry As IPHostEntry = GetHostEntry(GetHostName())
        Dim objAddrList As IPAddress() = objEntry.AddressList
        ' Indexing an empty AddressList raises an error here, which jumps to the handler.
        m_strComputerIp = objAddrList(0).ToString()
        m_strComputerName = GetHostName().ToString()
        Exit Sub
halaErr:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' The Boolean from WriteConfigPart is discarded, so callers of this Sub only learn of a
    ''' failure through the message box WriteConfigPart shows.
    ''' </summary>
    Public Sub SaveParamInfor()
        WriteConfigPart()
    End Sub
    Private Sub LoadConfig()
        ' A trailing backslash is added so that file names can be appended directly. For example,
        ' C:\App becomes C:\App\, while C:\App\ is left as it is.
        m_strAppPath = Trim(Application.StartupPath.ToString())
        If Right(m_strAppPath, 1) <> "\" Then
            m_strAppPath = m_strAppPath + "\"
        End If
    End Sub
    ''' <summary>
    ''' Each key is read as AppSettings(key).ToString(). A missing key returns Nothing, so ToString
    ''' throws, and non-numeric text makes Convert throw. Either way control jumps to the Catch, and
    ''' every field after the failing key keeps its previous value. Only the last three items go
    ''' through GetConfigItemValue, which tolerates a missing key. With p_blnOlnyWeb set, reading
    ''' stops after the server, password, chain number, chain name and data source type.
    ''' </summary>
    Public Sub LoadConfigParam(Optional p_blnOlnyWeb As Boolean = False)
        Dim strTemp As String
        Dim intTemp As Integer
        ' The report flags are cleared before any reading, so an early return or a failure before
        ' blnReportCheckFlag leaves both flags False instead of holding stale values.
        For intTemp = 0 To UBound(Me.m_blnReportCheckFlag)
            Me.m_blnReportCheckFlag(intTemp) = False
        Next
        Try
            strTemp = ConfigurationManager.AppSettings("LocalServerIP").ToString()
            Me.m_strLocalServerName = strTemp
            strTemp = ConfigurationManager.AppSettings("SERVER_DBPSW").ToString()
            Me.m_strLocalDBPswd = strTemp
            strTemp = ConfigurationManager.AppSettings("ChainNo").ToString()
            Me.m_strLocalChainNo = strTemp
            strTemp = ConfigurationManager.AppSettings("ChainName").ToString()
            Me.m_strLocalChainName = strTemp
            strTemp = ConfigurationManager.AppSettings("intDataSourceType").ToString()
            Me.m_intDataSourceType = Convert.ToInt32(strTemp)
            ' The web-only path returns here, so none of the user, customer, print, lock or room
            ' settings below are touched.
            If p_blnOlnyWeb = True Then Return
            strTemp = ConfigurationManager.AppSettings("DefaultUserName").ToString()
            Me.m_strUserDefUserName = strTemp
            strTemp = ConfigurationManager.AppSettings("VIPDubtAutoReader").ToString()
            ' Any number above zero counts as True, so "2" is True as well, while "0" or a
            ' negative is False. Text that is not a number throws into the Catch.
            If Convert.ToInt32(strTemp) > 0 Then
                Me.m_blnVIPDubtAutoReader = True
            Else
                Me.m_blnVIPDubtAutoReader = False
            End If
            strTemp = ConfigurationManager.AppSettings("blnExitAppShowMsg").ToString()
            If Convert.ToInt32(strTemp) > 0 Then
                Me.m_blnExitAppShowMsg = True
            Else
                Me.m_blnExitAppShowMsg = False
            End If
            strTemp = ConfigurationManager.AppSettings("strCustomName").ToString()
            Me.m_strCustomName = strTemp
            strTemp = ConfigurationManager.AppSettings("strCustomTel").ToString()
            Me.m_strCustomTel = strTemp
            strTemp = ConfigurationManager.AppSettings("strCustomFax").ToString()
            Me.m_strCustomFax = strTemp
            strTemp = ConfigurationManager.AppSettings("strCustomAddres").ToString()
            Me.m_strCustomAddres = strTemp
            strTemp = ConfigurationManager.AppSettings("blnLoadCanSelChain").ToString()
            ' CBool on a string accepts both "True"/"False" and numeric text. WriteConfigPart
            ' writes "1" or "0" for this key, which CBool reads back as True and False.
            Me.m_blnLoadCanSelChain = CBool(strTemp)

            strTemp = ConfigurationManager.AppSettings("PFintPayForPrintTop").ToString()
            Me.m_PFintPayForPrintTop = Convert.ToInt32(strTemp)
            strTemp = ConfigurationManager.AppSettings("PFintPayForPrintLeft").ToString()
            Me.m_PFintPayForPrintLeft = Convert.ToInt32(strTemp)
            strTemp = ConfigurationManager.AppSettings("PFintPayForPrintPages").ToString()
            Me.m_PFintPayForPrintPages = Convert.ToInt32(strTemp)
            strTemp = ConfigurationManager.AppSettings("PFintPayForPrintBC").ToString()
            Me.m_PFintPayForPrintBC = Convert.ToInt32(strTemp)

            strTemp = ConfigurationManager.AppSettings("lngManIDPortNo").ToString()
            Me.m_lngManIDPortNo = Convert.ToInt32(strTemp)
            strTemp = ConfigurationManager.AppSettings("intReckPayForAutoRound").ToString()
            Me.m_intReckPayForAutoRound = Convert.ToInt32(strTemp)


            strTemp = ConfigurationManager.AppSettings("PFintBillPrintTop").ToString()
            Me.m_PFintBillPrintTop = Convert.ToInt32(strTemp)
            strTemp = ConfigurationManager.AppSettings("PFintBillPrintLeft").ToString()
            Me.m_PFintBillPrintLeft = Convert.ToInt32(strTemp)
            strTemp = ConfigurationManager.AppSettings("PFintBillPrintPages").ToString()
            Me.m_PFintBillPrintPages = Convert.ToInt32(strTemp)
            strTemp = ConfigurationManager.AppSettings("PFintBillPrintBC").ToString()
            Me.m_PFintBillPrintBC = Convert.ToInt32(strTemp)

            strTemp = ConfigurationManager.AppSettings("lngVipMainDefTopCount").ToString()
            Me.m_lngVipMainDefTopCount = Convert.ToInt64(strTemp)
            If Me.m_lngVipMainDefTopCount < 1 Then Me.m_lngVipMainDefTopCount = 50
            strTemp = ConfigurationManager.AppSettings("ChainPosNo").ToString()
            Me.m_strLocalPosNo = strTemp
            strTemp = ConfigurationManager.AppSettings("ChainPosName").ToString()
            Me.m_strLocalPosName = strTemp

            strTemp = ConfigurationManager.AppSettings("lngLockComPortNo").ToString()
            Me.m_lngLockComPortNo = Convert.ToInt32(strTemp)
            strTemp = ConfigurationManager.AppSettings("lngBilMainDefTopCount").ToString()
            Me.m_lngBilMainDefTopCount = Convert.ToInt64(strTemp)
            If Me.m_lngBilMainDefTopCount < 1 Then Me.m_lngBilMainDefTopCount = 50
            strTemp = ConfigurationManager.AppSettings("strLockServerName").ToString()
            Me.m_strServerName = Trim(strTemp)
            strTemp = ConfigurationManager.AppSettings("blnWebScanFlag").ToString()
            If Convert.ToInt32(strTemp) > 0 Then
                Me.m_blnWebScanFlag = True
            Else
                Me.m_blnWebScanFlag = False
            End If
            strTemp = ConfigurationManager.AppSettings("intRoomRowCount").ToString()
            Me.m_intRoomRowCount = Convert.ToInt32(strTemp)
            ' The row count is clamped at both ends. Below 3 becomes 3, and above 100 becomes 99,
            ' while exactly 100 is kept. For example, 1 gives 3, 150 gives 99 and 100 stays 100.
            If Me.m_intRoomRowCount < 3 Then Me.m_intRoomRowCount = 3
            If Me.m_intRoomRowCount > 100 Then Me.m_intRoomRowCount = 99
            strTemp = ConfigurationManager.AppSettings("strManIDType").ToString()
            Me.m_strManIDType = Trim(strTemp)
            ' When the key is absent, the default "0" is used and passed on to be saved. That
            ' default has only one character, so the loop reads index 1 as "" and sets that flag
            ' False.
            Call Me.GetConfigItemValue("blnReportCheckFlag", strTemp, "0")
            For intTemp = 0 To UBound(Me.m_blnReportCheckFlag)
                ' Mid counts from 1, hence intTemp + 1. A stored "01" gives False for index 0 and
                ' True for index 1, and any position past the end of the string reads as "" and
                ' becomes False.
                If Mid(strTemp, intTemp + 1, 1) = "1" Then
                    Me.m_blnReportCheckFlag(intTemp) = True
                Else
                    Me.m_blnReportCheckFlag(intTemp) = False
                End If
            Next

            Call Me.GetConfigItemValue("strWeiXinPayUrl", strTemp, "")
            Me.m_strWeiXinPayUrl = Trim(strTemp)
            ' When the key is missing, the default "1" makes this flag True. Only the exact text
            ' "1" counts here, unlike the numeric flags above, so "2" gives False.
            Call Me.GetConfigItemValue("blnItemAddAutoItemNo", strTemp, "1")
            If strTemp = "1" Then
                Me.m_blnItemAddAutoItemNo = True
            Else
                Me.m_blnItemAddAutoItemNo = False
            End If
        Catch ex As Exception
            ' The exception is not rethrown, so the caller returns normally with the fields only
            ' partly loaded.
            MsgBox(ex.Message.ToString(), MsgBoxStyle.Exclamation, "提示")
        End Try

    End Sub
    ''' <summary>
    ''' Returns the key's value through the ByRef argument, or the default when the key cannot be
    ''' read. In that failure case it also passes the key and its default to SaveNewConfigItem, so
    ''' that later saves find the key present.
    ''' </summary>
    Private Sub GetConfigItemValue(ByVal p_strItemName As String, ByRef p_strTemp As String, ByVal p_strDefValue As String)
        On Error GoTo halaErrtt
        ' The default is assigned before the lookup so that a failure on the next line, such as
        ' ToString on a missing key, leaves the default in place.
        p_strTemp = p_strDefValue
        p_strTemp = ConfigurationManager.AppSettings(p_strItemName).ToString()
        Exit Sub
halaErrtt:
        SaveNewConfigItem(p_strItemName, p_strDefValue)
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Passes the fixed file name VipApp.exe.config, not the ExecutablePath-based name that
    ''' WriteConfig uses. Any error from SetConfigValue is cleared, so the caller keeps its default
    ''' whether or not the key was written.
    ''' </summary>
    Private Sub SaveNewConfigItem(ByVal p_strItemName As String, ByVal p_strTemp As String)
        On Error GoTo halaErrtt
        SetConfigValue("VipApp.exe.config", p_strItemName, p_strTemp, False)
        Exit Sub
halaErrtt:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Converts with Convert.ToInt32 although the result is Long, so text beyond the Int32 range
    ''' fails. On any failure the handler clears the error and falls off the end, returning the
    ''' default 0. For example, "12" gives 12, while "abc" or "12.5" gives 0.
    ''' </summary>
    Public Function StringToLong(ByVal p_strVal As String) As Long
        On Error GoTo halaErrDT
        Return Convert.ToInt32(p_strVal)
halaErrDT:
        Err.Clear()
    End Function
    ''' <summary>
    ''' Parses with the current culture's number format and returns 0 when parsing fails. For
    ''' example, "abc" gives 0.
    ''' </summary>
    Public Function StringToDouble(ByVal p_strVal As String) As Double
        On Error GoTo halaErrDT
        Return Convert.ToDouble(p_strVal)
halaErrDT:
        Err.Clear()
    End Function
    ''' <summary>
    ''' The string is converted to Date implicitly with Visual Basic's culture-dependent rules. Text
    ''' that does not parse falls to the handler, which returns the fixed fallback date instead of
    ''' raising.
    ''' </summary>
    Public Function StringToDate(ByVal p_strTemp As String) As Date
        On Error GoTo halaErr
        StringToDate = p_strTemp
        Exit Function
halaErr:
        StringToDate = CDate("2010-01-01")
        Err.Clear()
    End Function
    ''' <summary>
    ''' Each WriteConfig call loads, edits and saves the whole config file, so one save rewrites the
    ''' file once per key. WriteConfig fails on a key that has no add element, and the Catch then
    ''' shows the message and returns False. Keys written before that point stay written. Boolean
    ''' fields are stored as "1" or "0", which matches how LoadConfigParam reads them back.
    ''' </summary>
    Public Function WriteConfigPart() As Boolean
        Dim strTemp As String
        Dim p_blnFlag As Boolean = False
        Try
            strTemp = m_strLocalServerName
            WriteConfig("LocalServerIP", strTemp)
            strTemp = m_strLocalDBPswd
            WriteConfig("SERVER_DBPSW", strTemp)
            strTemp = m_strLocalChainNo
            WriteConfig("ChainNo", strTemp)
            strTemp = m_strLocalChainName
            WriteConfig("ChainName", strTemp)
            strTemp = Trim(m_intDataSourceType.ToString())
            WriteConfig("intDataSourceType", strTemp)
            strTemp = Trim(m_strUserDefUserName)
            WriteConfig("DefaultUserName", strTemp)
            If m_blnVIPDubtAutoReader Then
                strTemp = "1"
            Else
                strTemp = "0"
            End If
            WriteConfig("VIPDubtAutoReader", strTemp)

            If m_blnExitAppShowMsg Then
                strTemp = "1"
            Else
                strTemp = "0"
            End If
            WriteConfig("blnExitAppShowMsg", strTemp)


            strTemp = Trim(m_strCustomName)
            WriteConfig("strCustomName", strTemp)
            strTemp = Trim(m_strCustomTel)
            WriteConfig("strCustomTel", strTemp)
            strTemp = Trim(m_strCustomFax)
            WriteConfig("strCustomFax", strTemp)
            strTemp = Trim(m_strCustomAddres)
            WriteConfig("strCustomAddres", strTemp)

            If m_blnLoadCanSelChain Then
                strTemp = "1"
            Else
                strTemp = "0"
            End If
            WriteConfig("blnLoadCanSelChain", strTemp)

            strTemp = Trim(m_PFintPayForPrintTop.ToString())
            WriteConfig("PFintPayForPrintTop", strTemp)
            strTemp = Trim(m_PFintPayForPrintLeft.ToString())
            WriteConfig("PFintPayForPrintLeft", strTemp)
            strTemp = Trim(m_PFintPayForPrintPages.ToString())
            WriteConfig("PFintPayForPrintPages", strTemp)
            strTemp = Trim(m_PFintPayForPrintBC.ToString())
            WriteConfig("PFintPayForPrintBC", strTemp)

            strTemp = Trim(m_lngManIDPortNo.ToString())
            WriteConfig("lngManIDPortNo", strTemp)

            ' From here through strManIDType, SetConfigValue is called with a value just before
            ' WriteConfig sets the real one. The earlier keys get no such call and must already
            ' exist in the file. blnReportCheckFlag, strWeiXinPayUrl and blnItemAddAutoItemNo also
            ' get no call; GetConfigItemValue hands their defaults to SaveNewConfigItem when they
            ' are missing on load.
            SetConfigValue("VipApp.exe.config", "intReckPayForAutoRound", "0", False)
            strTemp = Trim(m_intReckPayForAutoRound.ToString())
            WriteConfig("intReckPayForAutoRound", strTemp)

            SetConfigValue("VipApp.exe.config", "PFintBillPrintTop", "0", False)
            strTemp = Trim(m_PFintBillPrintTop.ToString())
            WriteConfig("PFintBillPrintTop", strTemp)
            SetConfigValue("VipApp.exe.config", "PFintBillPrintLeft", "0", False)
            strTemp = Trim(m_PFintBillPrintLeft.ToString())
            WriteConfig("PFintBillPrintLeft", strTemp)
            SetConfigValue("VipApp.exe.config", "PFintBillPrintPages", "0", False)
            strTemp = Trim(m_PFintBillPrintPages.ToString())
            WriteConfig("PFintBillPrintPages", strTemp)
            SetConfigValue("VipApp.exe.config", "PFintBillPrintBC", "0", False)
            strTemp = Trim(m_PFintBillPrintBC.ToString())
            WriteConfig("PFintBillPrintBC", strTemp)

            SetConfigValue("VipApp.exe.config", "lngVipMainDefTopCount", "0", False)
            strTemp = Trim(m_lngVipMainDefTopCount.ToString())
            WriteConfig("lngVipMainDefTopCount", strTemp)
            SetConfigValue("VipApp.exe.config", "ChainPosNo", "", False)
            strTemp = m_strLocalPosNo
            WriteConfig("ChainPosNo", strTemp)
            SetConfigValue("VipApp.exe.config", "ChainPosName", "", False)
            strTemp = m_strLocalPosName
            WriteConfig("ChainPosName", strTemp)

            SetConfigValue("VipApp.exe.config", "lngLockComPortNo", "1", False)
            strTemp = Trim(m_lngLockComPortNo.ToString())
            WriteConfig("lngLockComPortNo", strTemp)

            SetConfigValue("VipApp.exe.config", "lngBilMainDefTopCount", "50", False)
            strTemp = Trim(m_lngBilMainDefTopCount.ToString())
            WriteConfig("lngBilMainDefTopCount", strTemp)
            SetConfigValue("VipApp.exe.config", "strLockServerName", "10.1.2.100", False)
            strTemp = Trim(m_strServerName)
            WriteConfig("strLockServerName", strTemp)

            SetConfigValue("VipApp.exe.config", "blnWebScanFlag", "0", False)
            If m_blnWebScanFlag Then
                strTemp = "1"
            Else
                strTemp = "0"
            End If
            WriteConfig("blnWebScanFlag", strTemp)
            SetConfigValue("VipApp.exe.config", "intRoomRowCount", "10", False)
            strTemp = Trim(Me.m_intRoomRowCount.ToString())
            WriteConfig("intRoomRowCount", strTemp)

            strTemp = Trim(m_strManIDType)
            ' Unlike the keys above, strManIDType is passed its current value rather than a fixed
            ' default.
            SetConfigValue("VipApp.exe.config", "strManIDType", strTemp, False)
            WriteConfig("strManIDType", strTemp)
            strTemp = ""
            ' Rebuilds the flag string in index order. For example, True and False give "10",
            ' which LoadConfigParam splits back by position.
            For intTemp As Integer = 0 To UBound(Me.m_blnReportCheckFlag)
                If Me.m_blnReportCheckFlag(intTemp) = True Then
                    strTemp = strTemp & "1"
                Else
                    strTemp = strTemp & "0"
                End If
            Next
            WriteConfig("blnReportCheckFlag", strTemp)

            strTemp = Trim(m_strWeiXinPayUrl)
            WriteConfig("strWeiXinPayUrl", strTemp)

            If Me.m_blnItemAddAutoItemNo Then
                strTemp = "1"
            Else
                strTemp = "0"
            End If
            WriteConfig("blnItemAddAutoItemNo", strTemp)

            ' Reached only when every write above has completed without an exception.
            p_blnFlag = True
        Catch ex As Exception
            MsgBox(ex.Message.ToString(), MsgBoxStyle.Exclamation, "提示")
        End Try
        Return p_blnFlag
    End Function

    ''' <summary>
    ''' Writes only intRoomRowCount. The function has no As clause, so it returns an Object holding
    ''' True on success or False when any step fails.
    ''' </summary>
    Public Function SaveRoomViewPart()
        On Error GoTo halaErr
        SaveRoomViewPart = False
        SetConfigValue("VipApp.exe.config", "intRoomRowCount", "10", False)
        Dim strTemp As String = Trim(m_intRoomRowCount.ToString())
        WriteConfig("intRoomRowCount", strTemp)
        SaveRoomViewPart = True
        Exit Function
halaErr:
        Err.Clear()
    End Function
    ''' <summary>
    ''' On failure, such as a missing key, the exception's message text becomes the return value in
    ''' place of a setting.
    ''' </summary>
    Private Function ReadConfig(ByVal strkey As String) As String
        Dim appsetting As AppSettingsReader = New AppSettingsReader
        Try
            ReadConfig = appsetting.GetValue(strkey, Type.GetType("System.String")).ToString()
        Catch ex As Exception
            ReadConfig = ex.Message.ToString()
        Finally
            appsetting = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Loads the executable's .config file as XML, with XmlResolver set to Nothing so that no
    ''' external resources are fetched during Load. It then finds the add element with the given
    ''' key, sets its value attribute and saves the file. There is no error handling here, so a
    ''' missing appSettings node, key or value attribute raises to the caller. When the method does
    ''' return, it returns True.
    ''' </summary>
    Private Function WriteConfig(ByVal strkey As String, ByVal keyvalue As String) As Boolean
        Dim configDoc As XmlDocument = New XmlDocument()
        configDoc.XmlResolver = Nothing
        configDoc.Load(Application.ExecutablePath & ".config")
        Dim rootNode As XmlNode
        rootNode = configDoc.SelectSingleNode("/configuration/appSettings")
        rootNode = rootNode.SelectSingleNode("//add[@key='" & strkey & "']")
        rootNode.Attributes("value").Value = keyvalue
        configDoc.Save(Application.ExecutablePath & ".config")
        WriteConfig = True
    End Function

    ''' <summary>
    ''' Resets every VIP_Config-backed field first, so a missing row or a failed query leaves known
    ''' defaults rather than stale values. It then reads the row with ListNo=1: flag columns above
    ''' zero become True, NULL numbers become 0 and NULL strings stay "". GetLockIFInform is called
    ''' only on the success path, so an error here also leaves the lock fields untouched.
    ''' </summary>
    Public Sub GetVTRoomConfigDB(ByVal p_blnKeyFlg As Boolean)
        On Error GoTo halaDT
        Me.m_DBintCardTypeID = 0
        Me.m_DBblnCanInputVipNo = False
        Me.m_DBblnScoreAutoReader = False
        Me.m_DBblnBalanceMsgFlg = False
        Me.m_DBfltBalanceValue = 0
        ' 10000 stands until a non-NULL VIPAppVerNo column is read.
        Me.m_lngVIPAppNewVerListNo = 10000
        Me.m_strAutoUpdateWebUrl = ""

        Me.m_DBfltBalanceChainValue = 0
        Me.m_DBfltBalanceVTypeValue = 0
        Me.m_strSMS_KeyNo = ""
        Me.m_strSMS_KeyPwd = ""
        Me.m_strSMS_Suffix = ""
        Me.m_blnSMS_UseFlg = False
        Me.m_DBblnNewVIPStateDefNoOK = False
        Me.m_DBblnAutoCreateVipNo = False
        Me.m_DBblnCanRemotePayVIP = False
        Me.m_DBblnCanTelMoreVip = False
        Me.m_fltIntegralCashRate = 0
        Me.m_DBblnNewVIPAutoSendPswdSMS = False

        sqlstr = "Select * From VIP_Config Where ListNo=1"
        mds = GetDateSet(sqlstr, p_blnKeyFlg)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Card_Type")) Then
                        ' Assigning the column's Object value to an Integer uses late-bound
                        ' conversion. A value that cannot convert jumps to the handler, leaving
                        ' the remaining fields at their reset defaults.
                        Me.m_DBintCardTypeID = mds.Tables(0).Rows(0).Item("Card_Type")
                    Else
                        Me.m_DBintCardTypeID = 0
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ScoreCanInputNo")) Then
                        ' The comparison with 0 is late-bound. A stored 2 sets the flag True,
                        ' while 0 leaves the reset False.
                        If mds.Tables(0).Rows(0).Item("ScoreCanInputNo") > 0 Then
                            Me.m_DBblnCanInputVipNo = True
                        End If
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ScoreAutoReader")) Then
                        If mds.Tables(0).Rows(0).Item("ScoreAutoReader") > 0 Then
                            Me.m_DBblnScoreAutoReader = True
                        End If
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("BalanceMsgFlg")) Then
                        If mds.Tables(0).Rows(0).Item("BalanceMsgFlg") > 0 Then
                            Me.m_DBblnBalanceMsgFlg = True
                        End If
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("BalanceValue")) Then
                        Me.m_DBfltBalanceValue = mds.Tables(0).Rows(0).Item("BalanceValue")
                    Else
                        Me.m_DBfltBalanceValue = 0
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIPAppVerNo")) Then
                        Me.m_lngVIPAppNewVerListNo = mds.Tables(0).Rows(0).Item("VIPAppVerNo")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("AutoUpdateWebUrl")) Then
                        Me.m_strAutoUpdateWebUrl = mds.Tables(0).Rows(0).Item("AutoUpdateWebUrl")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SMS_KeyNo")) Then
                        Me.m_strSMS_KeyNo = mds.Tables(0).Rows(0).Item("SMS_KeyNo")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SMS_KeyPwd")) Then
                        Me.m_strSMS_KeyPwd = mds.Tables(0).Rows(0).Item("SMS_KeyPwd")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SMS_Suffix")) Then
                        Me.m_strSMS_Suffix = mds.Tables(0).Rows(0).Item("SMS_Suffix")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SMS_UseFlg")) Then
                        If mds.Tables(0).Rows(0).Item("SMS_UseFlg") > 0 Then
                            Me.m_blnSMS_UseFlg = True
                        End If
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("NewVIPStateNoOk")) Then
                        If mds.Tables(0).Rows(0).Item("NewVIPStateNoOk") > 0 Then
                            Me.m_DBblnNewVIPStateDefNoOK = True
                        End If
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("AutoCreateVipNo")) Then
                        If mds.Tables(0).Rows(0).Item("AutoCreateVipNo") > 0 Then
                            Me.m_DBblnAutoCreateVipNo = True
                        End If
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("CanRemotePayVIP")) Then
                        If mds.Tables(0).Rows(0).Item("CanRemotePayVIP") > 0 Then
                            Me.m_DBblnCanRemotePayVIP = True
                        End If
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("IntegralCashRate")) Then
                        Me.m_fltIntegralCashRate = mds.Tables(0).Rows(0).Item("IntegralCashRate")
                    Else
                        Me.m_fltIntegralCashRate = 0
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("CanTelMoreVip")) Then
                        If mds.Tables(0).Rows(0).Item("CanTelMoreVip") > 0 Then
                            Me.m_DBblnCanTelMoreVip = True
                        End If
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("NewVIPAutoSendPswdSMS")) Then
                        If mds.Tables(0).Rows(0).Item("NewVIPAutoSendPswdSMS") > 0 Then
                            Me.m_DBblnNewVIPAutoSendPswdSMS = True
                        End If
                    End If

                End If
            End If
            ' Clear removes the rows from every table of the reused DataSet before GetLockIFInform
            ' assigns it again.
            mds.Clear()
        End If
        Me.GetLockIFInform(p_blnKeyFlg)
        Exit Sub
halaDT:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Builds one UPDATE for the ListNo=1 row and returns the result of RunCommSql, or False if
    ''' building the statement fails. VIPAppVerNo, AutoUpdateWebUrl and the chain, type and current
    ''' balance fields are not written. For example, card type 2, all flags off and balance 0.5 give
    ''' a statement that starts "Update VIP_Config Set Card_Type=2, ScoreCanInputNo=0,
    ''' ScoreAutoReader=0, BalanceMsgFlg=0, BalanceValue=0.5,".
    ''' </summary>
    Public Function SaveVTRoomConfigDB(ByVal p_blnKeyFlg As Boolean) As Boolean
        On Error GoTo halaErr
        SaveVTRoomConfigDB = False
        sqlstr = "Update VIP_Config Set Card_Type=" & Trim(Me.m_DBintCardTypeID.ToString()) & ","
        If Me.m_DBblnCanInputVipNo Then
            sqlstr = sqlstr & " ScoreCanInputNo=1,"
        Else
            sqlstr = sqlstr & " ScoreCanInputNo=0,"
        End If
        If Me.m_DBblnScoreAutoReader Then
            sqlstr = sqlstr & " ScoreAutoReader=1,"
        Else
            sqlstr = sqlstr & " ScoreAutoReader=0,"
        End If
        If Me.m_DBblnBalanceMsgFlg Then
            sqlstr = sqlstr & " BalanceMsgFlg=1,"
        Else
            sqlstr = sqlstr & " BalanceMsgFlg=0,"
        End If
        ' The number is written with the invariant culture, so the decimal separator is always a
        ' period.
        sqlstr = sqlstr & " BalanceValue=" & Trim(Me.m_DBfltBalanceValue.ToString(System.Globalization.CultureInfo.InvariantCulture)) & ","

        ' Text values are trimmed, and each apostrophe is doubled so it stays inside the quoted
        ' literal. For example, it's is written as 'it''s'.
        sqlstr = sqlstr & " SMS_KeyNo='" & Replace(Trim(Me.m_strSMS_KeyNo), "'", "''") & "',"
        sqlstr = sqlstr & " SMS_KeyPwd='" & Replace(Trim(Me.m_strSMS_KeyPwd), "'", "''") & "',"
        sqlstr = sqlstr & " SMS_Suffix='" & Replace(Trim(Me.m_strSMS_Suffix), "'", "''") & "',"
        If Me.m_blnSMS_UseFlg Then
            ' This is the last item that follows a trailing comma. Each later item starts with its
            ' own comma, so the order of the branches below can change without breaking the list.
            sqlstr = sqlstr & " SMS_UseFlg=1"
        Else
            sqlstr = sqlstr & " SMS_UseFlg=0"
        End If
        If Me.m_DBblnAutoCreateVipNo Then
            sqlstr = sqlstr & ",AutoCreateVipNo=1"
        Else
            sqlstr = sqlstr & ",AutoCreateVipNo=0"
        End If
        If Me.m_DBblnCanRemotePayVIP Then
            sqlstr = sqlstr & ",CanRemotePayVIP=1"
        Else
            sqlstr = sqlstr & ",CanRemotePayVIP=0"
        End If
        If Me.m_DBblnCanTelMoreVip Then
            sqlstr = sqlstr & ",CanTelMoreVip=1"
        Else
            sqlstr = sqlstr & ",CanTelMoreVip=0"
        End If
        If Me.m_DBblnNewVIPAutoSendPswdSMS Then
            sqlstr = sqlstr & ",NewVIPAutoSendPswdSMS=1"
        Else
            sqlstr = sqlstr & ",NewVIPAutoSendPswdSMS=0"
        End If
        If Me.m_DBblnNewVIPStateDefNoOK Then
            ' Both branches end with IntegralCashRate, written in invariant format, and the
            ' ListNo=1 filter, so exactly one of them completes the statement.
            sqlstr = sqlstr & ",NewVIPStateNoOk=1,IntegralCashRate=" & Trim(Me.m_fltIntegralCashRate.ToString(System.Globalization.CultureInfo.InvariantCulture)) & " Where ListNo=1"
        Else
            sqlstr = sqlstr & ",NewVIPStateNoOk=0,IntegralCashRate=" & Trim(Me.m_fltIntegralCashRate.ToString(System.Globalization.CultureInfo.InvariantCulture)) & " Where ListNo=1"
        End If
        SaveVTRoomConfigDB = RunCommSql(sqlstr, p_blnKeyFlg, False)
        Exit Function
halaErr:
        Err.Clear()
    End Function
    ''' <summary>
    ''' Resets the five lock fields and then reads the Room_LockIFConfig row with List_No=1. It
    ''' returns True even when no row exists, and False only when an error occurs. A NULL
    ''' strLockType becomes "", whereas a missing row leaves the reset "0".
    ''' </summary>
    Public Function GetLockIFInform(ByVal p_blnKeyFlg As Boolean) As Boolean
        On Error GoTo halaErr
        GetLockIFInform = False
        Me.m_lngComBaudRate = 9600
        Me.m_strServerUserName = ""
        Me.m_strServerUserPswd = ""
        Me.m_strRoomNoHeader = ""
        Me.m_strLockType = "0"
        sqlstr = "Select * From Room_LockIFConfig Where List_No=1"
        mds = GetDateSet(sqlstr, p_blnKeyFlg)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim lngRecCount As Integer = mds.Tables(0).Rows.Count
                If lngRecCount > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("lngComBaudRate")) Then
                        ' The column's Object value is converted late-bound into the Long field. A
                        ' value that does not fit jumps to the handler.
                        Me.m_lngComBaudRate = mds.Tables(0).Rows(0).Item("lngComBaudRate")
                    Else
                        Me.m_lngComBaudRate = 9600
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("strServerUserName")) Then
                        Me.m_strServerUserName = mds.Tables(0).Rows(0).Item("strServerUserName")
                    Else
                        Me.m_strServerUserName = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("strServerUserPswd")) Then
                        Me.m_strServerUserPswd = mds.Tables(0).Rows(0).Item("strServerUserPswd")
                    Else
                        Me.m_strServerUserPswd = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("strRoomNoHeader")) Then
                        Me.m_strRoomNoHeader = mds.Tables(0).Rows(0).Item("strRoomNoHeader")
                    Else
                        Me.m_strRoomNoHeader = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("strLockType")) Then
                        Me.m_strLockType = mds.Tables(0).Rows(0).Item("strLockType")
                    Else
                        Me.m_strLockType = ""
                    End If
                End If
            End If
            mds.Clear()
        End If
        GetLockIFInform = True
        Exit Function
halaErr:
        ' mds is checked before Clear so that the handler itself cannot raise when the query
        ' produced no DataSet.
        If Not mds Is Nothing Then mds.Clear()
        Err.Clear()
    End Function

    ''' <summary>
    ''' Writes the five lock fields back to the List_No=1 row. The baud rate is written as plain
    ''' integer text, the strings are trimmed with apostrophes doubled, and the method returns
    ''' RunCommSql's result, or False on an error.
    ''' </summary>
    Public Function SaveLockIFInform(ByVal p_blnKeyFlg As Boolean) As Boolean
        On Error GoTo halaErr
        SaveLockIFInform = False
        sqlstr = "Update Room_LockIFConfig Set lngComBaudRate=" & Trim(Me.m_lngComBaudRate.ToString())
        sqlstr = sqlstr & ",strServerUserName='" & Replace(Trim(Me.m_strServerUserName), "'", "''") & "'"
        sqlstr = sqlstr & ",strServerUserPswd='" & Replace(Trim(Me.m_strServerUserPswd), "'", "''") & "'"
        sqlstr = sqlstr & ",strRoomNoHeader='" & Replace(Trim(Me.m_strRoomNoHeader), "'", "''") & "'"
        sqlstr = sqlstr & ",strLockType='" & Replace(Trim(Me.m_strLockType), "'", "''") & "'"
        sqlstr = sqlstr & " Where List_No=1"
        SaveLockIFInform = RunCommSql(sqlstr, p_blnKeyFlg, False)
        Exit Function
halaErr:
        Err.Clear()
    End Function
    ''' <summary>
    ''' Depends on m_strLocalChainNo from LoadConfigParam; if that field is unset, Trim makes it ""
    ''' and the query looks for Chain_No=''. Both flags are reset to False and set True only for
    ''' values above zero. When the query returns Nothing, the method leaves early with both flags
    ''' False.
    ''' </summary>
    Public Sub GetLocalChainConfig(ByVal p_blnKeyFlg As Boolean)
        On Error GoTo halaDT
        Me.m_blnUseStockFlag = False
        Me.m_blnCustomFlg = False
        sqlstr = "Select StockFlag,CustomFlg From Chain_Infor Where Chain_No='" & Replace(Trim(Me.m_strLocalChainNo), "'", "''") & "'"
        mds = GetDateSet(sqlstr, p_blnKeyFlg)
        If mds Is Nothing Then Return
        If mds.Tables.Count > 0 Then
            Dim lngRecCount As Integer = mds.Tables(0).Rows.Count
            If lngRecCount > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("StockFlag")) Then
                    If mds.Tables(0).Rows(0).Item("StockFlag") > 0 Then
                        Me.m_blnUseStockFlag = True
                    End If
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("CustomFlg")) Then
                    If mds.Tables(0).Rows(0).Item("CustomFlg") > 0 Then
                        Me.m_blnCustomFlg = True
                    End If
                End If
            End If
        End If
        mds.Clear()
        Exit Sub
halaDT:
        If Not mds Is Nothing Then mds.Clear()
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Maps a report ID to a page name under a fixed base address. For example, 1 gives
    ''' product.asp, 3 gives product_2.asp, and 0, 6 or any ID outside 0 to 6 gives index.asp.
    ''' </summary>
    Public Function GetReportHeadTemp(ByVal p_intReportID As Integer) As String
        On Error GoTo halaErr
        Dim strTemp, strURL1 As String
        strURL1 = "http://www.vendor-site.example/"
        ' This default covers every ID that matches none of the branches below, such as -1 or 7.
        strTemp = strURL1 & "index.asp"
        If p_intReportID = 0 Then
            strTemp = strURL1 & "index.asp"
        ElseIf p_intReportID = 1 Then
            strTemp = strURL1 & "product.asp"
        ElseIf p_intReportID = 2 Then
            strTemp = strURL1 & "product_1.asp"
        ElseIf p_intReportID = 3 Then
            strTemp = strURL1 & "product_2.asp"
        ElseIf p_intReportID = 4 Then
            strTemp = strURL1 & "product_3.asp"
        ElseIf p_intReportID = 5 Then
            strTemp = strURL1 & "product_4.asp"
        ElseIf p_intReportID = 6 Then
            strTemp = strURL1 & "index.asp"
        End If
        GetReportHeadTemp = strTemp
        Exit Function
halaErr:
        Err.Clear()
    End Function

End Class
