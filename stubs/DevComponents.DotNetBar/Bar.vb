' Stand-in for the Bar of the DevComponents.DotNetBar control suite as BrameTro's main window
' uses it: a document bar with a tab per DockContainerItem.

''' <summary>
''' A row of tabs, one per item of Items (its Text, Tooltip and PredefinedTabColor), over the
''' Control of the selected item, which fills the rest. A click on a tab selects its item. Adding
''' an item adds its Control to the bar; removing it takes the Control away and, if it was
''' selected, selects the first item left.
''' </summary>
Public Class Bar
    Inherits Control

    Private WithEvents Strip As New TabStrip
    Private _selected As DockContainerItem

    Public ReadOnly Property Items As ItemCollection(Of DockContainerItem)

    Public Sub New()
        Items = New ItemCollection(Of DockContainerItem)(AddressOf ShowItems)
        Controls.Add(Strip)
    End Sub

    Public Property SelectedDockContainerItem As DockContainerItem
        Get
            Return _selected
        End Get
        Set(ByVal value As DockContainerItem)
            _selected = value
            ShowItems()
        End Set
    End Property

    Private Sub ShowItems()
        If Not Items.Contains(_selected) Then _selected = Items.FirstOrDefault()
        For Each c As Control In Controls.OfType(Of Control)().ToList()
            If c IsNot Strip AndAlso Not Items.Any(Function(i) i.Control Is c) Then Controls.Remove(c)
        Next
        Strip.SetCount(Items.Count)
        For i As Integer = 0 To Items.Count - 1
            Dim itm As DockContainerItem = Items(i)
            Strip.SetTab(i, itm.Text, itm.Tooltip, itm.TabColor, SystemColors.ControlText, itm Is _selected)
            If itm.Control IsNot Nothing Then
                itm.Control.Dock = DockStyle.Fill
                If itm.Control.Parent IsNot Me Then Controls.Add(itm.Control)
                itm.Control.Visible = (itm Is _selected)
            End If
        Next
    End Sub

    Private Sub Strip_TabClick(ByVal index As Integer) Handles Strip.TabClick
        SelectedDockContainerItem = Items(index)
    End Sub

    ''' <summary>
    ''' Keeps the tab row last in the controls, so it is docked before an item's Control fills the
    ''' rest.
    ''' </summary>
    Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
        MyBase.OnControlAdded(e)
        Strip.SendToBack()
    End Sub

End Class
