' Two button handlers on the command window. One re-saves existing vouchers of the selected type
' by passing them to the matching form's ResaveVouchers routine. The other negates every positive
' BatchID in tblItemStock after the user confirms. Both show a wait cursor and restore the default
' cursor whether they succeed or fail.
Partial Public Class frmCommandWindow
    Inherits System.Windows.Forms.Form

    Private Sub ResaveAccounts_Click(sender As System.Object, e As System.EventArgs) Handles ResaveAccounts.Click
        Try

            Me.Cursor = Cursors.WaitCursor
            ' The selected item's ItemDataString code picks the handling form. Codes outside 1-4,
            ' 7-10 and 1005 do nothing. Only the 1-4 branch passes the date range and the
            ' customer-offer flag.
            Select Case Val(cboVchtype.ItemDataString(cboVchtype.SelectedIndex))
                Case 1, 2, 3, 4
                    frmtransaction.ResaveVouchers(Val(cboVchtype.ItemData(cboVchtype.SelectedIndex)), Val(cboVchtype.ItemDataString(cboVchtype.SelectedIndex)), False, dtpFrom.Value, dtpTo.Value, chkResaveCustomerOfferOnly.Checked)
                Case 7, 8, 9, 10 ' GST Transaction
                    frmReceiptGST.ResaveVouchers(Val(cboVchtype.ItemData(cboVchtype.SelectedIndex)), Val(cboVchtype.ItemDataString(cboVchtype.SelectedIndex)), False)
                Case 1005
                    frmLedger.ResaveVouchers(Val(cboVchtype.ItemData(cboVchtype.SelectedIndex)), Val(cboVchtype.ItemDataString(cboVchtype.SelectedIndex)))
            End Select

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub btnBatchCodeReset_Click(sender As System.Object, e As System.EventArgs) Handles btnBatchCodeReset.Click
        Try

            Me.Cursor = Cursors.WaitCursor

            If MsgBox("Do you want To Reset Batch Code series. it may duplicate batch codes", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim cnSQL As sqlControl = New sqlControl
                ' Multiplying by -1 flips each positive ID, so 42 becomes -42. Zero or negative
                ' IDs are left unchanged.
                cnSQL.Execute(" UPDATE tblItemStock Set BatchID=BatchID*-1 where BatchID >0 ")
                MsgBox("Done")
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' Unlike the resave handler, an error here restores the cursor without showing any
            ' message.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
