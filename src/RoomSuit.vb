''' <summary>
''' Draws a bordered tile with a room number, a room type and a status label, picking the background
''' colour by matching the status string and turning text and border blue while the control has
''' focus. Callers fill the public string fields. The Paint, GotFocus and LostFocus handlers all
''' call RefreshSuit, which redraws the whole tile from those fields and the private focus flag.
''' Only that flag is shared between handlers: the focus handlers set or clear it before redrawing,
''' so the colours match the latest focus event.
''' </summary>
Public Class RoomSuit

    Public m_strRoomNo As String  '用来标识房间
    Public m_strRoomType As String  '房型 
    Public m_strStateName As String '标志房间的状态
    Public m_blnCanSiteTimeRoom As Boolean  '是不是可以定钟点房的房间

    Public m_blnCanSiteAllDayRoom As Boolean  '是不是可以定全日房的房间


    ''' <summary>
    ''' Set by the focus and mouse-down handlers and read only by RefreshSuit, where True switches
    ''' both pen and brush to blue in every state branch.
    ''' </summary>
    Private m_blnIsFoucsed As Boolean

    ''' <summary>
    ''' Marks the tile focused and redraws it at once, the same as gaining focus.
    ''' </summary>
    Private Sub Label1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        m_blnIsFoucsed = True
        RefreshSuit()
    End Sub

    Private Sub Label2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        m_blnIsFoucsed = True
        RefreshSuit()
    End Sub

    Private Sub RoomSuit_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        m_blnIsFoucsed = True
        RefreshSuit()
    End Sub


    ''' <summary>
    ''' Draws on a Graphics from CreateGraphics rather than a PaintEventArgs, so the focus handlers
    ''' can call it outside a paint cycle. Any exception jumps to L0, which clears the error and
    ''' disposes the Graphics.
    ''' </summary>
    Private Sub RefreshSuit()
        On Error GoTo L0

        Dim g As Graphics
        g = CreateGraphics()

        Dim p As Pen
        Dim s As SolidBrush
        Dim fnt As Font
        Dim fntTitle As Font

        p = New Pen(Color.DarkSlateGray)
        s = New SolidBrush(Color.Black)
        fnt = New Font("宋体", 14.5, FontStyle.Bold)
        fntTitle = New Font("宋体", 9)
        ' An empty room number gets PeachPuff and keeps the starting DarkSlateGray pen and black
        ' brush, which is then dimmed to DimGray for the second line.
        If m_strRoomNo = "" Then
            Me.BackColor = Color.PeachPuff
        ElseIf m_strStateName = "空净房" Then
            Me.BackColor = Color.OldLace
            If m_blnIsFoucsed = True Then
                p.Color = Color.Blue
                s.Color = Color.Blue
            Else
                p.Color = Color.DarkGray
                s.Color = Color.Black
            End If
        ElseIf m_strStateName = "退客房" Then
            Me.BackColor = Color.LightGray  '设置背景颜色 
            If m_blnIsFoucsed = True Then
                p.Color = Color.Blue
                s.Color = Color.Blue
            Else
                p.Color = Color.DarkGray
                s.Color = Color.Black
            End If
        ElseIf m_strStateName = "住客脏房" Then
            Me.BackColor = Color.SandyBrown  '设置背景颜色 
            If m_blnIsFoucsed = True Then
                p.Color = Color.Blue
                s.Color = Color.Blue
            Else
                p.Color = Color.DarkGray

                s.Color = Color.Black
            End If
        ElseIf m_strStateName = "维修房" Then
            Me.BackColor = Color.Red  '设置背景颜色 
            If m_blnIsFoucsed = True Then
                p.Color = Color.Blue
                s.Color = Color.Blue
            Else
                p.Color = Color.DarkGray
                ' On the red background the unfocused text is white instead of black. The final
                ' Else uses the same red and white for any state string not matched above.
                s.Color = Color.White
            End If
        ElseIf m_strStateName = "预订房" Then
            Me.BackColor = Color.Goldenrod
            If m_blnIsFoucsed = True Then
                p.Color = Color.Blue
                s.Color = Color.Blue
            Else
                p.Color = Color.DarkGray
                s.Color = Color.Black
            End If
        ElseIf m_strStateName = "在住房" Then
            Me.BackColor = Color.LimeGreen
            If m_blnIsFoucsed = True Then
                p.Color = Color.Blue
                s.Color = Color.Blue
            Else
                p.Color = Color.DarkGray
                s.Color = Color.Black
            End If
        ElseIf m_strStateName = "钟点房" Then
            Me.BackColor = Color.DarkKhaki
            If m_blnIsFoucsed = True Then
                p.Color = Color.Blue
                s.Color = Color.Blue
            Else
                p.Color = Color.DarkGray
                s.Color = Color.Black
            End If
        ElseIf m_strStateName = "免费房" Then
            Me.BackColor = Color.DeepSkyBlue
            If m_blnIsFoucsed = True Then
                p.Color = Color.Blue
                s.Color = Color.Blue
            Else
                p.Color = Color.DarkGray
                s.Color = Color.Black
            End If
        ElseIf m_strStateName = "自用房" Then
            Me.BackColor = Color.CornflowerBlue
            If m_blnIsFoucsed = True Then
                p.Color = Color.Blue
                s.Color = Color.Blue
            Else
                p.Color = Color.DarkGray
                s.Color = Color.Black
            End If
        Else
            Me.BackColor = Color.Red  '设置背景颜色 
            If m_blnIsFoucsed = True Then
                p.Color = Color.Blue
                s.Color = Color.Blue
            Else
                p.Color = Color.DarkGray
                s.Color = Color.White
            End If
        End If
        g.DrawString(m_strRoomNo, fnt, s, 3, 3)  '写上房号 
        ' Only black text is dimmed, so the room number stays black while type and status are
        ' DimGray. Blue (focused) and white text keep their colour.
        If s.Color = Color.Black Then s.Color = Color.DimGray
        g.DrawString(m_strRoomType, fntTitle, s, 3, 33)
        ' "住客脏房" is shown with the shorter label "住客房". Every other state name is drawn as it
        ' stands.
        If m_strStateName = "住客脏房" Then
            g.DrawString("住客房", fntTitle, s, 53, 8)
        Else
            g.DrawString(m_strStateName, fntTitle, s, 53, 8)
        End If
        ' The dashed rule at y=26 separates the room number row, drawn at y=3 in the 14.5pt font,
        ' from the type line at y=33.
        p.DashStyle = Drawing2D.DashStyle.Dash
        g.DrawLine(p, 0, 26, Width, 26)
        p.DashStyle = Drawing2D.DashStyle.Solid
        g.DrawLine(p, 0, 0, Width, 0)  '上
        ' The right and bottom edges use Width - 1 and Height - 1 because the last visible pixel
        ' index is one less than the size. For an 80-pixel-wide tile the right edge is at x=79.
        g.DrawLine(p, Width - 1, 0, Width - 1, Height - 1) ' 右
        g.DrawLine(p, Width - 1, Height - 1, 0, Height - 1)
        g.DrawLine(p, 0, Height - 1, 0, 0)

        p.Dispose()
        s.Dispose()
        fnt.Dispose()
        fntTitle.Dispose()
        g.Dispose()
        p = Nothing
        s = Nothing
        fnt = Nothing
        fntTitle = Nothing
        Exit Sub
L0:
        Err.Clear()
        If Not g Is Nothing Then g.Dispose()
    End Sub

    Private Sub RoomSuit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        m_blnIsFoucsed = False
        RefreshSuit()
    End Sub

    ''' <summary>
    ''' Every repaint goes through RefreshSuit, so the tile always shows the current field values.
    ''' </summary>
    Private Sub RoomSuit_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        RefreshSuit()
    End Sub
End Class
