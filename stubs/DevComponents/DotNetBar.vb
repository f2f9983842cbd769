' Stand-in for DevComponents.DotNetBar (DotNetBar2), a commercial WinForms control library that no
' registry serves. Only the members VipApp uses, as plain WinForms subclasses: styles and colours are
' kept but not drawn; combo items are drawn as text; the tab control switches its attached panels;
' a toast shows its text over the parent for the given time.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Global.DevComponents.DotNetBar

    Public Enum eDotNetBarStyle
        OfficeXP = 0
        Office2000 = 1
        Office2003 = 2
        VS2005 = 3
        Office2007 = 4
        Office2010 = 5
        Windows7 = 6
        StyleManagerControlled = 7
    End Enum

    Public Enum eButtonColor
        Blue = 0
        BlueWithBackground = 1
        Orange = 2
        OrangeWithBackground = 3
        Magenta = 4
        MagentaWithBackground = 5
        Office2007WithBackground = 6
        BlueOrb = 7
        Flat = 8
    End Enum

    Public Enum eButtonTextAlignment
        Center
        Left
        Right
    End Enum

    Public Enum eCornerType
        Inherit
        Square
        Rounded
        Diagonal
    End Enum

    Public Enum eStyle
        Office2007Blue
        Office2007Silver
        Office2007Black
        Office2010Blue
        Office2010Silver
        Office2010Black
    End Enum

    Public Enum eTabStripAlignment
        Top
        Bottom
        Left
        Right
    End Enum

    Public Enum eSuperTabStyle
        Office2007
        Office2010BackstageBlue
    End Enum

    Public Enum eToastGlowColor
        None
        Red
        Blue
        Green
        Orange
        Custom
    End Enum

    Public Enum eToastPosition
        TopLeft
        TopCenter
        TopRight
        MiddleLeft
        MiddleCenter
        MiddleRight
        BottomLeft
        BottomCenter
        BottomRight
    End Enum

    Public Class ElementStyle
        Public Property [Class] As String = ""
        Public Property CornerType As eCornerType
    End Class

    Public Class ButtonX
        Inherits Button
        ''' <summary>
        ''' ColorTable, Style and SymbolSize are only stored in this stub, while DotNetBar's ButtonX
        ''' draws with them.
        ''' </summary>
        Public Property ColorTable As eButtonColor
        Public Property Style As eDotNetBarStyle
        Public Property SymbolSize As Single
        Private m_Align As eButtonTextAlignment
        Public Property TextAlignment As eButtonTextAlignment
            Get
                Return m_Align
            End Get
            Set(value As eButtonTextAlignment)
                m_Align = value
                If value = eButtonTextAlignment.Left Then
                    TextAlign = ContentAlignment.MiddleLeft
                ElseIf value = eButtonTextAlignment.Right Then
                    TextAlign = ContentAlignment.MiddleRight
                Else
                    TextAlign = ContentAlignment.MiddleCenter
                End If
            End Set
        End Property
    End Class

    Public Class StyleManager
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        ''' <summary>
        ''' ManagerStyle and MetroColorParameters are only stored here, while in DotNetBar setting
        ''' them restyles the application's controls.
        ''' </summary>
        Public Property ManagerStyle As eStyle
        Public Property MetroColorParameters As Metro.ColorTables.MetroColorGeneratorParameters
    End Class

    Public NotInheritable Class ToastNotification
        ''' <summary>Shows the message over the parent for p_intTimeout milliseconds.</summary>
        Public Shared Function Show(parent As Control, message As String, image As Image, timeoutInterval As Integer,
                                    glowColor As eToastGlowColor, position As eToastPosition) As IntPtr
            If parent Is Nothing Then Return IntPtr.Zero
            ' The image and glowColor arguments are ignored in this stub. Only MiddleCenter and
            ' BottomLeft are placed as asked, and every other position puts the text at the top
            ' left. DotNetBar shows the image and places the toast at the given position.
            Dim lbl As New Label With {.Text = message, .AutoSize = True, .BorderStyle = BorderStyle.FixedSingle,
                                       .BackColor = Color.LightYellow, .Padding = New Padding(8)}
            parent.Controls.Add(lbl)
            Dim x As Integer = 8, y As Integer = 8
            If position = eToastPosition.MiddleCenter Then
                x = (parent.ClientSize.Width - lbl.Width) \ 2
                y = (parent.ClientSize.Height - lbl.Height) \ 2
            ElseIf position = eToastPosition.BottomLeft Then
                y = parent.ClientSize.Height - lbl.Height - 8
            End If
            lbl.Location = New Point(Math.Max(0, x), Math.Max(0, y))
            lbl.BringToFront()
            lbl.Refresh()
            Dim tmr As New Timer With {.Interval = Math.Max(1, timeoutInterval)}
            AddHandler tmr.Tick, Sub()
                                     tmr.Stop()
                                     tmr.Dispose()
                                     parent.Controls.Remove(lbl)
                                     lbl.Dispose()
                                 End Sub
            tmr.Start()
            Return IntPtr.Zero
        End Function
    End Class

    Public Class BaseItem
        Inherits Component
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Tag As Object
        Public Property GlobalItem As Boolean
        Public ReadOnly Property SubItems As New SubItemsCollection
    End Class

    Public Class SubItemsCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseItem)
        Public Sub AddRange(items As BaseItem())
            For Each it As BaseItem In items
                Add(it)
            Next
        End Sub
    End Class

    Public Class SuperTabItem
        Inherits BaseItem
        Public Property AttachedControl As Control
    End Class

    Public Class SuperTabControlBox
        Inherits BaseItem
        Public ReadOnly Property CloseBox As New BaseItem
        Public ReadOnly Property MenuBox As New BaseItem
    End Class

    ''' <summary>A strip of tab captions over the panel of the selected tab.</summary>
    Public Class SuperTabControl
        Inherits Control
        Implements ISupportInitialize

        Private Const HeaderHeight As Integer = 30
        Private m_intSelected As Integer = -1

        Public ReadOnly Property ControlBox As New SuperTabControlBox
        Public ReadOnly Property Tabs As New SubItemsCollection
        Public Property FixedTabSize As Size = New Size(110, HeaderHeight)
        Public Property ReorderTabsEnabled As Boolean
        Public Property SelectedTabFont As Font
        Public Property TabFont As Font
        ''' <summary>
        ''' TabAlignment, TabStyle and ReorderTabsEnabled are only stored in this stub. Captions are
        ''' always drawn along the top and cannot be dragged, unlike in DotNetBar.
        ''' </summary>
        Public Property TabAlignment As eTabStripAlignment
        Public Property TabStyle As eSuperTabStyle

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        End Sub

        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Return New Rectangle(0, HeaderHeight, Width, Math.Max(0, Height - HeaderHeight))
            End Get
        End Property

        Public Property SelectedTabIndex As Integer
            Get
                Return m_intSelected
            End Get
            Set(value As Integer)
                m_intSelected = value
                ShowSelected()
            End Set
        End Property

        Public Property SelectedTab As SuperTabItem
            Get
                If m_intSelected >= 0 AndAlso m_intSelected < Tabs.Count Then Return CType(Tabs(m_intSelected), SuperTabItem)
                Return Nothing
            End Get
            Set(value As SuperTabItem)
                SelectedTabIndex = Tabs.IndexOf(value)
            End Set
        End Property

        Private Sub ShowSelected()
            For i As Integer = 0 To Tabs.Count - 1
                Dim tab As SuperTabItem = TryCast(Tabs(i), SuperTabItem)
                If tab IsNot Nothing AndAlso tab.AttachedControl IsNot Nothing Then
                    tab.AttachedControl.Visible = (i = m_intSelected)
                    If i = m_intSelected Then tab.AttachedControl.BringToFront()
                End If
            Next
            Invalidate()
        End Sub

        Private Function TabBounds(i As Integer) As Rectangle
            Return New Rectangle(i * FixedTabSize.Width, 0, FixedTabSize.Width, HeaderHeight)
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.Clear(BackColor)
            For i As Integer = 0 To Tabs.Count - 1
                Dim r As Rectangle = TabBounds(i)
                If i = m_intSelected Then e.Graphics.FillRectangle(SystemBrushes.Window, r)
                e.Graphics.DrawRectangle(SystemPens.ControlDark, r.X, r.Y, r.Width - 1, r.Height - 1)
                Dim f As Font = If(i = m_intSelected AndAlso SelectedTabFont IsNot Nothing, SelectedTabFont, If(TabFont, Font))
                TextRenderer.DrawText(e.Graphics, Tabs(i).Text, f, r, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            Next
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            For i As Integer = 0 To Tabs.Count - 1
                If TabBounds(i).Contains(e.Location) Then SelectedTabIndex = i
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If m_intSelected < 0 AndAlso Tabs.Count > 0 Then m_intSelected = 0
            ShowSelected()
        End Sub
    End Class

    Public Class SuperTabControlPanel
        Inherits Panel
        Public Property TabItem As SuperTabItem
    End Class

End Namespace

Namespace Global.DevComponents.DotNetBar.Metro.ColorTables
    Public Structure MetroColorGeneratorParameters
        Public CanvasColor As Color
        Public BaseColor As Color
        Public Sub New(canvasColor As Color, baseColor As Color)
            Me.CanvasColor = canvasColor
            Me.BaseColor = baseColor
        End Sub
    End Structure
End Namespace

Namespace Global.DevComponents.DotNetBar.Controls

    Public Class TextBoxX
        Inherits TextBox
        Public ReadOnly Property Border As New ElementStyle
        Public Property FocusHighlightEnabled As Boolean
        Public Property WatermarkColor As Color
        ''' <summary>
        ''' WatermarkText is never drawn in this stub, while DotNetBar's TextBoxX shows it when the
        ''' box is empty.
        ''' </summary>
        Public Property WatermarkText As String = ""
    End Class

    Public Class ComboBoxEx
        Inherits ComboBox
        Public Property Style As eDotNetBarStyle
        Public Property FocusHighlightEnabled As Boolean
        Public Property WatermarkColor As Color
        Public Property WatermarkText As String = ""
        Public Property DisabledBackColor As Color

        ''' <summary>The designer sets owner drawing; the items are drawn as their text.</summary>
        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 AndAlso e.Index < Items.Count Then
                TextRenderer.DrawText(e.Graphics, GetItemText(Items(e.Index)), e.Font, e.Bounds, e.ForeColor, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
            End If
            e.DrawFocusRectangle()
            MyBase.OnDrawItem(e)
        End Sub
    End Class

End Namespace
