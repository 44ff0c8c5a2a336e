' Stand-in for the TabControl of the DevComponents.DotNetBar control suite (with its
' TabStripTabChangingEventArgs), and the row of tabs it shares with Bar.

''' <summary>
''' The stand-in's own tab row, docked at the top of its holder: one flat button per tab, the
''' selected one bold. A click raises TabClick with the tab's index.
''' </summary>
Friend Class TabStrip
    Inherits FlowLayoutPanel

    Public Event TabClick(ByVal index As Integer)

    Private ReadOnly Tip As New System.Windows.Forms.ToolTip With {.ShowAlways = True}

    Public Sub New()
        Dock = DockStyle.Top
        AutoSize = True
        AutoSizeMode = AutoSizeMode.GrowAndShrink
    End Sub

    Public Sub SetCount(ByVal count As Integer)
        Do While Controls.Count > count
            Controls(Controls.Count - 1).Dispose()
        Loop
        Do While Controls.Count < count
            Dim b As New Button With {.AutoSize = True, .FlatStyle = FlatStyle.Flat, .Margin = New Padding(0, 2, 2, 0), .Tag = Controls.Count}
            AddHandler b.Click, AddressOf Tab_Click
            Controls.Add(b)
        Loop
    End Sub

    Public Sub SetTab(ByVal index As Integer, ByVal text As String, ByVal tooltip As String, ByVal back As Color, ByVal fore As Color, ByVal selected As Boolean)
        Dim b As Button = CType(Controls(index), Button)
        b.Text = text
        b.BackColor = back
        b.ForeColor = fore
        If b.Font.Bold <> selected Then b.Font = New Font(Font, If(selected, FontStyle.Bold, FontStyle.Regular))
        b.FlatAppearance.BorderSize = If(selected, 2, 1)
        Tip.SetToolTip(b, tooltip)
    End Sub

    Private Sub Tab_Click(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent TabClick(CInt(CType(sender, Button).Tag))
    End Sub

End Class

Public Class TabStripTabChangingEventArgs
    Inherits EventArgs

    Public ReadOnly Property NewTab As TabItem

    Public Sub New(ByVal newTab As TabItem)
        Me.NewTab = newTab
    End Sub
End Class

''' <summary>
''' A row of tabs (Tabs) over the TabControlPanel of the selected one. Selecting another tab, by a
''' click or by SelectedTab/SelectedTabIndex, first raises SelectedTabChanging.
''' </summary>
Public Class TabControl
    Inherits Control
    Implements System.ComponentModel.ISupportInitialize

    Public Event SelectedTabChanging(ByVal sender As Object, ByVal e As TabStripTabChangingEventArgs)

    Private WithEvents Strip As New TabStrip
    Private _selected As Integer

    Public ReadOnly Property Tabs As ItemCollection(Of TabItem)
    Public ReadOnly Property ColorScheme As New TabColorScheme
    Public Property CanReorderTabs As Boolean
    Public Property SelectedTabFont As Font
    Public Property Style As eTabStripStyle
    Public Property TabLayoutType As eTabLayoutType

    Public Sub New()
        Tabs = New ItemCollection(Of TabItem)(AddressOf ShowTabs)
        Controls.Add(Strip)
    End Sub

    Public Property SelectedTabIndex As Integer
        Get
            Return _selected
        End Get
        Set(ByVal value As Integer)
            If value <> _selected AndAlso value >= 0 AndAlso value < Tabs.Count Then
                RaiseEvent SelectedTabChanging(Me, New TabStripTabChangingEventArgs(Tabs(value)))
            End If
            _selected = value
            ShowTabs()
        End Set
    End Property

    Public Property SelectedTab As TabItem
        Get
            If _selected >= 0 AndAlso _selected < Tabs.Count Then Return Tabs(_selected)
            Return Nothing
        End Get
        Set(ByVal value As TabItem)
            SelectedTabIndex = Tabs.IndexOf(value)
        End Set
    End Property

    ''' <summary>
    ''' Redraws the tab row and shows only the selected tab's panel.
    ''' </summary>
    Private Sub ShowTabs()
        Strip.BackColor = Pick(ColorScheme.TabBackground, BackColor)
        Strip.SetCount(Tabs.Count)
        For i As Integer = 0 To Tabs.Count - 1
            Dim sel As Boolean = (i = _selected)
            Dim back As Color = If(sel, ColorScheme.TabItemSelectedBackground, ColorScheme.TabItemBackground)
            Dim fore As Color = If(sel, ColorScheme.TabItemSelectedText, ColorScheme.TabItemText)
            Strip.SetTab(i, Tabs(i).Text, Tabs(i).Tooltip, Pick(back, SystemColors.Control), Pick(fore, SystemColors.ControlText), sel)
            If Tabs(i).AttachedControl IsNot Nothing Then Tabs(i).AttachedControl.Visible = sel
        Next
    End Sub

    Private Sub Strip_TabClick(ByVal index As Integer) Handles Strip.TabClick
        SelectedTabIndex = index
    End Sub

    ''' <summary>
    ''' Keeps the tab row last in the controls, so it is docked before the panels fill the rest.
    ''' </summary>
    Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
        MyBase.OnControlAdded(e)
        Strip.SendToBack()
    End Sub

    Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        ShowTabs()
    End Sub

End Class
