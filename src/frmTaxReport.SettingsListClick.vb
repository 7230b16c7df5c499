Partial Public Class frmTaxReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clicking a statement name in the settings list fills that statement.
    ''' </summary>
    Private Sub dgvSettings_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSettings.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        RefreshAccountingVoucher(dgvSettings.Item(0, e.RowIndex).Value & "")
    End Sub

End Class
