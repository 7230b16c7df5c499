' Handles the entry fields for the raw and scrap item lines on the repacking form, and moves a
' completed raw entry into the raw item grid. Quantity and rate edits recalculate the line amount
' as the user types. The Enter key either commits the line or acts as Tab, depending on
' mytrans.intEnterKeyBehavourMode and which box has focus. btnFillRaw_Click checks the entry, adds
' its quantity to a grid row with the same stock ID or fills a new last row, then resets the entry
' boxes. It recalculates totals and always leaves a blank row at the end of the grid for the next
' item.
Partial Public Class frmRepacking
    Inherits System.Windows.Forms.Form

    Private Sub txtQtyRaw_KeyDown(sender As Object, e As KeyEventArgs) Handles txtQtyRaw.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Only in mode 3 does Enter in the quantity box commit the raw line; in other
                ' modes the key is left alone here.
                If mytrans.intEnterKeyBehavourMode = 3 Then
                    txtQtyRaw.SuppressNavigation = True
                    ' Suppressing the key press stops the Enter character from reaching the text
                    ' box after the line has been filled.
                    e.SuppressKeyPress = True
                    btnFillRaw_Click(sender, e)
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub txtQtyRaw_TextChanged(sender As Object, e As EventArgs) Handles txtQtyRaw.TextChanged
        ' Any error from the calculation is swallowed, so typing never brings up a message box.
        On Error Resume Next
        Call calcItemAmountRaw()
    End Sub

    Private Sub txtQtyScrap_KeyDown(sender As Object, e As KeyEventArgs) Handles txtQtyScrap.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                If mytrans.intEnterKeyBehavourMode = 3 Then
                    txtQtyScrap.SuppressNavigation = True
                    e.SuppressKeyPress = True
                    ' Scrap counterpart of the quantity handler above, committing through
                    ' btnFillScrap_Click instead.
                    btnFillScrap_Click(sender, e)
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub txtQtyScrap_TextChanged(sender As Object, e As EventArgs) Handles txtQtyScrap.TextChanged
        On Error Resume Next
        Call calcItemAmountScrap()
    End Sub

    Private Sub txtRateRaw_KeyDown(sender As Object, e As KeyEventArgs) Handles txtRateRaw.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Mode 6 commits from the rate box. In every other mode, Enter moves focus like
                ' Tab and Shift+Enter moves it back like Shift+Tab, sent as simulated keystrokes.
                If mytrans.intEnterKeyBehavourMode = 6 Then
                    btnFillRaw_Click(sender, e)
                Else
                    If e.KeyCode = Keys.Enter Then
                        If e.Shift = False Then
                            SendKeys.Send("{TAB}")
                        Else
                            SendKeys.Send("+{TAB}")
                        End If
                    End If
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub txtRateRaw_TextChanged(sender As Object, e As EventArgs) Handles txtRateRaw.TextChanged
        On Error Resume Next
        Call calcItemAmountRaw()
    End Sub

    Private Sub txtRateScrap_KeyDown(sender As Object, e As KeyEventArgs) Handles txtRateScrap.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                If mytrans.intEnterKeyBehavourMode = 6 Then
                    btnFillScrap_Click(sender, e)
                Else
                    If e.KeyCode = Keys.Enter Then
                        If e.Shift = False Then
                            SendKeys.Send("{TAB}")
                        Else
                            SendKeys.Send("+{TAB}")
                        End If
                    End If
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub txtRateScrap_TextChanged(sender As Object, e As EventArgs) Handles txtRateScrap.TextChanged
        On Error Resume Next
        Call calcItemAmountScrap()
    End Sub

    Private Sub txtItemNameRaw_Click(sender As Object, e As EventArgs) Handles txtItemNameRaw.Click
        ' Opens the item master form for the item whose ID is held in the name box's Tag.
        Call LoadForm("ITEMMASTER", True, Val(txtItemNameRaw.Tag), False, 0, 0, False, False, Nothing, False, Nothing, "")
    End Sub

    Private Sub txtItemNameScrap_Click(sender As Object, e As EventArgs) Handles txtItemNameScrap.Click
        Call LoadForm("ITEMMASTER", True, Val(txtItemNameScrap.Tag), False, 0, 0, False, False, Nothing, False, Nothing, "")
    End Sub

    Private Sub txtSerialNoRaw_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSerialNoRaw.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Mode 9 commits from the serial number box; unlike the quantity box, the key
                ' press itself is not suppressed.
                If mytrans.intEnterKeyBehavourMode = 9 Then
                    txtSerialNoRaw.SuppressNavigation = True
                    Call btnFillRaw_Click(sender, e)
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub


    Private Sub btnFillRaw_Click(sender As Object, e As EventArgs) Handles btnFillRaw.Click
        Dim isUpdate As Boolean
        Dim rowIndex As Integer
        Dim iStockGroupID As Integer
        Dim iStockID As Long
        Dim iItemID As Integer
        Dim ibatchNoids As Integer

        Try
            ' An item name and a rate are both required; a missing one shows a five-second notice
            ' and adds nothing.
            If txtItemNameRaw.Text.ToString = "" Then
                NotifyIcon("ButtonFill", "Please enter Item details.", 5000)
                Exit Sub
            End If
            If txtRateRaw.Text.ToString = "" Then
                NotifyIcon("ButtonFill", "Please enter Rate.", 5000)
                Exit Sub
            End If

            If mytrans.MParentVchTypeID = 20 Then
                ' Compares the entered rate with the rate in row 10 of the item detail grid, the
                ' same cell later stored as the line's Prate. For example, a batch rate of 50
                ' against an entered 55 raises the question; 50 against 50 does not.
                If Val(dgvItemMasterRaw(1, 10).Value) <> Val(txtRateRaw.Text) Then
                    If MsgBox(" Purchase Rate Entered does not match with rates entered in the itemBatch . Do you want to add a new batch now or proceed with current batch", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                        ' The search box Tag holds the ItemStockID of the selected batch. Its
                        ' stock group and item are looked up so the batch dialog opens on that
                        ' item.
                        ibatchNoids = Val(txtSearchRaw.Tag)

                        iStockGroupID = GetTableValue("tblItemStock", "ItemStockGRoupID", "where ItemStockID=" & ibatchNoids)
                        iItemID = GetTableValue("tblItemStock", "ItemID", "where ItemStockID=" & ibatchNoids)

                        txtSerialNoRaw.Text = ""
                        txtSearchRaw.Text = ""
                        ' Entry boxes are reset before the modal batch dialog opens, and the
                        ' routine returns without adding a line; answering No continues with the
                        ' current batch.
                        txtQtyRaw.Text = 1
                        frmItemBatch.Loadwindow(True, Val(iStockGroupID), iItemID)
                        frmItemBatch.ShowDialog()
                        frmItemBatch.Focus()
                        Exit Sub
                    End If
                End If
            End If


            ' Lines are matched on stock ID, so the same batch entered twice becomes one row
            ' rather than two.
            iStockID = Val(txtSearchRaw.Tag)
            rowIndex = getrowIndexOnItemStockID(iStockID, dgvItemRaw)

            If rowIndex = -1 Then
                rowIndex = dgvItemRaw.RowCount - 1
                isUpdate = False
            Else
                isUpdate = True
                ' Merge case: only the quantity grows, e.g. an existing 4 plus an entered 2 gives
                ' 6. Rate and amounts in that row are not rewritten here.
                dgvItemRaw(cRawQty, rowIndex).Value = Val(dgvItemRaw(cRawQty, rowIndex).Value) + Val(txtQtyRaw.Text)
            End If


            If isUpdate = False Then

                ' An empty grid gets its first row. A last row whose item code Tag is non-zero is
                ' already used, so a fresh row is appended; otherwise the trailing blank row is
                ' filled in place.
                If dgvItemRaw.Rows.Count = 0 Then
                    AddRow(dgvItemRaw)
                End If
                If Val(dgvItemRaw(cRawItemCode, dgvItemRaw.RowCount - 1).Tag) <> 0 Then
                    AddRow(dgvItemRaw)
                End If


                ' The serial number equals the row count, so the third row is numbered 3.
                dgvItemRaw(cRawSlNo, dgvItemRaw.Rows.Count - 1).Value = dgvItemRaw.Rows.Count
                dgvItemRaw(cRawItemCode, dgvItemRaw.Rows.Count - 1).Value = txtSearchRaw.Text.ToString
                dgvItemRaw(cRawItemCode, dgvItemRaw.Rows.Count - 1).Tag = Val(txtSearchRaw.Tag)
                dgvItemRaw(cRawItemName, dgvItemRaw.Rows.Count - 1).Value = txtItemNameRaw.Text.ToString
                dgvItemRaw(cRawItemName, dgvItemRaw.Rows.Count - 1).Tag = txtItemNameRaw.Tag

                If txtItemNameRaw.Tag IsNot Nothing Then
                    dgvItemRaw(cRawItemName, dgvItemRaw.Rows.Count - 1).Tag = txtItemNameRaw.Tag
                Else
                    dgvItemRaw(cRawItemName, dgvItemRaw.Rows.Count - 1).Tag = 0
                End If
                dgvItemRaw(cRawBarCode, dgvItemRaw.Rows.Count - 1).Value = dgvItemMasterRaw(1, 2).Value
                dgvItemRaw(cRawExpiry, dgvItemRaw.Rows.Count - 1).Value = dgvItemMasterRaw(1, 3).Value
                dgvItemRaw(cRawUnit, dgvItemRaw.Rows.Count - 1).Value = dgvItemMasterRaw(1, 6).Value
                Dim dblrate As Double = Val(dgvItemMasterRaw(1, 10).Value)
                dgvItemRaw(cRawSerialNo, dgvItemRaw.Rows.Count - 1).Value = txtSerialNoRaw.Text
                dgvItemRaw(cRawQty, dgvItemRaw.Rows.Count - 1).Value = Val(txtQtyRaw.Text)
                ' The rate keeps a formatted copy in its Tag alongside the displayed value.
                dgvItemRaw(cRawRate, dgvItemRaw.Rows.Count - 1).Value = FormatAmt(Val(txtRateRaw.Text), "")
                dgvItemRaw(cRawRate, dgvItemRaw.Rows.Count - 1).Tag = dgvItemRaw(cRawRate, dgvItemRaw.Rows.Count - 1).Value
                dgvItemRaw(cRawMRP, dgvItemRaw.Rows.Count - 1).Value = FormatAmt(Val(dgvItemMasterRaw(1, 5).Value), DCSApp.Gdecimal)
                dgvItemRaw(cRawStockMRP, dgvItemRaw.Rows.Count - 1).Value = FormatAmt(Val(dgvItemMasterRaw(1, 5).Value), DCSApp.Gdecimal)
                ' Gross, taxable and tax amounts are not computed here. They are copied from
                ' form-level values that hold whatever was last stored in them.
                dgvItemRaw(cRawGrossAmt, dgvItemRaw.Rows.Count - 1).Value = FormatAmt(dblGrossValueAfterRateDiscount, DCSApp.Gdecimal)
                dgvItemRaw(cRawtaxable, dgvItemRaw.Rows.Count - 1).Value = FormatAmt(dbltaxableValueAfterItemDiscount, DCSApp.Gdecimal)
                dgvItemRaw(cRawtaxPer, dgvItemRaw.Rows.Count - 1).Value = FormatAmt(Val(dgvItemMasterRaw(1, 7).Value), DCSApp.Gdecimal)
                dgvItemRaw(cRawtaxPer, dgvItemRaw.Rows.Count - 1).Value = FormatAmt(Val(txtTaxPerRaw.Text), DCSApp.Gdecimal)
                dgvItemRaw(cRawtax, dgvItemRaw.Rows.Count - 1).Value = FormatAmt(dbltaxAmount, DCSApp.Gdecimal)
                dgvItemRaw(cRawGSTTaxPer, dgvItemRaw.Rows.Count - 1).Value = 0
                dgvItemRaw(cRawNetAmount, dgvItemRaw.Rows.Count - 1).Value = FormatAmt(Val(txtNetAmountRaw.Text.ToString), DCSApp.Gdecimal)
                dgvItemRaw(cRawItemID, dgvItemRaw.Rows.Count - 1).Value = txtItemNameRaw.Tag
                dgvItemRaw(cRawRateinclusive, dgvItemRaw.Rows.Count - 1).Value = dgvItemMasterRaw(1, 8).Value
                dgvItemRaw(cRawPrate, dgvItemRaw.Rows.Count - 1).Value = dgvItemMasterRaw(1, 10).Value
                dgvItemRaw(cRawCrate, dgvItemRaw.Rows.Count - 1).Value = dgvItemMasterRaw(1, 9).Value
                dgvItemRaw(cRawUnit, dgvItemRaw.Rows.Count - 1).Tag = dgvItemMasterRaw(1, 11).Value
                dgvItemRaw(cRawCCessPer, dgvItemRaw.Rows.Count - 1).Value = dgvItemMasterRaw(1, 12).Value
                dgvItemRaw(cRawCCompCessQty, dgvItemRaw.Rows.Count - 1).Value = dgvItemMasterRaw(1, 13).Value
                dgvItemRaw(cRawCoolie, dgvItemRaw.Rows.Count - 1).Value = dgvItemMasterRaw(1, 14).Value
            End If

            ' Setting the quantity back to 1 raises TextChanged, which reruns calcItemAmountRaw
            ' for the cleared entry.
            txtSerialNoRaw.Text = ""
            txtSearchRaw.Text = ""
            txtTaxPerRaw.Text = ""
            txtQtyRaw.Text = 1
            ' Totals are recomputed after both the merge and the new-row paths.
            Call CALCTOTALRaw()


        Catch ex As Exception
            ' Inside this Catch, Err.Description carries the same text as ex.Message.
            MsgBox(Err.Description, MsgBoxStyle.Information)

        End Try

        ' This block runs even after an error in the block above, so a blank entry row is still
        ' present at the end.
        Try
            ' OrElse skips the last-row check when the grid is empty, so no row at index -1 is
            ' read.
            If dgvItemRaw.RowCount = 0 OrElse Val(dgvItemRaw(cRawItemCode, dgvItemRaw.RowCount - 1).Tag) <> 0 Then
                Call AddRow(dgvItemRaw)
            End If
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Information)
            ' Leaving here skips the focus and scrolling steps below.
            Exit Sub
        End Try
        Try
            ' Focus returns to the search box so the next item can be entered at once; a focus
            ' failure is ignored.
            txtSearchRaw.Focus()
        Catch ex As Exception

        End Try

        Try
            dgvItemRaw.ClearSelection()
            ' Scrolls to and selects the trailing blank row, keeping the entry point visible as
            ' the grid grows.
            dgvItemRaw.FirstDisplayedScrollingRowIndex = dgvItemRaw.RowCount - 1
            dgvItemRaw.Rows(dgvItemRaw.RowCount - 1).Selected = True

        Catch ex As Exception

        End Try

    End Sub


End Class
