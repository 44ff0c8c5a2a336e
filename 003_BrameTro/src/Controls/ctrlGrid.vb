Namespace Controls
''' <summary>
''' A results grid. LoadResults binds a view through a BindingSource, and clicks on the grid come
''' out as the events ucSearchPackage handles: the title opens the item, the notes mark opens the
''' notes and a double-click shows the item's detail.
''' </summary>
Public Class ctrlGrid

    Public Event OpenItem(ByVal itemLink As String)
    Public Event OpenNotes(ByVal notes As String, ByRef bs As BindingSource)
    Public Event GridClicked()
    Public Event ShowDescription(ByRef bs As BindingSource)

    Private bs As New BindingSource

    Public Property SearchName As String = ""
    Public Property Loaded As Boolean = False
    Public Property RecordsToReturn As Integer = 0
    Public Property SelectedRow As Integer = 0
    Public Property SelectStmt As String
    Public Property FromStmt As String
    Public Property WhereStmt As String
    Public Property ShowCheckBox As Boolean = False
    Public Property ShowExport As Boolean = False
    Public Property ShowOpen As Boolean = False
    Public Property ShowRemove As Boolean = False
    Public Property SingleSelect As Boolean = False

    ''' <summary>
    ''' The filter is set on the BindingSource, which hands it to the view as its RowFilter. Price
    ''' gets a column only when showPrice is set.
    ''' </summary>
    Public Sub LoadResults(ByVal view As DataView, ByVal showPrice As Boolean, ByVal filter As String)
        bs = New BindingSource
        bs.DataSource = view
        bs.Filter = filter
        dgvResults.AutoGenerateColumns = False
        dgvResults.DataSource = Nothing
        dgvResults.Columns.Clear()
        dgvResults.Columns.Add(New dgvTextBox("read", "Read"))
        dgvResults.Columns.Add(New dgvTextBox("title", "Title"))
        If showPrice Then dgvResults.Columns.Add(New dgvTextBox("price", "Price"))
        dgvResults.Columns.Add(New dgvTextBox("date", "Date"))
        dgvResults.Columns.Add(New dgvTextBox("notesavailable", "Notes"))
        dgvResults.Columns("coltitle").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        dgvResults.DataSource = bs
        Loaded = True
        SetCaption()
    End Sub

    Public Sub SetCaption()
        lblCaption.Text = SearchName & " (" & bs.Count & ")"
    End Sub

    ''' <summary>
    ''' The grid is bound to bs, so a row index is also the position in bs.
    ''' </summary>
    Private Sub dgvResults_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvResults.CellClick
        RaiseEvent GridClicked()
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
        bs.Position = e.RowIndex
        Select Case dgvResults.Columns(e.ColumnIndex).Name
            Case "coltitle"
                RaiseEvent OpenItem(CType(bs.Current, DataRowView)("link").ToString)
            Case "colnotesavailable"
                RaiseEvent OpenNotes(CType(bs.Current, DataRowView)("notes").ToString, bs)
        End Select
    End Sub

    Private Sub dgvResults_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvResults.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        bs.Position = e.RowIndex
        RaiseEvent ShowDescription(bs)
    End Sub

End Class
End Namespace
