' Handles the touch-entry form's toolbar buttons and its bill search grid. Several buttons only
' record the active entry mode as text in lblActiveSearh, sometimes also moving focus or starting
' an edit of the current item row's rate. The print settings panel is shown centred over the form
' and hidden by its close button. Clicks in the bill search grid either open the clicked voucher
' through LoadForm or, in the Processed column, show a hint about converting. Pressing Enter in
' the voucher number box reloads the convertible vouchers.
Imports System
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class frmTouchEntry
    Inherits System.Windows.Forms.Form

    'variables

    Private Sub btnDiscount_Click(sender As Object, e As EventArgs) Handles btnDiscount.Click
        ' The BlnBillDiscAmtEntry setting decides whether the discount is entered as an amount or
        ' as a percentage, and both the mode text and the focused box follow that choice.
        If mytrans.BlnBillDiscAmtEntry Then
            lblActiveSearh.Text = "DiscountAmount"
            txtDiscAmount.Focus()
        Else
            lblActiveSearh.Text = "DiscountPercentage"
            txtDiscper.Focus()

        End If
    End Sub
    Private Sub btnMobile_Click(sender As Object, e As EventArgs) Handles btnMobile.Click
        lblActiveSearh.Text = "Mobile"
    End Sub

    Private Sub btnParty_Click(sender As Object, e As EventArgs) Handles btnParty.Click
        lblActiveSearh.Text = "Party"
    End Sub

    Private Sub btnrate_Click(sender As Object, e As EventArgs) Handles btnrate.Click
        Try
            ' With no item rows, Mrowindex would point at nothing, so the user is asked to add
            ' items first.
            If dgvItem.Rows.Count = 0 Then
                MsgBox("Please Add Items", MsgBoxStyle.Information)
                Exit Sub
            End If

            With dgvItem
                Dim cell = .Rows(Mrowindex).Cells("Rate")
                ' The rate is blanked before editing so that the typed value starts from empty;
                ' BeginEdit(True) also selects the cell's content.
                cell.Value = ""
                dgvItem.CurrentCell = cell
                .BeginEdit(True)
                lblActiveSearh.Text = "Edit ItemRate"
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub btnprintSettings_Click(sender As Object, e As EventArgs) Handles btnprintSettings.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            panelPrintSettings.Visible = True
            panelPrintSettings.BringToFront()
            ' The Double result is rounded when assigned to Left, so for a form 1000 wide and a
            ' panel 400 wide, Left becomes 300.
            panelPrintSettings.Left = (Me.Width - panelPrintSettings.Width) / 2
            panelPrintSettings.Top = (Me.Height - panelPrintSettings.Height) / 2
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub btnCloseprintSettings_Click(sender As Object, e As EventArgs) Handles btnCloseprintSettings.Click
        panelPrintSettings.Visible = False
    End Sub

    Private Sub DGVBillSearch_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVBillSearch.CellClick
        Try
            Try
                ' In the hold, quotation, order or cancelled views, every Processed tick is
                ' cleared on each click, so ticks from earlier clicks are removed.
                If btnholdshow.Checked Or btnQuotation.Checked Or btnOrder.Checked Or btnCancelledShow.Checked Then
                    For Each ro In DGVBillSearch.Rows
                        If ro.Cells(DGVBillSearch.Columns("Processed").Index).Value = True Then
                            ro.Cells(DGVBillSearch.Columns("Processed").Index).Value = (False)
                        End If
                    Next
                End If
                Dim RwIndex As Int32 = Convert.ToInt64(DGVBillSearch.CurrentCell.RowIndex)
                ' Rows whose fourth cell has no value are ignored; the first cell holds the
                ' voucher master id.
                If IsNothing(DGVBillSearch.Rows(RwIndex).Cells(3).Value) Then Exit Sub
                ' Convert.ToInt64 followed by narrowing to Int32 throws when an id is outside the
                ' Int32 range, and the inner Catch then shows the message.
                Dim masterid As Int32 = Convert.ToInt64(DGVBillSearch.Rows(RwIndex).Cells(0).Value)
                If DGVBillSearch.CurrentCell.ColumnIndex = DGVBillSearch.Columns("Show").Index Then
                    LoadForm(cmbVchtype.Text, True, masterid, False, _
                             Val(cmbVchtype.ItemData(cmbVchtype.SelectedIndex)), _
                             Val(cmbVchtype.ItemDataString(cmbVchtype.SelectedIndex)), _
                             False, False, Nothing, False, Nothing, "")

                End If
                If DGVBillSearch.CurrentCell.ColumnIndex = DGVBillSearch.Columns("Processed").Index Then
                    Dim pr As Int64
                    ' A DBNull in the Processed cell is read as 0.
                    If IsDBNull(DGVBillSearch.Rows(RwIndex).Cells(DGVBillSearch.Columns("Processed").Index).Value) Then
                        pr = 0
                    Else

                        pr = DGVBillSearch.Rows(RwIndex).Cells(DGVBillSearch.Columns("Processed").Index).Value
                    End If

                    ' The balloon stays visible for 5000 ms.
                    NotifyIcon("Convert Assitant", "Click Convert Button to convert these vouchers processed. ", 5000)

                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub txtSearchVchNo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearchVchNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter runs the search using the typed voucher number and an empty second argument.
            LOADCONVERTVOUCHERS(txtSearchVchNo.Text, "")
        End If
    End Sub


    Private Sub txtSearchVchNo_TextChanged(sender As Object, e As EventArgs) Handles txtSearchVchNo.TextChanged
    End Sub
End Class
