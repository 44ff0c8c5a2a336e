''' <summary>
''' Shows one row from a BindingSource: LoadItem stores the source and its current row, navigates
''' the browser to the row's link, loads its notes and marks the row read. LoadItem must run before
''' either button, since both handlers use what it stores. OK saves edited notes and their flag;
''' Delete sets the status and ends the edit.
''' </summary>
Public Class frmDesc

    Dim searchitm As DataRowView
    Dim bs As BindingSource


    Public Sub LoadItem(ByRef bs As BindingSource)
        Me.bs = bs
        searchitm = CType(bs.CurrencyManager.Current, DataRowView)
        wbbListing.Navigate(searchitm("link").ToString)

        txtNotes.Text = searchitm.Item("notes").ToString
        CType(bs.CurrencyManager.Current, DataRowView)("read") = "X"
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' Both sides are trimmed, so an edit that only adds or removes surrounding whitespace
        ' changes neither the notes nor the flag.
        If searchitm.Item("notes").ToString.Trim <> txtNotes.Text.Trim Then
            searchitm.Item("notes") = txtNotes.Text.Trim

            If txtNotes.Text.Trim.Length > 0 Then
                searchitm.Item("notesavailable") = "X"
            Else
                searchitm.Item("notesavailable") = ""
            End If

        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK


    End Sub

    Private Sub pnlDesc_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlDesc.MouseHover
        btnOK.Focus()
    End Sub

    Private Sub txtNotes_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNotes.MouseHover
        txtNotes.Focus()
    End Sub

    Private Sub wbbListing_Navigated(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles wbbListing.Navigated
        wbbListing.Focus()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Reads the source's current row again rather than the stored row, and EndEdit commits the
        ' edit.
        CType(bs.CurrencyManager.Current, DataRowView)("status") = "deleted"
        bs.EndEdit()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
