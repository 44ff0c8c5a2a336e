' Defines a text grid column that can be left unbound, bound to a data property, or bound with a
' header.
Namespace Controls
Public Class dgvTextBox
    Inherits System.Windows.Forms.DataGridViewTextBoxColumn

    Public Sub New()

    End Sub

    Public Sub New(ByVal dataPropertyName As String)
        Me.DataPropertyName = dataPropertyName
    End Sub

    Public Sub New(ByVal dataPropertyName As String, ByVal columnHeader As String)
        Me.DataPropertyName = dataPropertyName
        Me.HeaderText = columnHeader
        ' Derives the column name by prefixing col, so property price gives colprice.
        Me.Name = "col" & dataPropertyName
    End Sub

End Class
End Namespace
