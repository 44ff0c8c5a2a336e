' Stand-in for the items of the DevComponents.DotNetBar control suite (BaseItem, ButtonItem,
' TabItem, DockContainerItem) and their collections. Items are not controls: the control that
' holds them (NavigationPane, TabControl, Bar) draws a button or tab for each.

''' <summary>
''' Name, text and tooltip of an item. Changing what its holder shows raises Changed, so the
''' holder redraws.
''' </summary>
Public Class BaseItem
    Inherits System.ComponentModel.Component

    Friend Event Changed As EventHandler

    Private _text As String = ""
    Private _tooltip As String = ""

    Public Property Name As String = ""

    Public Property Text As String
        Get
            Return _text
        End Get
        Set(ByVal value As String)
            _text = value
            OnChanged()
        End Set
    End Property

    Public Property Tooltip As String
        Get
            Return _tooltip
        End Get
        Set(ByVal value As String)
            _tooltip = value
            OnChanged()
        End Set
    End Property

    Protected Sub OnChanged()
        RaiseEvent Changed(Me, EventArgs.Empty)
    End Sub

End Class

''' <summary>
''' A NavigationPane button. Checked marks the button whose panel the pane shows.
''' </summary>
Public Class ButtonItem
    Inherits BaseItem

    Public Event Click As EventHandler

    Private _checked As Boolean

    Public Property ButtonStyle As eButtonStyle
    Public Property FontBold As Boolean
    Public Property HotForeColor As Color
    Public Property ImagePaddingHorizontal As Integer
    Public Property ImagePaddingVertical As Integer
    Public Property OptionGroup As String = ""

    Public Property Checked As Boolean
        Get
            Return _checked
        End Get
        Set(ByVal value As Boolean)
            _checked = value
            OnChanged()
        End Set
    End Property

    Friend Sub RaiseClick()
        RaiseEvent Click(Me, EventArgs.Empty)
    End Sub

End Class

''' <summary>
''' A TabControl tab; AttachedControl is the TabControlPanel shown while the tab is selected.
''' </summary>
Public Class TabItem
    Inherits BaseItem

    Private _attached As Control

    Public Sub New()
    End Sub

    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        container.Add(Me)
    End Sub

    Public Property AttachedControl As Control
        Get
            Return _attached
        End Get
        Set(ByVal value As Control)
            _attached = value
            OnChanged()
        End Set
    End Property

End Class

''' <summary>
''' A Bar tab; Control (a PanelDockContainer) is shown while the tab is selected, and
''' PredefinedTabColor colours the tab.
''' </summary>
Public Class DockContainerItem
    Inherits BaseItem

    Private _control As Control
    Private _color As eTabItemColor

    Public Property Control As Control
        Get
            Return _control
        End Get
        Set(ByVal value As Control)
            _control = value
            If TypeOf value Is PanelDockContainer Then CType(value, PanelDockContainer).DockContainerItem = Me
            OnChanged()
        End Set
    End Property

    Public Property PredefinedTabColor As eTabItemColor
        Get
            Return _color
        End Get
        Set(ByVal value As eTabItemColor)
            _color = value
            OnChanged()
        End Set
    End Property

    Friend ReadOnly Property TabColor As Color
        Get
            Select Case _color
                Case eTabItemColor.Orange : Return Color.Orange
                Case eTabItemColor.Yellow : Return Color.Yellow
                Case eTabItemColor.Green : Return Color.LightGreen
                Case Else : Return SystemColors.Control
            End Select
        End Get
    End Property

End Class

''' <summary>
''' The items of a NavigationPane, TabControl or Bar. Adding or removing an item, or a change to
''' one, calls the holder back so it redraws.
''' </summary>
Public Class ItemCollection(Of T As BaseItem)
    Inherits System.Collections.ObjectModel.Collection(Of T)

    Private ReadOnly OnChange As Action

    Friend Sub New(ByVal onChange As Action)
        Me.OnChange = onChange
    End Sub

    Public Sub AddRange(ByVal items() As T)
        For Each item As T In items
            Add(item)
        Next
    End Sub

    Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
        MyBase.InsertItem(index, item)
        AddHandler item.Changed, AddressOf ItemChanged
        OnChange()
    End Sub

    Protected Overrides Sub RemoveItem(ByVal index As Integer)
        RemoveHandler Me(index).Changed, AddressOf ItemChanged
        MyBase.RemoveItem(index)
        OnChange()
    End Sub

    Private Sub ItemChanged(ByVal sender As Object, ByVal e As EventArgs)
        OnChange()
    End Sub

End Class
