Imports System.Reflection

''' <summary>
''' The program as its start runs it, for the tests: the settings loaded, the login dialog frmLoad
''' answered as an operator would, and frmMain - the program's own main form, its default instance.
''' Call everything inside Ui.Run.
''' </summary>
Public NotInheritable Class Session

    Public Shared ReadOnly Property Main As frmMain
        Get
            Return VipApp.My.MyProject.Forms.frmMain
        End Get
    End Property

    ''' <summary>
    ''' Starts the data host, loads the settings as frmMain's start does, and answers frmLoad with
    ''' the user and the passwords in turn (each wrong one is refused by a message box), then closes
    ''' the dialog if it is still open. Returns frmLoad's own verdict.
    ''' </summary>
    Public Shared Function Login(ByVal user As String, ByVal ParamArray passwords As String()) As Boolean
        DataHost.EnsureStarted()
        LoadSettings()
        AnswerLogin(user, passwords)
        Dim frm As New frmLoad
        frm.ShowDialog()
        Dim blnOk As Boolean = frm.m_blnUpdateFlag
        frm.Dispose()
        If blnOk Then main_ParamList.GetVTRoomConfigDB(False)
        Return blnOk
    End Function

    ''' <summary>
    ''' The program's start, behind its licence check: the settings, frmMain's own LoginUser (frmLoad
    ''' answered with the user and password), then what frmMain_Load does once the licence check has
    ''' passed - StartServerChin, the log row, RefreshUserLimit (rights and menus). frmMain is shown
    ''' without its Load handler (that is the start, whose licence check refuses here), since MDI
    ''' children only open in a visible main window. Open forms of an earlier test are closed first.
    ''' </summary>
    Public Shared Sub Start(Optional ByVal user As String = "admin", Optional ByVal password As String = "admin")
        DataHost.EnsureStarted()
        For Each f As Form In Main.MdiChildren
            f.Close()
        Next
        If Not Main.Visible Then
            Dim load As MethodInfo = GetType(frmMain).GetMethod("frmMain_Load", BindingFlags.NonPublic Or BindingFlags.Instance)
            If load IsNot Nothing Then GetType(Form).GetEvent("Load").RemoveEventHandler(Main, [Delegate].CreateDelegate(GetType(EventHandler), Main, load))
            Main.Show()
        End If
        LoadSettings()
        AnswerLogin(user, {password})
        Assert.True(CBool(CallMain("LoginUser")), "login refused")
        CallMain("StartServerChin")
        WriteUsedInform(False, "登录系统..")
        CallMain("RefreshUserLimit")
    End Sub

    ''' <summary>
    ''' The settings, as the start loads them; the program's folder (its data files beside the exe)
    ''' is the tests' own folder, where the build puts them, not the test host's.
    ''' </summary>
    Private Shared Sub LoadSettings()
        main_ParamList.LoadParamInfor()
        main_ParamList.m_strAppPath = AppDomain.CurrentDomain.BaseDirectory
    End Sub

    Private Shared Sub AnswerLogin(ByVal user As String, ByVal passwords As String())
        Dim tries As Integer = 0
        Ui.OnShown(Of frmLoad)(Function(f)
                                   If f.ComboBox3.Items.Count = 0 Then Return False
                                   If tries < passwords.Length Then
                                       f.ComboBox1.Text = user
                                       f.TextBox1.Text = passwords(tries)
                                       tries += 1
                                       f.ButtonX1.PerformClick()
                                       Return Not f.Visible
                                   End If
                                   f.ButtonX2.PerformClick()
                                   Return True
                               End Function)
    End Sub

    ''' <summary>Clicks one of frmMain's menu items or toolbar buttons by its name (Friend, so not late-bound).</summary>
    Public Shared Sub ClickMenu(ByVal itemName As String)
        Dim item As PropertyInfo = GetType(frmMain).GetProperty(itemName, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        CType(item.GetValue(Main), ToolStripItem).PerformClick()
    End Sub

    ''' <summary>The open form of type T (an MDI child or a dialog), or Nothing.</summary>
    Public Shared Function OpenForm(Of T As Form)() As T
        For Each f As Form In Application.OpenForms
            If TypeOf f Is T Then Return CType(f, T)
        Next
        For Each f As Form In Main.MdiChildren
            If TypeOf f Is T Then Return CType(f, T)
        Next
        Return Nothing
    End Function

    ''' <summary>The rows of a list as their texts (item text, then each subitem).</summary>
    Public Shared Function Rows(ByVal lv As ListView) As List(Of String())
        Dim result As New List(Of String())
        For Each item As ListViewItem In lv.Items
            result.Add(item.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text).ToArray())
        Next
        Return result
    End Function

    ''' <summary>Calls a private member of frmMain, as its own code does.</summary>
    Public Shared Function CallMain(ByVal name As String, ParamArray args As Object()) As Object
        Return GetType(frmMain).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, args)
    End Function
End Class
