' Button handlers for a member sales report form: printing the current tab's list through a
' print-setup dialog, reloading the selected tab, picking a chain filter and querying one member's
' returns. The chain filter lives in TextChain, whose Tag holds the bare chain number that later
' refreshes and dialogs read back.
Imports System.Data.SqlClient
Imports DevComponents.DotNetBar.Controls
Partial Public Class frmReportVIPMarketSaleTJ
    Inherits System.Windows.Forms.Form

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Any error jumps to errProc, which shows the error message, clears it and returns.
        On Error GoTo errProc
        Dim objFrm As New frmListViewPrintSet

        ' The fourth tab is excluded from printing and returns before any dialog opens.
        If Me.TabControl1.SelectedTabIndex = 3 Then
            Return
        End If

        objFrm.m_strReportTitle = Me.Text & "——" & Me.TabControl1.SelectedTab.Text
        ' The subtitle records the date range to the second and the member type chosen in
        ' ComboBox2.
        objFrm.m_strReportSubTitle = "营业时间:" & Me.DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "至" & Me.DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & ",  会员类型:" & Trim(Me.ComboBox2.Text)
        Select Case Me.TabControl1.SelectedTabIndex
            Case 0
                objFrm.m_objListView = Me.ListView1
            Case 1
                objFrm.m_objListView = Me.ListView2
        End Select

        objFrm.ShowDialog()
        objFrm.Dispose()
        objFrm = Nothing
        Exit Sub
errProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
        Return
    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo errProc

        ' Clearing all three tab tags marks every tab as stale, so the checks below always pass;
        ' only the selected tab reloads now.
        Me.TabControl1.Tabs(0).Tag = ""
        Me.TabControl1.Tabs(1).Tag = ""
        Me.TabControl1.Tabs(2).Tag = ""
        Select Case Me.TabControl1.SelectedTabIndex
            Case 0
                If Me.TabControl1.Tabs(0).Tag = "" Then
                    Me.RefreshMarketVIP()
                End If
            Case 1
                If Me.TabControl1.Tabs(1).Tag = "" Then
                    Me.RefreshMarketVIPSitedTJ()
                End If
        End Select
        Exit Sub
' Errors here are swallowed without a message, unlike the print handler.
errProc:
        Err.Clear()
        Return
    End Sub

    Private Sub ButChain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButChain.Click
        On Error GoTo errProc
        Dim objFrm As New frmChainListSel

        objFrm.m_blnIsChainSel = True
        objFrm.m_blnCanSelClear = True
        ' The stored chain number lets the dialog preselect the current filter.
        objFrm.m_strSelChainNo = Trim(Me.TextChain.Tag)
        objFrm.ShowDialog()
        If objFrm.m_blnUpdateFlag Then
            ' An empty selection, permitted by m_blnCanSelClear, means all chains: the text shows
            ' "<所有>" and the Tag is emptied.
            If Trim(objFrm.m_strSelChainNo) = "" Then
                Me.TextChain.Text = "<所有>"
                Me.TextChain.Tag = ""
            Else
                ' Text shows "number|name", while Tag keeps only the number.
                Me.TextChain.Text = Trim(objFrm.m_strSelChainNo) & "|" & Trim(objFrm.m_strSelChainName)
                Me.TextChain.Tag = Trim(objFrm.m_strSelChainNo)
            End If

            ' Only the first tab's data is reloaded here, whichever tab is selected.
            Me.RefreshMarketVIP()

        End If
        objFrm.Dispose()
        objFrm = Nothing
        Exit Sub
errProc:
        Err.Clear()
        Return
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.RefreshMarketOneVIPReturn()
    End Sub



    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        ' Pressing Enter runs the same single-member return query as Button4.
        If e.KeyCode = Keys.Enter Then
            Me.Button4_Click(sender, e)
        End If
    End Sub
End Class
