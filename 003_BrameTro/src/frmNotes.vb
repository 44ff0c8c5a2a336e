''' <summary>
''' Edits the notes of one result. OK and Cancel close the dialog through their DialogResult; the
''' caller reads Notes back only after OK.
''' </summary>
Public Class frmNotes

    Public Property Notes() As String
        Get
            Return txtNotes.Text
        End Get
        Set(ByVal Value As String)
            txtNotes.Text = Value
        End Set
    End Property

End Class
