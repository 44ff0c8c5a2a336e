' Stand-in for the NavigationPane of the DevComponents.DotNetBar control suite (with its
' NavigationBar): a title panel, the pages (NavigationPanePanel), and a button per item below.

''' <summary>
''' The pane's button area; ColorScheme colours the buttons.
''' </summary>
Public Class NavigationBar
    Inherits Panel

    Public ReadOnly Property ColorScheme As New ColorScheme

    ''' <summary>
    ''' Stacks the buttons in rows of equal height over the whole area.
    ''' </summary>
    Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
        MyBase.OnLayout(e)
        Dim h As Integer = ClientSize.Height \ Math.Max(1, Controls.Count)
        For i As Integer = 0 To Controls.Count - 1
            Controls(i).SetBounds(0, i * h, ClientSize.Width, h)
        Next
    End Sub

End Class

''' <summary>
''' Shows the NavigationPanePanel whose ParentItem is the checked ButtonItem of Items, with that
''' item's text as the title. A click on an item's button checks it (unchecking the others) and
''' raises its Click. With CanCollapse a button on the title narrows the pane (Expanded False)
''' and widens it again.
''' </summary>
Public Class NavigationPane
    Inherits Panel

    Private ReadOnly btnCollapse As New Button With {.Dock = DockStyle.Right, .Width = 24, .Text = "<", .FlatStyle = FlatStyle.Flat, .Visible = False}
    Private _canCollapse As Boolean
    Private _expandedWidth As Integer

    Public ReadOnly Property Items As ItemCollection(Of BaseItem)
    Public ReadOnly Property TitlePanel As New PanelEx
    Public ReadOnly Property NavigationBar As New NavigationBar
    Public Property AnimationTime As Integer
    Public Property AutoSizeButtonImage As Boolean
    Public Property ConfigureAddRemoveVisible As Boolean
    Public Property ConfigureItemVisible As Boolean
    Public Property ConfigureNavOptionsVisible As Boolean
    Public Property ConfigureShowHideVisible As Boolean
    Public Property ImageSizeSummaryLine As Size
    Public Property ItemPaddingBottom As Integer
    Public Property ItemPaddingTop As Integer
    Public Property Style As eDotNetBarStyle

    Public Sub New()
        Items = New ItemCollection(Of BaseItem)(AddressOf ShowSelected)
        TitlePanel.Dock = DockStyle.Top
        TitlePanel.Controls.Add(btnCollapse)
        AddHandler btnCollapse.Click, AddressOf Collapse_Click
        NavigationBar.Dock = DockStyle.Bottom
        Controls.Add(TitlePanel)
        Controls.Add(NavigationBar)
    End Sub

    Public Property NavigationBarHeight As Integer
        Get
            Return NavigationBar.Height
        End Get
        Set(ByVal value As Integer)
            NavigationBar.Height = value
        End Set
    End Property

    Public Property CanCollapse As Boolean
        Get
            Return _canCollapse
        End Get
        Set(ByVal value As Boolean)
            _canCollapse = value
            btnCollapse.Visible = value
        End Set
    End Property

    Public Property Expanded As Boolean
        Get
            Return _expandedWidth = 0
        End Get
        Set(ByVal value As Boolean)
            If value = Expanded Then Exit Property
            If value Then
                Width = _expandedWidth
                _expandedWidth = 0
            Else
                _expandedWidth = Width
                Width = btnCollapse.Width + Padding.Horizontal + 2
            End If
            btnCollapse.Text = If(value, "<", ">")
        End Set
    End Property

    Public Property SelectedPanel As NavigationPanePanel
        Get
            Return Controls.OfType(Of NavigationPanePanel)().FirstOrDefault(Function(p) p.ParentItem IsNot Nothing AndAlso p.ParentItem.Checked)
        End Get
        Set(ByVal value As NavigationPanePanel)
            For Each b As ButtonItem In Items.OfType(Of ButtonItem)()
                b.Checked = (b Is value.ParentItem)
            Next
        End Set
    End Property

    ''' <summary>
    ''' Shows the checked item's panel and title, and redraws the buttons.
    ''' </summary>
    Private Sub ShowSelected()
        Dim selected As NavigationPanePanel = SelectedPanel
        For Each p As NavigationPanePanel In Controls.OfType(Of NavigationPanePanel)()
            p.Visible = (p Is selected)
        Next
        If selected IsNot Nothing Then TitlePanel.Text = selected.ParentItem.Text

        Dim buttons As Control.ControlCollection = NavigationBar.Controls
        Do While buttons.Count > Items.Count
            buttons(buttons.Count - 1).Dispose()
        Loop
        Do While buttons.Count < Items.Count
            Dim nb As New Button With {.FlatStyle = FlatStyle.Flat, .TextAlign = ContentAlignment.MiddleLeft, .Tag = buttons.Count}
            AddHandler nb.Click, AddressOf Item_Click
            buttons.Add(nb)
        Loop
        Dim cs As ColorScheme = NavigationBar.ColorScheme
        For i As Integer = 0 To Items.Count - 1
            Dim bi As ButtonItem = TryCast(Items(i), ButtonItem)
            Dim b As Button = CType(buttons(i), Button)
            b.Text = Items(i).Text
            b.BackColor = Pick(If(bi IsNot Nothing AndAlso bi.Checked, cs.ItemCheckedBackground, cs.ItemBackground), SystemColors.Control)
            b.FlatAppearance.MouseOverBackColor = Pick(cs.ItemHotBackground, b.BackColor)
            b.FlatAppearance.BorderColor = Pick(cs.ItemHotBorder, SystemColors.ControlDark)
            If bi IsNot Nothing AndAlso bi.FontBold <> b.Font.Bold Then b.Font = New Font(Font, If(bi.FontBold, FontStyle.Bold, FontStyle.Regular))
        Next
    End Sub

    Private Sub Item_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim item As ButtonItem = TryCast(Items(CInt(CType(sender, Button).Tag)), ButtonItem)
        If item Is Nothing Then Exit Sub
        For Each b As ButtonItem In Items.OfType(Of ButtonItem)()
            b.Checked = (b Is item)
        Next
        item.RaiseClick()
    End Sub

    Private Sub Collapse_Click(ByVal sender As Object, ByVal e As EventArgs)
        Expanded = Not Expanded
    End Sub

    ''' <summary>
    ''' Keeps the title and the button area last in the controls, so they are docked before the
    ''' pages fill the rest.
    ''' </summary>
    Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
        MyBase.OnControlAdded(e)
        TitlePanel.SendToBack()
        NavigationBar.SendToBack()
    End Sub

    ''' <summary>
    ''' The colour scheme is set after the designer's code, so the buttons are redrawn once the
    ''' pane is shown.
    ''' </summary>
    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()
        ShowSelected()
    End Sub

End Class
