' Shows the transfer state of each web-enabled chain row in Chain_Infor as a coloured list, with a
' combo box to filter to one chain. On load, InitBasic fills the combo, two parameter flags decide
' whether it can be used, and for data source type 0 RefreshReport fills the list straight away.
' RefreshReport runs again from Button1, Button2 hands the filled ListView to a print setup form,
' and Button3 closes the form. Both loaders reuse the mds dataset and sqlstr variables and show a
' wait panel while the query runs.
Imports System.Data.SqlClient
Imports DevComponents.DotNetBar

Public Class frmGPReportChainState

    Private Sub frmGPReportChainState_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        InitBasic()
        ' The filter can only be changed when both m_blnIsAllChain and m_blnReportCanSelChain are
        ' True; otherwise it stays locked on the "<所有>" default set by InitBasic.
        If main_ParamList.m_blnIsAllChain = True Then
            If main_ParamList.m_blnReportCanSelChain = True Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If
        ' For any other data source type the list starts empty until Button1 is pressed.
        If main_ParamList.m_intDataSourceType = 0 Then 'SqlServer=0 ,FoxPro=1 
            RefreshReport()
        End If
    End Sub
    ''' <summary>
    ''' Sizes follow the form's current size, so the controls grow and shrink with the window.
    ''' </summary>
    Private Sub ReSizeForm()

        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width

        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10

    End Sub

    Private Sub frmGPReportChainState_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ReSizeForm()
    End Sub

    Private Sub InitBasic()
        ' Any error closes the wait panel and is silently cleared, leaving the combo with whatever
        ' items were already added.
        On Error GoTo L0
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        Dim i As Long, j As Long
        Dim strDisplay As String
        ComboBox1.Items.Clear()
        '分店
        ComboBox1.Items.Add("<所有>")
        ' Every item uses the "No|Name" format, because RefreshReport takes the text before the
        ' first "|" as the chain number.
        strDisplay = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(strDisplay)
        sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
        ' The selected chain is excluded here because it was already added as the second item, so
        ' it is not listed twice; single quotes are doubled for the SQL literal.
        sqlstr = sqlstr & " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "' And Web_Enabled>0"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    i = i - 1
                    For j = 0 To i
                        If Not IsDBNull(mds.Tables(0).Rows(j)("ItemNo")) Then
                            strDisplay = Trim(mds.Tables(0).Rows(j)("ItemNo").ToString)
                        Else
                            strDisplay = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j)("ItemText")) Then
                            strDisplay = strDisplay & "|" & Trim(mds.Tables(0).Rows(j)("ItemText").ToString)
                        Else
                            strDisplay = strDisplay & "|"
                        End If
                        ComboBox1.Items.Add(strDisplay)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' The default shows all chains.
        ComboBox1.Text = "<所有>"
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    Private Sub RefreshReport()
        ' Any error closes the wait panel and is reported to the user, leaving whatever rows were
        ' already added.
        On Error GoTo L0
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        Dim i As Long, j As Long
        Dim strKey As String
        Dim nodX As ListViewItem
        Dim m_dateWeb_Date As Date
        Dim m_dateServerTime As Date
        Dim m_dateHotelDate As Date
        Dim k As Integer
        Dim intLastItemIndex As Integer = 0

        ' The selected row's index is kept so the same position can be selected again after the
        ' list is rebuilt.
        If ListView1.SelectedItems.Count > 0 Then
            intLastItemIndex = ListView1.SelectedItems.Item(0).Index
        End If

        ListView1.Items.Clear()
        strKey = Trim(ComboBox1.Text)
        If strKey <> ("<所有>") Then
            ' For example, "A01|East" gives position 4, so Mid keeps "A01"; text without "|" gives
            ' an empty key, which means no chain filter.
            i = InStr(strKey, "|")
            If i > 0 Then
                strKey = Mid(strKey, 1, i - 1)
            Else
                strKey = ""
            End If
        End If
        sqlstr = "Select Chain_No,Chain_Name,Web_State,Web_Date,HotelDate,GetDate() As ServerTime From Chain_Infor Where Web_Enabled>0"
        If Trim(strKey) <> "" And Trim(strKey) <> "<所有>" Then
            sqlstr = sqlstr & " And Chain_No='" & Replace(Trim(strKey), "'", "''") & "'"
        End If
        sqlstr = sqlstr & " Order By Chain_No ASC"
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True)
        strKey = Space(8)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    i = i - 1
                    For j = 0 To i
                        If Not IsDBNull(mds.Tables(0).Rows(j)("Chain_No")) Then
                            ' Unlike InitBasic, a null Chain_Name adds no "|", so the row shows
                            ' only the number.
                            strKey = mds.Tables(0).Rows(j)("Chain_No")
                        Else
                            strKey = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j)("Chain_Name")) Then
                            strKey = strKey & "|" & mds.Tables(0).Rows(j)("Chain_Name")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j)("Web_State")) Then
                            k = mds.Tables(0).Rows(j)("Web_State")
                        Else
                            k = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j)("Web_Date")) Then
                            m_dateWeb_Date = mds.Tables(0).Rows(j)("Web_Date")
                        Else
                            ' Null dates fall back to 2001-01-01, which also makes a null Web_Date
                            ' count as stale in the check below.
                            m_dateWeb_Date = CDate("2001-01-01")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j)("HotelDate")) Then
                            m_dateHotelDate = mds.Tables(0).Rows(j)("HotelDate")
                        Else
                            m_dateHotelDate = CDate("2001-01-01")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j)("ServerTime")) Then
                            m_dateServerTime = mds.Tables(0).Rows(j)("ServerTime")
                        Else
                            m_dateServerTime = CDate("2001-01-01")
                        End If
                        ' A state older than five minutes is treated as stopped. For example, with
                        ' ServerTime 10:00 the cutoff is 09:55: a Web_Date of 09:54 forces k to 0,
                        ' while 09:56 keeps the stored state. Only the date part of Web_Date is
                        ' shown.
                        m_dateServerTime = m_dateServerTime.AddMinutes(-5)
                        If m_dateServerTime > m_dateWeb_Date Then
                            k = 0
                        End If
                        'WebState=0 停止
                        'WebState=1 传数
                        'WebState=2 完成
                        'WebState=3 错误
                        nodX = New ListViewItem
                        nodX.Text = Trim(strKey)
                        nodX.SubItems.Add(Format(m_dateWeb_Date, "yyyy-MM-dd"))
                        nodX.SubItems.Add(Format(m_dateHotelDate, "yyyy-MM-dd"))
                        ' States 1 and 2 are shown on white and 3 on LightSalmon. Any other value,
                        ' including the forced 0, is shown as "停止" on NavajoWhite.
                        Select Case k
                            Case 1
                                nodX.SubItems.Add("传输")
                                nodX.BackColor = System.Drawing.Color.White
                            Case 2
                                nodX.SubItems.Add("完成")
                                nodX.BackColor = System.Drawing.Color.White
                            Case 3
                                nodX.SubItems.Add("错误")
                                nodX.BackColor = System.Drawing.Color.LightSalmon
                            Case Else
                                nodX.SubItems.Add("停止")
                                nodX.BackColor = System.Drawing.Color.NavajoWhite
                        End Select
                        ListView1.Items.Add(nodX)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' The old index is selected again only if it is still within the new row count, for
        ' example after filtering down to a single chain.
        If ListView1.Items.Count > intLastItemIndex Then
            ListView1.Items.Item(intLastItemIndex).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        ' Unlike InitBasic, a failure here is shown to the user before the error is cleared.
        MsgBox("获取分店状态失败:" & Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frmX As frmListViewPrintSet
        frmX = New frmListViewPrintSet
        ' The print form gets the live ListView rather than a copy, and the current combo text
        ' becomes the subtitle; the form is disposed once its modal dialog closes.
        frmX.m_objListView = ListView1
        frmX.m_strReportTitle = "分店传输软件运行状态"
        frmX.m_strReportSubTitle = "分店:" & Trim(ComboBox1.Text)
        frmX.ShowDialog()
        frmX.Dispose()
        frmX = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Refreshing re-reads the combo text, so a new filter choice only takes effect when this
        ' button is pressed.
        RefreshReport()
    End Sub

End Class
