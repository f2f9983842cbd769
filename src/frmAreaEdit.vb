''' <summary>
''' Adds or edits one Area_Infor area. The caller sets the public fields before showing it.
''' </summary>
Public Class frmAreaEdit
    Public m_strAreaNo As String        '区域编号
    Public m_strAreaName As String      '区域名称
    Public m_strAreaSF As String        '省份
    Public m_strAreaDQ As String        '地区
    Public m_strAreaCS As String        '城市
    Public m_strItemValue As String     '所属级别
    Public m_strAreaVal As String       '管理费比例
    ''' <summary>
    ''' Load sets this False; only a successful save in Button1_Click sets it True, and the caller
    ''' reads it after ShowDialog returns.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean '判断是否更新
    Public m_blnNewFlag As Boolean  '判断是否新加

    Private Sub frmAreaEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F1 saves and Esc cancels through the buttons' handlers.
        If e.KeyCode = Keys.F1 Then
            Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmAreaEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '加载主窗体图标
        SetFormIcon(Me)
        TextBox1.Text = Trim(m_strAreaNo)
        TextBox2.Text = Trim(m_strAreaName)
        ' The fee rate arrives as text; the caller passes "0" for a new area.
        TextBox3.Text = Trim(m_strAreaVal)
        ' The area number is the key Chain_Infor.Area_No holds, so it is entered only for a new area.
        TextBox1.Enabled = m_blnNewFlag
        ' Fills the four lists and selects the area's current values in them.
        Call InitBasic()
        m_blnUpdateFlag = False
    End Sub

    ''' <summary>
    ''' Province, region, city and level come from Pmbasic_Inform as FrmReportChainTJHZ reads them;
    ''' each list starts with an empty entry and keeps the area's own value even if it is gone.
    ''' </summary>
    Private Sub InitBasic()
        ' Any error jumps to L0, leaving the lists filled only as far as they got.
        On Error GoTo L0
        ' The three arrays are parallel: index k pairs a list, its Basic_Type and the area's
        ' current value, so their orders must match.
        Dim objBoxes() As ComboBox = {ComboBox1, ComboBox2, ComboBox3, ComboBox4}
        Dim strTypes() As String = {"省份", "地区", "城市", "所属级别"}
        Dim strValues() As String = {m_strAreaSF, m_strAreaDQ, m_strAreaCS, m_strItemValue}
        Dim a As Long, i As Long, k As Integer
        Dim strTemp As String

        For k = 0 To 3
            objBoxes(k).Items.Clear()
            ' The leading empty entry lets an area be saved with no province, region, city or
            ' level.
            objBoxes(k).Items.Add("")
        Next
        sqlstr = "Select Basic_Type,Item_Value From Pmbasic_Inform Where Basic_Type='省份' Or Basic_Type='地区' Or Basic_Type='城市' Or Basic_Type='所属级别'"
        sqlstr = sqlstr & " Order By Basic_Type,Item_Value"
        mds = GetDateSet(sqlstr, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                a = mds.Tables(0).Rows.Count - 1
                For i = 0 To a
                    If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Value")) Then
                        strTemp = Trim(mds.Tables(0).Rows(i)("Item_Value"))
                        ' IndexOf maps the row's type to its list; a type not among the four gives
                        ' -1 and is skipped.
                        k = Array.IndexOf(strTypes, Trim(mds.Tables(0).Rows(i)("Basic_Type").ToString))
                        If k >= 0 Then objBoxes(k).Items.Add(strTemp)
                    End If
                Next
            End If
            mds.Clear()
        End If
        For k = 0 To 3
            strTemp = Trim(strValues(k))
            ' A value no longer in Pmbasic_Inform is added back so the area keeps it; an empty
            ' value is already there from the first entry and is not added twice.
            If Not objBoxes(k).Items.Contains(strTemp) Then objBoxes(k).Items.Add(strTemp)
            objBoxes(k).Text = strTemp
        Next
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Function SaveItem() As Boolean
        ' On an error the message is shown and the function returns what SaveItem held at that
        ' point, False unless the save had already succeeded.
        On Error GoTo L0
        Dim dblVal As Double
        Dim strAreaNo As String
        Dim strAreaName As String

        SaveItem = False
        strAreaNo = Trim(TextBox1.Text)
        strAreaName = Trim(TextBox2.Text)
        ' Val keeps only the leading number, as the other rate boxes do: "" saves 0.
        dblVal = Val(TextBox3.Text)

        '检查数据的有效性
        If strAreaNo = "" Then
            MsgBox("请输入区域编号！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If strAreaName = "" Then
            MsgBox("请输入区域名称！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If

        '检查是否有相同的编号或名称; the area being edited does not count
        If m_blnNewFlag = True Then
            ' For a new area both number and name must be unused; for example, adding 03 fails if
            ' area 03 exists or another area already has the name.
            sqlstr = "Select Area_No From Area_Infor Where (Area_No=? Or Area_Name=?)"
            mds = GetDateSet(sqlstr, New Object() {strAreaNo, strAreaName}, True)
        Else
            ' When editing, the number cannot change, so only the name is checked, against areas
            ' other than this one; keeping the area's own name passes.
            sqlstr = "Select Area_No From Area_Infor Where Area_Name=? And Area_No<>?"
            mds = GetDateSet(sqlstr, New Object() {strAreaName, strAreaNo}, True)
        End If
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    ' The dataset is cleared before leaving early, as it is on the normal path.
                    mds.Clear()
                    MsgBox("已经存在销售区域 " & strAreaNo & "|" & strAreaName & " 的信息！", MsgBoxStyle.Exclamation, "提示")
                    Exit Function
                End If
            End If
            mds.Clear()
        End If

        If m_blnNewFlag = True Then
            ' Both statements put Area_No last, so one parameter array serves both: it fills a
            ' column in the insert and is the key in the update.
            sqlstr = "Insert Into Area_Infor(Area_Name,Area_SF,Area_DQ,Area_CS,Item_Value,Area_Val,Area_No) Values(?,?,?,?,?,?,?)"
        Else
            sqlstr = "Update Area_Infor Set Area_Name=?,Area_SF=?,Area_DQ=?,Area_CS=?,Item_Value=?,Area_Val=? Where Area_No=?"
        End If
        ' The lists' Text is saved, so whatever each list shows is stored, including an empty
        ' entry.
        SaveItem = RunCommSql(sqlstr, New Object() {strAreaName, Trim(ComboBox1.Text), Trim(ComboBox2.Text), Trim(ComboBox3.Text), _
                Trim(ComboBox4.Text), dblVal, strAreaNo}, True, False)
        If SaveItem Then
            ' The log is written only after the statement succeeds, naming whether it was an add
            ' or an edit.
            Call WriteUsedInform(False, IIf(m_blnNewFlag, "添加", "修改") & "销售区域:" & strAreaNo & "|" & strAreaName)
        End If
        Exit Function
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' On a failed save the form stays open with the input kept, and the flag stays False.
        If SaveItem() Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
