' Stand-in for the simple controls of the DevComponents.DotNetBar control suite (LabelX, ButtonX,
' Controls.CheckBoxX, Controls.TextBoxX) and its SuperTooltip, built on the Windows Forms controls
' of the same kind.

''' <summary>
''' A Label on a see-through background; TextAlignment sets the text's place across.
''' </summary>
Public Class LabelX
    Inherits Label

    Private _alignment As StringAlignment

    Public ReadOnly Property BackgroundStyle As New ElementStyle
    Public Property Style As eDotNetBarStyle

    Public Sub New()
        BackColor = Color.Transparent
        TextAlign = ContentAlignment.MiddleLeft
    End Sub

    Public Property TextAlignment As StringAlignment
        Get
            Return _alignment
        End Get
        Set(ByVal value As StringAlignment)
            _alignment = value
            Select Case value
                Case StringAlignment.Center : TextAlign = ContentAlignment.MiddleCenter
                Case StringAlignment.Far : TextAlign = ContentAlignment.MiddleRight
                Case Else : TextAlign = ContentAlignment.MiddleLeft
            End Select
        End Set
    End Property

End Class

''' <summary>
''' A Button showing Image, HoverImage while the mouse is over it, or PressedImage while it is
''' pressed, with Tooltip as its tooltip.
''' </summary>
Public Class ButtonX
    Inherits Button

    Private _image As Image
    Private _hoverImage As Image
    Private _pressedImage As Image
    Private _hover As Boolean
    Private _pressed As Boolean
    Private _position As eImagePosition
    Private _tooltip As String = ""
    Private Tip As System.Windows.Forms.ToolTip

    Public Property ColorTable As eButtonColor
    Public Property CustomColorName As String = ""
    Public Property HotTrackingStyle As eHotTrackingStyle
    Public Property Style As eDotNetBarStyle

    Public Shadows Property Image As Image
        Get
            Return _image
        End Get
        Set(ByVal value As Image)
            _image = value
            ShowImage()
        End Set
    End Property

    Public Property HoverImage As Image
        Get
            Return _hoverImage
        End Get
        Set(ByVal value As Image)
            _hoverImage = value
            ShowImage()
        End Set
    End Property

    Public Property PressedImage As Image
        Get
            Return _pressedImage
        End Get
        Set(ByVal value As Image)
            _pressedImage = value
            ShowImage()
        End Set
    End Property

    Public Property ImagePosition As eImagePosition
        Get
            Return _position
        End Get
        Set(ByVal value As eImagePosition)
            _position = value
            Select Case value
                Case eImagePosition.Top : TextImageRelation = TextImageRelation.ImageAboveText
                Case eImagePosition.Bottom : TextImageRelation = TextImageRelation.TextAboveImage
                Case Else : TextImageRelation = TextImageRelation.ImageBeforeText
            End Select
        End Set
    End Property

    Public Property Tooltip As String
        Get
            Return _tooltip
        End Get
        Set(ByVal value As String)
            _tooltip = value
            If Tip Is Nothing Then Tip = New System.Windows.Forms.ToolTip With {.ShowAlways = True}
            Tip.SetToolTip(Me, value)
        End Set
    End Property

    ''' <summary>
    ''' Pressed wins over hover, hover over plain; a state without its own image shows Image.
    ''' </summary>
    Private Sub ShowImage()
        Dim img As Image = _image
        If _hover AndAlso _hoverImage IsNot Nothing Then img = _hoverImage
        If _pressed AndAlso _pressedImage IsNot Nothing Then img = _pressedImage
        MyBase.Image = img
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        _hover = True
        ShowImage()
        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        _hover = False
        _pressed = False
        ShowImage()
        MyBase.OnMouseLeave(e)
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        _pressed = (e.Button = MouseButtons.Left)
        ShowImage()
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        _pressed = False
        ShowImage()
        MyBase.OnMouseUp(e)
    End Sub

End Class

''' <summary>
''' The DotNetBar tooltip component: SetSuperTooltip shows the header and body text as the
''' control's tooltip. The images, colour and sizes only style the real one.
''' </summary>
Public Class SuperTooltip
    Inherits System.ComponentModel.Component

    Private ReadOnly Tip As New System.Windows.Forms.ToolTip With {.ShowAlways = True}

    Public Property LicenseKey As String = ""

    Public Sub SetSuperTooltip(ByVal control As Control, ByVal info As SuperTooltipInfo)
        Tip.SetToolTip(control, info.HeaderText & vbCrLf & info.BodyText)
    End Sub

End Class

Public Class SuperTooltipInfo
    Public Property HeaderText As String
    Public Property BodyText As String

    Public Sub New(ByVal headerText As String, ByVal footerText As String, ByVal bodyText As String, ByVal bodyImage As Image, ByVal footerImage As Image, ByVal color As eTooltipColor, ByVal headerVisible As Boolean, ByVal footerVisible As Boolean, ByVal customSize As Size)
        Me.HeaderText = headerText
        Me.BodyText = bodyText
    End Sub
End Class

Namespace Controls

    ''' <summary>
    ''' A CheckBox with its box on the side CheckBoxPosition names. With CheckBoxStyle RadioButton
    ''' it acts as a radio button: a click checks it, and checking it clears the radio-style boxes
    ''' beside it.
    ''' </summary>
    Public Class CheckBoxX
        Inherits CheckBox

        Private _position As eCheckBoxPosition
        Private _boxStyle As eCheckBoxStyle

        Public Property CheckValue As Object
        Public Property Style As eDotNetBarStyle

        Public Sub New()
            BackColor = Color.Transparent
        End Sub

        Public Property CheckBoxPosition As eCheckBoxPosition
            Get
                Return _position
            End Get
            Set(ByVal value As eCheckBoxPosition)
                _position = value
                CheckAlign = If(value = eCheckBoxPosition.Right, ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft)
            End Set
        End Property

        Public Property CheckBoxStyle As eCheckBoxStyle
            Get
                Return _boxStyle
            End Get
            Set(ByVal value As eCheckBoxStyle)
                _boxStyle = value
                AutoCheck = (value <> eCheckBoxStyle.RadioButton)
            End Set
        End Property

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            If _boxStyle = eCheckBoxStyle.RadioButton Then Checked = True
            MyBase.OnClick(e)
        End Sub

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            If _boxStyle = eCheckBoxStyle.RadioButton AndAlso Checked AndAlso Parent IsNot Nothing Then
                For Each c As CheckBoxX In Parent.Controls.OfType(Of CheckBoxX)()
                    If c IsNot Me AndAlso c.CheckBoxStyle = eCheckBoxStyle.RadioButton Then c.Checked = False
                Next
            End If
            MyBase.OnCheckedChanged(e)
        End Sub

    End Class

    Public Class TextBoxX
        Inherits TextBox

        Public ReadOnly Property Border As New ElementStyle
    End Class

End Namespace
