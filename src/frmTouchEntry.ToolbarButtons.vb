Partial Public Class frmTouchEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the accounts posting of the open voucher (the accounts panel, Ctrl+Shift+A).
    ''' </summary>
    Private Async Sub btnAccounts_Click(sender As Object, e As EventArgs) Handles btnAccounts.Click
        Await AccountsPostingAsync()
    End Sub

    ''' <summary>
    ''' Exports the item lines of this voucher to a CSV file under c:\DCSData\Temp.
    ''' </summary>
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        exportGridToCSV(dgvItem, mytrans.MVchType & " " & txtvchnoPrefix.Text & txtVchNo.Text, Format(dtpVchDate.Value, "dd/MMM/yyyy"), txtpartySearch.Text)
    End Sub

    ''' <summary>
    ''' Opens the item master for the stock row selected in the item search list.
    ''' </summary>
    Private Sub btnItemEdit_Click(sender As Object, e As EventArgs) Handles btnItemEdit.Click
        Try
            If Val(dgvSubMenu.Rows.Count.ToString) < 1 Then Exit Sub
            If dgvSubMenu.CurrentRow.Cells(1).Value.ToString Is Nothing Then Exit Sub
            Dim MstockID As Long = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
            Dim MItemid As Object = GetTableValue("vwstockqty", "ItemID", "where ItemStockID=" & MstockID)
            myItemDetails.ItemStockID = MstockID
            myItemDetails.ItemID = CLng(MItemid)
            myItemDetails.UnitID = 0
            myItemDetails.Status = ""
            LoadForm("ITEMMASTER", True, CLng(MItemid), False, 0, 0, False, False, Me, False, Nothing, "")
        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Close Counter: shows the counter closing of this counter for the voucher date.
    ''' </summary>
    Private Sub btnMyreport_Click(sender As Object, e As EventArgs) Handles btnMyreport.Click
        If DCSApp.CounterID = 0 Then
            MsgBox("Counter is closed.Kindly open the counter and try again ")
            Exit Sub
        End If
        Try
            Me.Cursor = Cursors.WaitCursor
            frmCounterClosing.MVchTypeID = mytrans.MVchTypeID
            frmCounterClosing.mvchdate = dtpVchDate.Value
            frmCounterClosing.ShowDialog()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, vbInformation)
        End Try
    End Sub

    ''' <summary>
    ''' Delete removes the selected print scheme, from tblReportXML first and then from the list.
    ''' </summary>
    Private Sub cmbPrintScheme1_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbPrintScheme1.KeyDown, cmbPrintScheme2.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                Dim cmb As DCSCustomControls.ComboBoxDCS = CType(sender, DCSCustomControls.ComboBoxDCS)
                If MsgBox("Do you want to remove this print scheme", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    rs.Execute("Delete from tblReportXML where reportID=" & cmb.ItemData(cmb.SelectedIndex))
                    cmb.Items.RemoveAt(cmb.SelectedIndex)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
