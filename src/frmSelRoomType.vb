''' <summary>
''' Lists the room types and their rack prices for the branch in m_strChainNo and returns the one
''' the user picks. The caller sets m_strChainNo before showing the form, then reads m_blnUpdateFlag
''' and the two selection strings after it closes. Confirming with the button, F1 or a double-click
''' fills the results and closes the form. Escape or the cancel button closes it with the flag left
''' False.
''' </summary>
Public Class frmSelRoomType
    Public m_strChainNo As String                   '分店编号
    Public m_blnUpdateFlag As Boolean               'True-已选择房型
    Public m_strSelRoomType As String = ""          '所选房型名称
    Public m_strSelRoomPrice As String = ""         '所选房型门市价

    Private Sub frmSelRoomType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub frmSelRoomType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo HanErr
        Dim itemA As ListViewItem
        Dim i As Long
        Dim dblPrice As Double

        Call SetFormIcon(Me)
        TextBox1.Text = Trim(m_strChainNo)

        sqlstr = "Select Chain_No,Type_Name,Room_Price From QUAVOTIX_Room_Type Where Chain_No=? Order By Type_Name ASC"
        mds = GetDateSet(sqlstr, New Object() {Trim(m_strChainNo)}, True)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For i = 0 To mds.Tables(0).Rows.Count - 1
                    itemA = New ListViewItem
                    itemA.Text = Trim(mds.Tables(0).Rows(CInt(i))("Type_Name").ToString)
                    If Not IsDBNull(mds.Tables(0).Rows(CInt(i))("Room_Price")) Then
                        ' A null price is shown as 0. Going through Double drops trailing zeros,
                        ' so a stored 188.00 is shown as "188", and that text is returned in
                        ' m_strSelRoomPrice.
                        dblPrice = mds.Tables(0).Rows(CInt(i))("Room_Price")
                    Else
                        dblPrice = 0
                    End If
                    itemA.SubItems.Add(Trim(dblPrice.ToString))
                    ListView1.Items.Add(itemA)
                Next
            End If
            mds.Clear()
        End If
        ' The first row is preselected so that F1 can confirm at once.
        If ListView1.Items.Count > 0 Then ListView1.Items(0).Selected = True

        m_blnUpdateFlag = False
        Exit Sub
HanErr:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' With nothing selected, confirming does nothing and the form stays open.
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub
        m_strSelRoomType = Trim(ListView1.SelectedItems(0).Text)
        m_strSelRoomPrice = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
        m_blnUpdateFlag = True
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Call Button1_Click(sender, e)
    End Sub
End Class
