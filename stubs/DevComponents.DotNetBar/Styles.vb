' Stand-in for the style and colour-scheme objects of the DevComponents.DotNetBar control suite:
' plain properties the designers set. PanelEx, GroupPanel, TabControl and NavigationPane paint
' with the few colours they need; the rest is kept only.

''' <summary>
''' One colour of a panel style: a fixed colour, or a part of the colour scheme (then Color stays
''' empty and the control's own colour is used).
''' </summary>
Public Class ItemStyleColor
    Public Property Color As Color = Color.Empty
    Public Property ColorSchemePart As eColorSchemePart
End Class

''' <summary>
''' The Style of PanelEx and the panels built on it.
''' </summary>
Public Class ItemStyle
    Public Property Alignment As StringAlignment
    Public ReadOnly Property BackColor1 As New ItemStyleColor
    Public ReadOnly Property BackColor2 As New ItemStyleColor
    Public Property Border As eBorderType
    Public ReadOnly Property BorderColor As New ItemStyleColor
    Public Property BorderSide As eBorderSide
    Public ReadOnly Property ForeColor As New ItemStyleColor
    Public Property GradientAngle As Integer
    Public Property MarginLeft As Integer
End Class

''' <summary>
''' The Style of GroupPanel, LabelX.BackgroundStyle and TextBoxX.Border.
''' </summary>
Public Class ElementStyle
    Public Property BackColor As Color = Color.Empty
    Public Property BackColor2 As Color = Color.Empty
    Public Property BackColorGradientAngle As Integer
    Public Property BorderBottom As eStyleBorderType
    Public Property BorderBottomColor As Color
    Public Property BorderBottomWidth As Integer
    Public Property BorderColorSchemePart As eColorSchemePart
    Public Property BorderLeft As eStyleBorderType
    Public Property BorderLeftWidth As Integer
    Public Property BorderRight As eStyleBorderType
    Public Property BorderRightWidth As Integer
    Public Property BorderTop As eStyleBorderType
    Public Property BorderTopWidth As Integer
    Public Property [Class] As String = ""
    Public Property CornerDiameter As Integer
    Public Property CornerType As eCornerType
    Public Property Font As Font
    Public Property TextAlignment As eStyleTextAlignment
    Public Property TextColor As Color = Color.Empty
    Public Property TextColorSchemePart As eColorSchemePart
    Public Property TextLineAlignment As eStyleTextAlignment
End Class

''' <summary>
''' NavigationPane.NavigationBar.ColorScheme. The pane uses ItemBackground, ItemCheckedBackground,
''' ItemHotBackground and ItemHotBorder for its buttons.
''' </summary>
Public Class ColorScheme
    Public Property BarDockedBorder As Color
    Public Property ItemBackground As Color
    Public Property ItemBackground2 As Color
    Public Property ItemCheckedBackground As Color
    Public Property ItemCheckedBackground2 As Color
    Public Property ItemCheckedBorder As Color
    Public Property ItemExpandedBorder As Color
    Public Property ItemHotBackground As Color
    Public Property ItemHotBackground2 As Color
    Public Property ItemHotBorder As Color
    Public Property ItemPressedBackground As Color
    Public Property ItemPressedBackground2 As Color
    Public Property ItemPressedBorder As Color
    Public Property ItemSeparator As Color
    Public Property ItemSeparatorShade As Color
    Public Property MenuBorder As Color
    Public Property PanelBorder As Color
End Class

''' <summary>
''' TabControl.ColorScheme. The tab row uses TabBackground, TabItemBackground, TabItemText,
''' TabItemSelectedBackground and TabItemSelectedText.
''' </summary>
Public Class TabColorScheme
    Public Property TabBackground As Color
    Public Property TabBackground2 As Color
    Public Property TabBorder As Color
    Public Property TabItemBackground As Color
    Public Property TabItemBackground2 As Color
    Public ReadOnly Property TabItemBackgroundColorBlend As New List(Of BackgroundColorBlend)
    Public Property TabItemBorder As Color
    Public Property TabItemBorderDark As Color
    Public Property TabItemBorderLight As Color
    Public Property TabItemHotBackground As Color
    Public Property TabItemHotBackground2 As Color
    Public Property TabItemHotBorder As Color
    Public Property TabItemHotBorderDark As Color
    Public Property TabItemHotBorderLight As Color
    Public Property TabItemHotText As Color
    Public Property TabItemSelectedBackground As Color
    Public Property TabItemSelectedBackground2 As Color
    Public Property TabItemSelectedBorder As Color
    Public Property TabItemSelectedBorderDark As Color
    Public Property TabItemSelectedBorderLight As Color
    Public Property TabItemSelectedText As Color
    Public Property TabItemText As Color
    Public Property TabPanelBackground As Color
    Public Property TabPanelBackground2 As Color
    Public Property TabPanelBorder As Color
End Class

Public Class BackgroundColorBlend
    Public Property Color As Color
    Public Property Position As Single

    Public Sub New(ByVal color As Color, ByVal position As Single)
        Me.Color = color
        Me.Position = position
    End Sub
End Class

''' <summary>
''' The stand-in's own painting helpers.
''' </summary>
Friend Module StyleHelp

    ''' <summary>
    ''' The colour, or the fallback when the colour was never set.
    ''' </summary>
    Public Function Pick(ByVal c As Color, ByVal fallback As Color) As Color
        If c.IsEmpty Then Return fallback
        Return c
    End Function

    Public Sub FillGradient(ByVal g As Graphics, ByVal r As Rectangle, ByVal c1 As Color, ByVal c2 As Color, ByVal angle As Integer)
        If r.Width <= 0 OrElse r.Height <= 0 Then Exit Sub
        Using b As New System.Drawing.Drawing2D.LinearGradientBrush(r, c1, c2, angle)
            g.FillRectangle(b, r)
        End Using
    End Sub

End Module
