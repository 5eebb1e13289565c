Partial Class ManagePayersAndRecipients

    ''' <summary>
    ''' Mono raises CellClick before it selects the clicked cell, and dgvFiler_CellClick reads the
    ''' selected cell: selecting it on mouse-down hands it the payer the user clicked.
    ''' </summary>
    Private Sub dgvFiler_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvFiler.CellMouseDown
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso e.Button = MouseButtons.Left Then dgvFiler.CurrentCell = dgvFiler(e.ColumnIndex, e.RowIndex)
    End Sub

End Class
