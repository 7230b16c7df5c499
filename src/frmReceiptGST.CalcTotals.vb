' Drives item entry and running GST totals on the receipt form: a search box picks an item through
' a popup grid, the item's quantity, rate and tax percent give a line amount, and a summary grid
' is rebuilt from every item row. calcItemAmount computes the line being entered, stores its
' pre-tax value in dblInetamount and then calls CALCTOTAL, which starts its net total from that
' field, so the field must be set before the totals run. CALCTOTAL splits each row's tax into CGST
' and SGST halves or a single IGST share, depending on whether the company state matches the
' chosen state code. It then tags the invoice B2B, B2CL or B2CS from the GSTIN and the balance.
' Key handling on the search box routes Enter through one of three smart search modes and moves
' the popup selection with arrow and page keys.
Partial Public Class frmReceiptGST
    Inherits System.Windows.Forms.Form

#Region "Constants"
#End Region
#Region "variables"

#End Region
    ''' <summary>
    ''' Runs two separate Try blocks for every key: the first acts on function keys and Enter, the
    ''' second moves the popup selection and cycles search types. Both run for the same key, so when
    ''' Enter has hidden the popup in the first block, the second block skips its work.
    ''' </summary>
    Public Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtSearch.KeyDown
        ' Starts at 0 and is only reassigned when a move is possible, so Down on the last row
        ' leaves it at 0 and selects the first row; with 5 rows and row 4 selected, Down goes to
        ' row 0.
        Dim rind As Integer
        Try

            ' F3, F4 and F8 act only while the popup is open; F6 with the popup open is matched
            ' but does nothing, so it never reaches the Enter branch.
            If e.KeyCode = Keys.F3 And panelsearch.Visible = True Then
                btnNew_Click(sender, e)
            ElseIf e.KeyCode = Keys.F4 And panelsearch.Visible = True Then
                btnItemEdit_Click(sender, e)
            ElseIf e.KeyCode = Keys.F8 And panelsearch.Visible = True Then
                BTNrEFRESHsUBWINDOW_Click(sender, e)
            ElseIf e.KeyCode = Keys.F6 And panelsearch.Visible = True Then
            ElseIf e.KeyCode = Keys.Enter Then
                ' An empty search with the popup closed has nothing to choose from, while an empty
                ' search with the popup open still goes on so the highlighted row can be picked.
                If txtSearch.Text.Trim = "" And panelsearch.Visible = False Then
                    Dim n As New notifier
                    n.shownotification("Searching items", "Could not find any item")
                    Exit Sub
                Else
                    If mytrans.IntSmartSearchBehavourMode = SmartSearchBehavourModes.SearchList Then

                        panelsearch.Visible = False
                        If dgvSubMenu.Rows.Count = 0 Then Exit Sub
                        ' Falls back to the first row when none is highlighted, then keeps the
                        ' item id from column 0 in the Tag, which FillItem receives as its id
                        ' argument.
                        If dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True
                        txtSearch.Tag = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
                        ' Looks the item up by id alone, with empty text and name; on success
                        ' focus goes to quantity or straight to amount depending on blnshowQty.
                        If FillItem("", 0, CInt(Val(txtSearch.Tag)), "") = True Then
                            panelsearch.Visible = False
                            If mytrans.blnshowQty Then
                                txtQty.Focus()
                            Else
                                txtAmount.Focus()
                            End If

                        End If
                        panelsearch.Visible = False

                    ElseIf mytrans.IntSmartSearchBehavourMode = SmartSearchBehavourModes.JustSearch Then

                        ' When the popup is hidden, the Tag from the previous selection is passed
                        ' on unchanged. With no row selected the first row is taken.
                        If panelsearch.Visible Then
                            If dgvSubMenu.Rows.Count > 0 AndAlso dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True
                            If dgvSubMenu.SelectedRows.Count > 0 Then txtSearch.Tag = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
                        End If
                        ' Passes both the typed text and the id kept in Tag; when FillItem finds
                        ' no item, the popup is shown again listing matches for the text.
                        If FillItem(txtSearch.Text, 0, CInt(Val(txtSearch.Tag)), "") = True Then
                            panelsearch.Visible = False
                            txtQty.Focus()
                        Else
                            ShowSubWindow(txtSearch.Text)
                        End If
                    ElseIf mytrans.IntSmartSearchBehavourMode = SmartSearchBehavourModes.JustSearchDispname_NoWildcard_evethoughitexactItem Then
                        If panelsearch.Visible Then
                            txtSearch.Tag = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
                        End If

                        ' The typed text goes in as the fourth argument rather than the first,
                        ' together with the id from Tag; when nothing is found the popup is shown
                        ' again.
                        If FillItem("", 0, CInt(Val(txtSearch.Tag)), txtSearch.Text) = True Then
                            panelsearch.Visible = False
                            txtQty.Focus()

                        Else
                            ShowSubWindow(txtSearch.Text)
                        End If

                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

        Try
            Dim txtbox As TextBox = DirectCast(sender, TextBox)

            If panelsearch.Visible = True Then
                If dgvSubMenu.Rows.Count = 0 Then Exit Sub
                ' Makes sure a row is selected so the SelectedRows(0) reads below have a row to
                ' work from.
                If dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True
                If e.KeyValue = Keys.Down Then

                    If dgvSubMenu.SelectedRows(0).Index < dgvSubMenu.RowCount - 1 Then rind = dgvSubMenu.SelectedRows(0).Index + 1
                    dgvSubMenu.ClearSelection()
                    If rind > -1 Then dgvSubMenu.Rows(rind).Selected = True
                    e.Handled = True
                ElseIf e.KeyValue = Keys.Up Then

                    ' Up moves one row back and is held at 0, so unlike Down it does not wrap: Up
                    ' on row 0 stays on row 0.
                    If dgvSubMenu.SelectedRows(0).Index < dgvSubMenu.RowCount Then rind = dgvSubMenu.SelectedRows(0).Index - 1
                    If rind < 0 Then rind = 0
                    dgvSubMenu.ClearSelection()
                    If rind > -1 Then dgvSubMenu.Rows(rind).Selected = True
                    e.Handled = True
                End If
                ' Read after the move, so the label shows column 1 of the newly highlighted row.
                lblSelected.Text = dgvSubMenu.SelectedRows(0).Cells(1).Value
                ' On the last row there is no next row to check, so the scroll check is skipped.
                If dgvSubMenu.SelectedRows(0).Index + 1 < dgvSubMenu.Rows.Count AndAlso dgvSubMenu.Rows(dgvSubMenu.SelectedRows(0).Index + 1).Displayed = False Then dgvSubMenu.FirstDisplayedScrollingRowIndex = dgvSubMenu.SelectedRows(0).Index

                ' PageDown and PageUp cycle the search type combo in a ring; with 3 types,
                ' PageDown from index 2 goes to 0.
                If e.KeyCode = Keys.PageDown Then
                    If cboSearchType.SelectedIndex < cboSearchType.Items.Count - 1 Then
                        cboSearchType.SelectedIndex = cboSearchType.SelectedIndex + 1
                    Else
                        cboSearchType.SelectedIndex = 0
                    End If
                ElseIf e.KeyCode = Keys.PageUp Then
                    If cboSearchType.SelectedIndex > 0 Then
                        cboSearchType.SelectedIndex = cboSearchType.SelectedIndex - 1
                    Else
                        ' PageUp from the first search type wraps to the last, as PageDown from
                        ' the last wraps to 0.
                        cboSearchType.SelectedIndex = cboSearchType.Items.Count - 1

                    End If
                End If
            End If

        Catch ex As Exception
            ' Errors whose message mentions an index, such as an out-of-range row lookup, are
            ' dropped silently; all others are shown to the user.
            If InStr(ex.Message, "Index") > 0 Then
            Else
                MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            End If
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the summary grid dgv from DGVItem. Slots: 1 total quantity, 2 sum of row amounts, 3
    ''' amounts of rows with a tax percent, 4 amounts of rows without one, 5 and 9 total tax, 6
    ''' CGST, 7 SGST, 8 IGST, CledgerID net, 13 return category, 14 supply type.
    ''' </summary>
    Private Sub CALCTOTAL()
        Try
            ' Every slot is zeroed first, so an error partway through the loop leaves zeros rather
            ' than totals from the previous run.
            dgv.SetValue(1, "00")
            dgv.SetValue(3, "0.00")
            dgv.SetValue(4, "0.00")
            dgv.SetValue(5, "0.00")
            dgv.SetValue(6, "0.00")
            dgv.SetValue(7, "0.00")
            dgv.SetValue(8, "0.00")
            dgv.SetValue(9, "0.00")
            dgv.SetValue(cCGST, "0.00")
            dgv.SetValue(cNetAmount, "0.00")
            dgv.SetValue(CledgerID, "0.00")
            dgv.SetValue(13, "B2CS")
            ' A match between the company state and the chosen state code makes the supply
            ' intrastate; slot 14 is read back later to split each row's tax and to decide B2CL.
            If DCSApp.stateID = cmbStateCode.ItemData(cmbStateCode.SelectedIndex) Then
                dgv.SetValue(14, "INTRASTATE")
            Else
                dgv.SetValue(14, "INTERSTATE")
            End If



            Dim dblDisamt As Double = 0
            Dim dblBeforetaxamt As Double = 0
            Dim dblTAxexamt As Double = 0
            Dim dblAftertaxamt As Double = 0
            Dim dblCESS As Double = 0
            Dim dblTaxAmt As Double = 0
            Dim dBlGrossAmt As Double = 0
            Dim dblIGSTTOTAMt As Double = 0
            Dim dblCGSTSGST As Double = 0
            Dim dblExcemptAmount As Double = 0
            Dim dblSgstSuppliedAmt, dblIGSTSuppliedAmt As Double
            Dim dblTotalDiscount As Double = 0


            Dim dblTotalCESR As Double = 0
            ' Starts from the pre-tax value of the line still being entered, set by
            ' calcItemAmount, so that line counts in the net before it becomes a grid row.
            Dim dblNetAmount As Double = dblInetamount


            Dim i As Integer
            Dim dblRDPer As Double


            ' Only rows whose ledger name cell holds a value and whose Tag parses to a positive
            ' number are counted; serial numbers use the grid index, so skipped rows leave gaps in
            ' the numbering.
            For i = 0 To DGVItem.Rows.Count - 1
                If DGVItem.Item(CLedgerName, i).Value IsNot Nothing Then
                    If Val(DGVItem.Item(CLedgerName, i).Tag.ToString) > 0 Then
                        ' A DBNull quantity is replaced by 0 in the cell itself.
                        If IsDBNull(DGVItem.Item(CQty, i).Value) Then DGVItem.Item(CQty, i).Value = 0
                        dblDisamt = Val(DGVItem.Item(cAmount, i).Value.ToString)
                        dblTAxexamt = Val(DGVItem.Item(CQty, i).Value.ToString)
                        ' The gross adds up quantity cells, not amounts, and ends up in slot 1.
                        dBlGrossAmt = dBlGrossAmt + dblTAxexamt
                        DGVItem.Item(CSlNo, i).Value = i + 1
                        dblRDPer = Val(DGVItem.Item(ctaxPer, i).Value.ToString)
                        dblBeforetaxamt = dblDisamt
                        dblTotalDiscount = dblTotalDiscount + dblBeforetaxamt
                        ' A positive percent gives tax = amount × percent / 100 and counts the
                        ' amount as taxed; otherwise the amount is counted as untaxed in
                        ' dblTotalCESR and also kept in dblCESS for the NoTax branch.
                        If Val(DGVItem.Item(ctaxPer, i).Value.ToString) > 0 Then
                            dblCESS = 0
                            dblTaxAmt = dblDisamt * Val(Val(DGVItem.Item(ctaxPer, i).Value.ToString)) / 100
                            dblExcemptAmount = dblExcemptAmount + dblBeforetaxamt

                        Else
                            dblTaxAmt = 0
                            dblCESS = dblDisamt
                            dblTotalCESR = dblTotalCESR + dblCESS
                        End If


                        ' In this mode the cells are cleared and the row carries no tax in the
                        ' row net or the tax total.
                        If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = TaxModes.NoTax Then
                            dblTaxAmt = 0
                            ' dblCESS holds the row amount only when its percent is 0, so a taxed
                            ' row shows 0 as taxable in this mode.
                            DGVItem.Item(ctaxable, i).Value = dblCESS
                            DGVItem.Item(ctax, i).Value = 0
                            DGVItem.Item(cCGST, i).Value = 0
                            DGVItem.Item(cSGST, i).Value = 0
                            DGVItem.Item(cIGST, i).Value = 0

                            DGVItem.Item(cCGST, i).Tag = 0
                            DGVItem.Item(cSGST, i).Tag = 0
                            DGVItem.Item(cIGST, i).Tag = 0
                        ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = TaxModes.ExcemptTax Then

                            If Val(DGVItem.Item(ctaxPer, i).Value.ToString) > 0 Then

                                DGVItem.Item(ctaxable, i).Value = dblDisamt
                                DGVItem.Item(ctax, i).Value = dblTaxAmt
                            Else
                                DGVItem.Item(ctaxable, i).Value = dblDisamt

                                DGVItem.Item(ctax, i).Value = dblTaxAmt
                            End If
                            ' The row keeps its computed tax in the tax cell and in its net, while
                            ' the three split columns and their rate tags are zeroed.
                            DGVItem.Item(cCGST, i).Value = 0
                            DGVItem.Item(cSGST, i).Value = 0
                            DGVItem.Item(cIGST, i).Value = 0

                            DGVItem.Item(cCGST, i).Tag = 0
                            DGVItem.Item(cSGST, i).Tag = 0
                            DGVItem.Item(cIGST, i).Tag = 0

                        ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = TaxModes.SGST Then

                            If Val(DGVItem.Item(ctaxPer, i).Value.ToString) > 0 Then

                                DGVItem.Item(ctaxable, i).Value = dblDisamt
                            Else
                                DGVItem.Item(ctaxable, i).Value = dblDisamt
                            End If
                            DGVItem.Item(ctax, i).Value = dblTaxAmt


                            ' Example: amount 1000 at 18% gives tax 180; interstate puts 180 in
                            ' IGST with tag 18, intrastate puts 90 each in CGST and SGST with tags
                            ' 9.
                            If dgv.GetValue(14).ToString = "INTERSTATE" Then

                                DGVItem.Item(cCGST, i).Value = 0
                                DGVItem.Item(cSGST, i).Value = 0
                                DGVItem.Item(cIGST, i).Value = dblTaxAmt


                                DGVItem.Item(cCGST, i).Tag = 0
                                DGVItem.Item(cSGST, i).Tag = 0
                                DGVItem.Item(cIGST, i).Tag = Val(DGVItem.Item(ctaxPer, i).Value.ToString)
                            Else
                                DGVItem.Item(cCGST, i).Value = dblTaxAmt * 0.5
                                DGVItem.Item(cSGST, i).Value = dblTaxAmt * 0.5
                                DGVItem.Item(cIGST, i).Value = 0

                                DGVItem.Item(cCGST, i).Tag = Val(DGVItem.Item(ctaxPer, i).Value.ToString) * 0.5
                                DGVItem.Item(cSGST, i).Tag = Val(DGVItem.Item(ctaxPer, i).Value.ToString) * 0.5
                                DGVItem.Item(cIGST, i).Tag = 0
                            End If
                        End If

                        ' Row net is amount plus tax, 1180 in the example above; the split totals
                        ' are read back from the cells, so modes that zero them add nothing to
                        ' slots 6 to 8.
                        dblAftertaxamt = dblTaxAmt + dblBeforetaxamt
                        dblCGSTSGST = dblCGSTSGST + Val(DGVItem.Item(cCGST, i).Value)
                        dblSgstSuppliedAmt = dblSgstSuppliedAmt + Val(DGVItem.Item(cSGST, i).Value)
                        dblIGSTSuppliedAmt = dblIGSTSuppliedAmt + Val(DGVItem.Item(cIGST, i).Value)

                        ' Total tax adds dblTaxAmt in every mode, so ExcemptTax rows count here
                        ' even though their split columns are 0.
                        dblIGSTTOTAMt = dblIGSTTOTAMt + dblTaxAmt

                        DGVItem.Item(cNetAmount, i).Value = FormatAmt(dblAftertaxamt, "")


                        ' Adds the formatted cell value, so the total follows whatever rounding
                        ' FormatAmt applied to each row.
                        dblNetAmount = Val(dblNetAmount) + DGVItem.Item(cNetAmount, i).Value
                    End If
                End If
            Next

            dgv.SetValue(CledgerID, FormatAmt(Val(Val(dblNetAmount)), DCSApp.Gdecimal))
            dgv.SetValue(2, FormatAmt(Val(dblTotalDiscount), DCSApp.Gdecimal))
            dgv.SetValue(3, FormatAmt(Val(dblExcemptAmount), DCSApp.Gdecimal))
            dgv.SetValue(4, FormatAmt(Val(dblTotalCESR), DCSApp.Gdecimal))
            dgv.SetValue(5, FormatAmt(Val(dblIGSTTOTAMt), DCSApp.Gdecimal))
            dgv.SetValue(9, FormatAmt(Val(dblIGSTTOTAMt), DCSApp.Gdecimal))
            dgv.SetValue(6, FormatAmt(Val(dblCGSTSGST), DCSApp.Gdecimal))
            dgv.SetValue(7, FormatAmt(Val(dblSgstSuppliedAmt), DCSApp.Gdecimal))
            dgv.SetValue(8, FormatAmt(Val(dblIGSTSuppliedAmt), DCSApp.Gdecimal))
            dgv.SetValue(CledgerID, FormatAmt(Val(Val(dblNetAmount)), DCSApp.Gdecimal))
            dgv.SetValue(1, FormatAmt(Val(Val(dBlGrossAmt)), DCSApp.Gdecimal))
            ' The displayed balance is the net total, and the B2CL threshold below is tested
            ' against it.
            Dim cs As Double = FormatAmt(Val(dblNetAmount), "")
            lblBalance.Text = Format(Val(cs), DCSApp.GBizAmt)
            ' lblBalance now holds this voucher's balance, so the B2CL test compares against it. A
            ' GSTIN of five or more characters makes the invoice B2B regardless of state or amount.
            If Val(Len(txtGSTNo.Text)) >= 5 Then

                dgv.SetValue(13, "GSTR1 B2B")
            ElseIf dgv.GetValue(14) = "INTERSTATE" And Val(lblBalance.Text) > 250000 Then
                dgv.SetValue(13, "GSTR1 B2CL")
            Else
                dgv.SetValue(13, "GSTR1 B2CS")

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub
    'calculate the current item amount
    Public Sub calcItemAmount()
        Try
            ' Needs at least four item master rows because the tax percent is read from row 3,
            ' column 1.
            If dgvItemMaster.Rows.Count < 4 Then Exit Sub
            dgvItemMaster.ColumnCount = 2
            If dgvItemMaster.Rows.Count > 2 Then dblTaxPer = Val(dgvItemMaster.Item(1, 3).Value)

            ' A blank or zero quantity becomes 1 before any product is taken.
            If Val(txtQty.Text) = 0 Then txtQty.Text = 1
            Dim TaxValue As Double = 0
            ' ExcemptTax and SGST both charge qty × rate × percent / 100, while NoTax and any
            ' other mode give 0; qty 2, rate 50 at 12% gives 12.
            If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = TaxModes.NoTax Then

                TaxValue = 0
            ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = TaxModes.ExcemptTax Then

                TaxValue = Val(Val(txtQty.Text) * Val(txtAmount.Text)) * dblTaxPer / 100
            ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = TaxModes.SGST Then

                TaxValue = Val(Val(txtQty.Text) * Val(txtAmount.Text)) * dblTaxPer / 100
            End If

            DblAmount = Val(txtAmount.Text)
            dblGrossValue = Val(txtQty.Text) * Val(txtAmount.Text)
            ' Only the pre-tax value goes into dblInetamount, which CALCTOTAL adds to its net
            ' without tax; the tax appears only in txtNetAmount, 112 for the example.
            dblInetamount = dblGrossValue

            txtNetAmount.Text = FormatAmt(dblInetamount + TaxValue, "")

            ' Called last so the totals see the updated dblInetamount.
            CALCTOTAL()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

End Class
