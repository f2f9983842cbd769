' Shows a report pairing chains with the OfChainNo entries listed for them in Chain_OfList, with
' chain names from Chain_Infor, in a ListView that can be printed. On load the chain selector is
' enabled only when both parameter flags allow it. InitBasic then fills it with an all-entries
' choice, the current chain and, when enabled, the other chains. RefreshReport queries using the
' chain picked there. RefreshReport runs at load only for data source type 0; otherwise Button1
' triggers it. Both loaders reuse the shared sqlstr and mds and close their wait indicator on
' success and on error.
Option Explicit On
Imports VipApp.mdlPublic
Public Class frmReportChainOfList
    Private Sub frmReportChainOfList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)

        ' The selector can be used only when both m_blnIsAllChain and m_blnReportCanSelChain are
        ' True; any other combination locks it to the current chain.
        If main_ParamList.m_blnIsAllChain = True Then
            If main_ParamList.m_blnReportCanSelChain = True Then
                ComboBox1.Enabled = True
            Else
                ComboBox1.Enabled = False
            End If
        Else
            ComboBox1.Enabled = False
        End If
        ' Must run after the Enabled state is set, because InitBasic skips the chain query when
        ' the selector is disabled.
        Call InitBasic()

        ' For other data source types the list stays empty until Button1 is clicked.
        If main_ParamList.m_intDataSourceType = 0 Then
            RefreshReport()
        End If
    End Sub
    Private Sub ReSizeForm()
        ' Fixed offsets keep the group boxes inside the form and leave a bottom margin under
        ' GroupBox2; the ListView is inset slightly within GroupBox2.
        GroupBox1.Width = Me.Width - 7
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10

    End Sub
    Private Sub frmReportConsumeChain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub
    ''' <summary>
    ''' Selector entries take the form "number|name", which RefreshReport later splits on the first
    ''' "|".
    ''' </summary>
    Private Sub InitBasic()
        Dim i As Long
        Dim j As Long
        Dim strValue As String
        Dim strTemp As String
        On Error GoTo ErrHand
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ComboBox1.Items.Clear()
        ' The all-entries marker comes first, then the current chain, so the current chain is
        ' listed even when the query returns nothing or fails.
        ComboBox1.Items.Add("<所有>")
        strTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(strTemp)
        ' A locked selector needs only the current chain, so the remote query is skipped.
        If ComboBox1.Enabled = False Then
            strTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
            ComboBox1.Text = strTemp
            UcWaiterFor1.CloseWaitFor()
            Exit Sub
        End If
        sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
        ' The current chain is excluded because it was already added above; single quotes are
        ' doubled so a chain number containing one stays inside the SQL literal.
        sqlstr = sqlstr & " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " Order By IdTemp,Chain_No"
        mds = GetDateSet(sqlstr, True)

        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                ' Rows.Count becomes the last index for the loop; zero rows leave the selector
                ' unchanged.
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    i = i - 1
                    For j = 0 To i
                        If IsDBNull(mds.Tables(0).Rows(j).Item("Basic_Type")) = False Then
                            strValue = Trim(mds.Tables(0).Rows(j).Item("Basic_Type"))
                        Else
                            strValue = ""
                        End If
                        ' Only rows whose Basic_Type equals the constant label set in the query
                        ' are added; a null becomes "" and is skipped.
                        Select Case strValue
                            Case "分店名称"
                                If IsDBNull(mds.Tables(0).Rows(j).Item("ItemNo")) = False Then
                                    strTemp = Trim(mds.Tables(0).Rows(j).Item("ItemNo").ToString)
                                Else
                                    strTemp = ""
                                End If
                                If IsDBNull(mds.Tables(0).Rows(j).Item("ItemText")) = False Then
                                    strTemp = strTemp & "|" & Trim(mds.Tables(0).Rows(j).Item("ItemText").ToString)
                                Else

                                    ' A null name still yields "number|" so the entry keeps its
                                    ' separator.
                                    strTemp = strTemp & "|"
                                End If
                                ComboBox1.Items.Add(strTemp)
                        End Select

                    Next
                End If
            End If
            ' Empties the shared dataset so its rows are not carried into the next use.
            mds.Clear()
        End If

        strTemp = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' Leaves the current chain shown as the default choice.
        ComboBox1.Text = strTemp
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
' Any failure closes the wait indicator and drops the error silently; entries added before the
' failure stay in the selector.
ErrHand:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub


    Private Sub RefreshReport()
        Dim objListTemp As ListViewItem
        Dim i As Long
        Dim j As Long
        Dim ItemIndexTemp As Integer
        Dim strValue As String
        Dim strTemp As String

        On Error GoTo ErrHand
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)


        ' The selected row's index is kept so the same position can be reselected after the
        ' reload.
        ItemIndexTemp = 0
        If ListView1.SelectedItems.Count > 0 Then
            ItemIndexTemp = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        strValue = Trim(ComboBox1.Text)
        ' Any choice other than "<所有>" is cut to the chain number before the first "|"; text
        ' without "|" becomes "", which then filters on an empty chain number.
        If strValue <> "<所有>" Then

            i = InStr(strValue, "|")
            If i > 0 Then
                strValue = Mid(strValue, 1, i - 1)
            Else
                strValue = ""
            End If

        End If


        sqlstr = "Select a.OfChainNo,a.OfChainName,a.Chain_No,b.Chain_Name From Chain_OfList a,Chain_Infor b"
        sqlstr = sqlstr & " Where a.Chain_No=b.Chain_No"
        ' Only the "<所有>" marker leaves the query unfiltered.
        If Trim(strValue) <> "<所有>" Then
            sqlstr = sqlstr & " And a.Chain_No='" & Replace(Trim(strValue), "'", "''") & "'"
        End If
        sqlstr = sqlstr & " Order By a.OfChainNo ASC,a.Chain_No ASC"

        mds = GetDateSet(sqlstr, True)


        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    i = i - 1
                    strValue = ""
                    For j = 0 To i
                        objListTemp = New ListViewItem

                        If IsDBNull(mds.Tables(0).Rows(j).Item("Chain_No")) = False Then
                            strTemp = mds.Tables(0).Rows(j).Item("Chain_No").ToString
                        Else
                            strTemp = " "
                        End If

                        ' A chain header "number|name" goes in the first column whenever Chain_No
                        ' differs from the previous row's, so with rows ordered by OfChainNo first
                        ' a chain can head several groups. Rows (A01,C1),(A01,C2),(A02,C1) give:
                        ' C1 header with A01, blank, C2 header with A01, blank, C1 header with
                        ' A02. A null Chain_No becomes " ", which trims to the initial "", so a
                        ' leading null row starts no header.
                        If Trim(strValue) <> Trim(strTemp) Then
                            strValue = strTemp
                            If IsDBNull(mds.Tables(0).Rows(j).Item("Chain_Name")) = False Then
                                strTemp = strTemp & "|" & mds.Tables(0).Rows(j).Item("Chain_Name").ToString
                            Else

                                strTemp = strTemp & "|"
                            End If

                            ' A blank spacer row separates each new group from the previous one,
                            ' but none is added before the first row.
                            If j <> 0 Then
                                objListTemp.Text = " "
                                objListTemp.SubItems.Add(" ")
                                ListView1.Items.Add(objListTemp)
                                objListTemp = New ListViewItem
                            End If
                            objListTemp.Text = strTemp
                        Else
                            objListTemp.Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j).Item("OfChainNo")) = False Then
                            strTemp = mds.Tables(0).Rows(j).Item("OfChainNo").ToString
                        Else
                            strTemp = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(j).Item("OfChainName")) = False Then
                            strTemp = strTemp & "|" & mds.Tables(0).Rows(j).Item("OfChainName").ToString
                        Else
                            strTemp = strTemp & "|"
                        End If

                        ' The second column holds "OfChainNo|OfChainName"; a null part is left as
                        ' a space or empty, and the "|" is always kept.
                        objListTemp.SubItems.Add(strTemp)
                        ListView1.Items.Add(objListTemp)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Reselects the previous position only if the new list is long enough; otherwise nothing
        ' is selected.
        If ListView1.Items.Count > ItemIndexTemp Then
            ListView1.Items(ItemIndexTemp).Selected = True
        End If


        UcWaiterFor1.CloseWaitFor()
        Exit Sub
ErrHand:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim myForm As New frmListViewPrintSet
        ' The print settings form is handed this ListView itself plus the titles; the subtitle
        ' carries the selector text exactly as shown.
        myForm.m_objListView = ListView1
        myForm.m_strReportTitle = "分店所属级别对应表"
        myForm.m_strReportSubTitle = "所属分店:" & Trim(ComboBox1.Text)
        ' The dialog is modal, so the form is disposed only after the user closes it.
        myForm.ShowDialog()
        myForm.Dispose()
        myForm = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub
End Class
