' Stand-in for the panels of the DevComponents.DotNetBar control suite (PanelEx,
' NavigationPanePanel, TabControlPanel, PanelDockContainer, Controls.GroupPanel), built on Panel.

''' <summary>
''' A Panel painted with its Style: a gradient from BackColor1 to BackColor2, a border line, and
''' its Text (a NavigationPane's title shows this way).
''' </summary>
Public Class PanelEx
    Inherits Panel

    Public Property CanvasColor As Color
    Public Property ColorSchemeStyle As eDotNetBarStyle
    Public ReadOnly Property Style As New ItemStyle

    Public Sub New()
        ResizeRedraw = True
        DoubleBuffered = True
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        Dim c1 As Color = Pick(Style.BackColor1.Color, BackColor)
        FillGradient(e.Graphics, ClientRectangle, c1, Pick(Style.BackColor2.Color, c1), Style.GradientAngle)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If Style.Border <> eBorderType.None Then
            Using p As New Pen(Pick(Style.BorderColor.Color, SystemColors.ControlDark))
                e.Graphics.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
            End Using
        End If
        If Text <> "" Then
            Using b As New SolidBrush(Pick(Style.ForeColor.Color, ForeColor)), sf As New StringFormat
                sf.Alignment = Style.Alignment
                sf.LineAlignment = StringAlignment.Center
                e.Graphics.DrawString(Text, Font, b, New RectangleF(Style.MarginLeft, 0, Width - Style.MarginLeft, Height), sf)
            End Using
        End If
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        MyBase.OnTextChanged(e)
        Invalidate()
    End Sub

End Class

''' <summary>
''' A NavigationPane page, shown while its ParentItem button is checked.
''' </summary>
Public Class NavigationPanePanel
    Inherits PanelEx

    Public Property ParentItem As ButtonItem
End Class

''' <summary>
''' A TabControl page, shown while its TabItem is selected.
''' </summary>
Public Class TabControlPanel
    Inherits PanelEx

    Public Property TabItem As TabItem
End Class

''' <summary>
''' The panel a Bar shows for its DockContainerItem.
''' </summary>
Public Class PanelDockContainer
    Inherits Panel

    Private _item As DockContainerItem

    Public Property DockContainerItem As DockContainerItem
        Get
            Return _item
        End Get
        Set(ByVal value As DockContainerItem)
            _item = value
            If value IsNot Nothing AndAlso value.Control IsNot Me Then value.Control = Me
        End Set
    End Property

End Class

Namespace Controls

    ''' <summary>
    ''' A Panel with its Text as a caption above its controls. Controls.Add puts a control in the
    ''' area below the caption, where the designer's locations count from.
    ''' </summary>
    Public Class GroupPanel
        Inherits Panel

        Private ReadOnly Content As New Panel With {.Dock = DockStyle.Fill, .BackColor = Color.Transparent}

        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public ReadOnly Property Style As New ElementStyle

        Public Sub New()
            BackColor = Color.Transparent
            ResizeRedraw = True
            MyBase.Controls.Add(Content)
            Padding = New Padding(1, Font.Height + 4, 1, 1)
        End Sub

        Public Shadows ReadOnly Property Controls As Control.ControlCollection
            Get
                Return Content.Controls
            End Get
        End Property

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            Padding = New Padding(1, Font.Height + 4, 1, 1)
        End Sub

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            MyBase.OnPaintBackground(e)
            If Style.BackColor.A > 0 Then FillGradient(e.Graphics, ClientRectangle, Style.BackColor, Pick(Style.BackColor2, Style.BackColor), Style.BackColorGradientAngle)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Style.BorderTop <> eStyleBorderType.None Then e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1)
            Using b As New SolidBrush(Pick(Style.TextColor, ForeColor)), sf As New StringFormat
                If Style.TextAlignment = eStyleTextAlignment.Center Then sf.Alignment = StringAlignment.Center
                e.Graphics.DrawString(Text, Font, b, New RectangleF(2, 2, Width - 4, Padding.Top - 2), sf)
            End Using
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

    End Class

End Namespace
