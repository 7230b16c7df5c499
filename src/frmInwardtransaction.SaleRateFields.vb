' Keeps the purchase-entry form's sale-rate boxes and their percentage boxes in step, and handles
' the box-rate calculator, batch and invoice-number checks, expiry validation and JSON voucher
' export/import. One mode, read from txtSrate1Per.Tag by every rate handler, picks the base. Mode
' 0 is a markup over the purchase rate, mode 1 is a markup over calcItemAmount, and mode 2 is a
' discount below MRP. Each rate handler acts only while its own box has focus, writes the paired
' box, and then calls RestrictRates. Import reads the file named in DCSApp.jsonGlobalFileName,
' which the shared frmImportExportJson dialog sets, and deserializes it with Newtonsoft.Json.
Imports Newtonsoft.Json
Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns a percentage into sale rate 3. In mode 0, rate 100 and 20% give 100 + 20 = 120. In
    ''' mode 2, MRP 200 and 10% give 200 - 20 = 180. A zero or blank percentage leaves txtSrate3
    ''' unchanged, but RestrictRates still runs. Any exception is swallowed without a message.
    ''' </summary>
    Private Sub txtSrate3Per_TextChanged(sender As Object, e As EventArgs) Handles txtSrate3Per.TextChanged
        Try
            ' Writes made by txtSrate3_TextChanged land here while the rate box has focus, so they
            ' exit at once. Without this guard the rounded percentage would recompute the rate and
            ' the two boxes would keep rewriting each other.
            If Me.ActiveControl.Name <> txtSrate3Per.Name Then Exit Sub
            If Val(txtSrate3Per.Text) > 0 Then
                ' The mode Tag of txtSrate1Per governs all five rate rows, not just row 1.
                Select Case Val(txtSrate1Per.Tag)
                    Case 0
                        txtSrate3.Text = Format(Val(txtrate.Text) + (Val(txtrate.Text) * Val(txtSrate3Per.Text) / 100), DCSApp.GBizAmtClc)
                    Case 1
                        ' In mode 1 the base is recalculated by calcItemAmount on every keystroke
                        ' instead of being read from txtrate.
                        Dim TotalSalesrate As Double = calcItemAmount()
                        txtSrate3.Text = Format(Val(TotalSalesrate) + (Val(TotalSalesrate) * Val(txtSrate3Per.Text) / 100), DCSApp.GBizAmtClc)
                    Case 2
                        txtSrate3.Text = Format(Val(txtMRP.Text) - (Val(txtMRP.Text) * Val(txtSrate3Per.Text) / 100), DCSApp.GBizAmtClc)
                End Select
            End If
            RestrictRates()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same conversion as for rate 3, applied to sale rate 4, with the same focus guard and mode
    ''' handling.
    ''' </summary>
    Private Sub txtSrate4Per_TextChanged(sender As Object, e As EventArgs) Handles txtSrate4Per.TextChanged
        Try
            If Me.ActiveControl.Name <> txtSrate4Per.Name Then Exit Sub
            If Val(txtSrate4Per.Text) > 0 Then
                Select Case Val(txtSrate1Per.Tag)
                    Case 0
                        txtSrate4.Text = Format(Val(txtrate.Text) + (Val(txtrate.Text) * Val(txtSrate4Per.Text) / 100), DCSApp.GBizAmtClc)
                    Case 1
                        Dim TotalSalesrate As Double = calcItemAmount()
                        txtSrate4.Text = Format(Val(TotalSalesrate) + (Val(TotalSalesrate) * Val(txtSrate4Per.Text) / 100), DCSApp.GBizAmtClc)
                    Case 2
                        txtSrate4.Text = Format(Val(txtMRP.Text) - (Val(txtMRP.Text) * Val(txtSrate4Per.Text) / 100), DCSApp.GBizAmtClc)
                End Select
            End If
            RestrictRates()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same conversion as for rate 3, applied to sale rate 5.
    ''' </summary>
    Private Sub txtSrate5Per_TextChanged(sender As Object, e As EventArgs) Handles txtSrate5Per.TextChanged
        Try
            If Me.ActiveControl.Name <> txtSrate5Per.Name Then Exit Sub
            If Val(txtSrate5Per.Text) > 0 Then
                Select Case Val(txtSrate1Per.Tag)
                    Case 0
                        txtSrate5.Text = Format(Val(txtrate.Text) + (Val(txtrate.Text) * Val(txtSrate5Per.Text) / 100), DCSApp.GBizAmtClc)
                    Case 1
                        Dim TotalSalesrate As Double = calcItemAmount()
                        txtSrate5.Text = Format(Val(TotalSalesrate) + (Val(TotalSalesrate) * Val(txtSrate5Per.Text) / 100), DCSApp.GBizAmtClc)
                    Case 2
                        txtSrate5.Text = Format(Val(txtMRP.Text) - (Val(txtMRP.Text) * Val(txtSrate5Per.Text) / 100), DCSApp.GBizAmtClc)
                End Select
            End If
            RestrictRates()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Toggling flood cess only triggers a full recalculation through CALCTOTAL; the cess itself is
    ''' applied there.
    ''' </summary>
    Private Sub chkApplyFloodCess_CheckStateChanged(sender As Object, e As EventArgs) Handles chkApplyFloodCess.CheckStateChanged
        Try
            CALCTOTAL()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Reverse conversion that derives the percentage from an entered sale rate. In mode 0, rate
    ''' 100 and sale rate 125 give (125 - 100) / 100 × 100 = 25. In mode 2, MRP 200 and sale rate
    ''' 180 give (200 - 180) / 200 × 100 = 10.
    ''' </summary>
    Private Sub txtSrate1_TextChanged(sender As Object, e As EventArgs) Handles txtSrate1.TextChanged
        Try
            If Me.ActiveControl.Name <> txtSrate1.Name Then Exit Sub
            If Val(txtSrate1.Text) > 0 Then
                Select Case Val(txtSrate1Per.Tag)
                    Case 0
                        txtSrate1Per.Text = Format(((Val(txtSrate1.Text) - Val(txtrate.Text)) / Val(txtrate.Text)) * 100, DCSApp.GBizAmtClc)
                    Case 1
                        Dim TotalSalesrate As Double = calcItemAmount()
                        txtSrate1Per.Text = Format(((Val(txtSrate1.Text) - Val(TotalSalesrate)) / Val(TotalSalesrate)) * 100, DCSApp.GBizAmtClc)
                    Case 2
                        txtSrate1Per.Text = Format(((Val(txtMRP.Text) - Val(txtSrate1.Text)) / Val(txtMRP.Text)) * 100, DCSApp.GBizAmtClc)
                End Select
            End If
            RestrictRates()
            ' Only a change to rate 1 refreshes the profit display, using the item id held in
            ' txtSearch.Tag and the current purchase rate.
            ShowItemProfit(Val(txtSearch.Tag), Val(txtrate.Text), 0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same reverse conversion for rate 2. The extra Val in the mode 2 branch does not change the
    ''' result.
    ''' </summary>
    Private Sub txtSrate2_TextChanged(sender As Object, e As EventArgs) Handles txtSrate2.TextChanged
        Try
            If Me.ActiveControl.Name <> txtSrate2.Name Then Exit Sub
            If Val(txtSrate2.Text) > 0 Then
                Select Case Val(txtSrate1Per.Tag)
                    Case 0
                        txtSrate2Per.Text = Format(((Val(txtSrate2.Text) - Val(txtrate.Text)) / Val(txtrate.Text)) * 100, DCSApp.GBizAmtClc)
                    Case 1
                        Dim TotalSalesrate As Double = calcItemAmount()
                        txtSrate2Per.Text = Format(((Val(txtSrate2.Text) - Val(TotalSalesrate)) / Val(TotalSalesrate)) * 100, DCSApp.GBizAmtClc)
                    Case 2
                        txtSrate2Per.Text = Format(Val((Val(txtMRP.Text) - Val(txtSrate2.Text))) / Val(txtMRP.Text) * 100, DCSApp.GBizAmtClc)
                End Select
            End If
            RestrictRates()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reverse conversion for rate 3, which feeds txtSrate3Per while the focus guard in
    ''' txtSrate3Per_TextChanged stops it echoing back.
    ''' </summary>
    Private Sub txtSrate3_TextChanged(sender As Object, e As EventArgs) Handles txtSrate3.TextChanged
        Try
            If Me.ActiveControl.Name <> txtSrate3.Name Then Exit Sub
            If Val(txtSrate3.Text) > 0 Then
                Select Case Val(txtSrate1Per.Tag)
                    Case 0
                        txtSrate3Per.Text = Format(((Val(txtSrate3.Text) - Val(txtrate.Text)) / Val(txtrate.Text)) * 100, DCSApp.GBizAmtClc)
                    Case 1
                        Dim TotalSalesrate As Double = calcItemAmount()
                        txtSrate3Per.Text = Format(((Val(txtSrate3.Text) - Val(TotalSalesrate)) / Val(TotalSalesrate)) * 100, DCSApp.GBizAmtClc)
                    Case 2
                        txtSrate3Per.Text = Format(((Val(txtMRP.Text) - Val(txtSrate3.Text)) / Val(txtMRP.Text)) * 100, DCSApp.GBizAmtClc)
                End Select
            End If
            RestrictRates()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reverse conversion for rate 4.
    ''' </summary>
    Private Sub txtSrate4_TextChanged(sender As Object, e As EventArgs) Handles txtSrate4.TextChanged
        Try
            If Me.ActiveControl.Name <> txtSrate4.Name Then Exit Sub
            If Val(txtSrate4.Text) > 0 Then
                Select Case Val(txtSrate1Per.Tag)
                    Case 0
                        txtSrate4Per.Text = Format(((Val(txtSrate4.Text) - Val(txtrate.Text)) / Val(txtrate.Text)) * 100, DCSApp.GBizAmtClc)
                    Case 1
                        Dim TotalSalesrate As Double = calcItemAmount()
                        txtSrate4Per.Text = Format(((Val(txtSrate4.Text) - Val(TotalSalesrate)) / Val(TotalSalesrate)) * 100, DCSApp.GBizAmtClc)
                    Case 2
                        txtSrate4Per.Text = Format(((Val(txtMRP.Text) - Val(txtSrate4.Text)) / Val(txtMRP.Text)) * 100, DCSApp.GBizAmtClc)
                End Select
            End If
            RestrictRates()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reverse conversion for rate 5.
    ''' </summary>
    Private Sub txtSrate5_TextChanged(sender As Object, e As EventArgs) Handles txtSrate5.TextChanged
        Try
            If Me.ActiveControl.Name <> txtSrate5.Name Then Exit Sub
            If Val(txtSrate5.Text) > 0 Then
                Select Case Val(txtSrate1Per.Tag)
                    Case 0
                        txtSrate5Per.Text = Format(((Val(txtSrate5.Text) - Val(txtrate.Text)) / Val(txtrate.Text)) * 100, DCSApp.GBizAmtClc)
                    Case 1
                        Dim TotalSalesrate As Double = calcItemAmount()
                        txtSrate5Per.Text = Format(((Val(txtSrate5.Text) - Val(TotalSalesrate)) / Val(TotalSalesrate)) * 100, DCSApp.GBizAmtClc)
                    Case 2
                        txtSrate5Per.Text = Format(((Val(txtMRP.Text) - Val(txtSrate5.Text)) / Val(txtMRP.Text)) * 100, DCSApp.GBizAmtClc)
                End Select
            End If
            RestrictRates()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Enter on the cess checkbox is swallowed so it does not act as a key press, and focus moves
    ''' back to the item search box to start the next line.
    ''' </summary>
    Private Sub chkApplyFloodCess_KeyDown(sender As Object, e As KeyEventArgs) Handles chkApplyFloodCess.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                txtSearch.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Box calculator that sets the per-unit rate to box value divided by saleable quantity. For
    ''' example, 600 / 12 gives 50, formatted with GBizAmt rather than GBizAmtClc. On Error Resume
    ''' Next leaves txtMyRate untouched if the division or formatting fails.
    ''' </summary>
    Private Sub txtPvalueOfbox_TextChanged(sender As Object, e As EventArgs) Handles txtPvalueOfbox.TextChanged
        On Error Resume Next
        txtMyRate.Text = Format(Val(Val(txtPvalueOfbox.Text) / Val(txtSaleableQty.Text)), DCSApp.GBizAmt)
    End Sub

    ''' <summary>
    ''' Enter accepts the calculated rate: the calculator panel drops behind the other controls and
    ''' the value is copied into the purchase rate box, which then takes focus.
    ''' </summary>
    Private Sub txtSaleableQty_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSaleableQty.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                PanelRateCalc.SendToBack()
                txtrate.Text = txtMyRate.Text
                txtrate.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub txtSaleableQty_TextChanged(sender As Object, e As EventArgs) Handles txtSaleableQty.TextChanged
        Try
            ' Reuses the box-value handler so that a change to either input recomputes the unit
            ' rate.
            txtPvalueOfbox_TextChanged(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Handling DataError suppresses the grid's default error dialog. Bad input in Double columns
    ''' is dropped silently, while other columns raise a "Enter Correct Data" notification.
    ''' </summary>
    Private Sub DGVItem_DataError1(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVItem.DataError
        Try
            If DGVItem.Columns(e.ColumnIndex).ValueType.ToString = "System.Double" Then

            Else
                Dim MyNotify As New notifier
                MyNotify.shownotification("Transaction", "Enter Correct Data")
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Each click toggles the print settings panel, re-centres it on the form's current size and
    ''' brings it above the other controls.
    ''' </summary>
    Private Sub btnPrintSettings_Click(sender As Object, e As EventArgs) Handles btnPrintSettings.Click
        Try
            Cursor = Cursors.WaitCursor
            panelPrintSettings.Visible = Not panelPrintSettings.Visible
            panelPrintSettings.Left = (Me.Width - panelPrintSettings.Width) / 2
            panelPrintSettings.Top = (Me.Height - panelPrintSettings.Height) / 2
            panelPrintSettings.BringToFront()
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Rejects a batch code already stocked under another item. The code is first extracted from
    ''' the combo text by GetbatchCodefrombatchMRP. The query excludes the current item's ItemID
    ''' (txtItemName.Tag) and doubles single quotes in the code. When a match is found, the other
    ''' item's code is shown, the combo is cleared and focus is held by e.Cancel. Exceptions are
    ''' swallowed.
    ''' </summary>
    Private Sub cboBatch_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cboBatch.Validating
        Try
            Dim StrSql As String
            Dim mycon As New sqlControl
            Dim batchcode As String = GetbatchCodefrombatchMRP(cboBatch.Text)
            If batchcode.Trim <> "" Then
                'Check the batchCode of Item is unique
                StrSql = "SELECT DISTINCT dbo.tblItemStock.ItemID, dbo.tblItemMaster.ItemCode " & _
                        "FROM            dbo.tblItemStock INNER JOIN " & _
                        "dbo.tblItemMaster ON dbo.tblItemStock.ItemID = dbo.tblItemMaster.ItemID " & _
                        "WHERE    (BatchCode='" & batchcode.Replace("'", "''") & "') and (dbo.tblItemStock.ItemID<>" & Val(txtItemName.Tag) & ")"
                mycon.Open(StrSql)
                If Not mycon.eof Then
                    If (Val(mycon("ItemID")) = Val(txtItemName.Tag)) Then
                    Else
                        NotifyIcon("Duplicate", "This batchcode has been used for another item " & mycon("ItemCode"), 5000)
                        cboBatch.Text = ""
                        e.Cancel = True
                    End If
                Else
                    'Check the batchcode is series
                    If DCSApp.StrbatchcodePrefix.ToUpper.Trim <> "" Then
                        ' The series check applies only to text typed by hand (SelectedIndex below
                        ' 0). A typed code that contains the configured prefix is refused, which
                        ' keeps that prefix for codes offered in the list.
                        If cboBatch.SelectedIndex < 0 Then
                            If InStr(cboBatch.Text.ToUpper.Trim, DCSApp.StrbatchcodePrefix.ToUpper, CompareMethod.Text) > 0 Then
                                MsgBox("Unable to Enter Same series barcode")
                                e.Cancel = True
                            End If
                        End If
                    End If

                End If

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs only for new entries. It looks for an existing purchase with the same voucher type and
    ''' invoice number, quote-escaped. If the user agrees, it opens that purchase through LoadWindow
    ''' using its InvID. Any error jumps to L0 and is shown to the user.
    ''' </summary>
    Private Sub txtvchnoPrefix_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtvchnoPrefix.Validating
        On Error GoTo L0
        Dim MyCon As New sqlControl

        If mytrans.BlnEditMode = True Then Exit Sub
        MyCon.Open("Select InvId from tblPurchase where vchtypeID='" & mytrans.MVchTypeID & "' and InvNo='" & Replace(txtvchnoPrefix.Text, "'", "''") & "'")
        If Not MyCon.eof Then
            If MsgBox("A Purchase with Similar Invoice Number Already Exists. Do you want to load that purchase", MsgBoxStyle.Question + vbYesNo) = MsgBoxResult.Yes Then
                LoadWindow(MVchType, True, Val(MyCon("INvID")), "", False, 1, 1, -1, False)
            End If
        End If
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

    Private Sub Profit_Click(sender As Object, e As EventArgs) Handles Profit.Click

    End Sub

    ''' <summary>
    ''' Hides the profit panel that ShowItemProfit fills.
    ''' </summary>
    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles btnCloseprofitPanel.Click
        Try
            panelProfit.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try


    End Sub

    ''' <summary>
    ''' An expiry date before DCSApp.AppDate is refused, while the same day is accepted. The picker
    ''' is reset to two years after the application date and focus stays on it.
    ''' </summary>
    Private Sub dtpexpiry_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dtpexpiry.Validating
        Try
            If dtpexpiry.Value < DCSApp.AppDate Then
                NotifyIcon("Invalid Expiry Date", "Please Enter valid expiry date (a date which is higher than current date)", 5000)
                dtpexpiry.Value = DCSApp.AppDate.AddYears(2)
                e.Cancel = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Export needs a saved voucher, so it is allowed only in edit mode. The dialog receives the
    ''' voucher id from txtVchNo.Tag, both voucher type ids, True for export, the prefix joined to
    ''' the number, and the short date.
    ''' </summary>
    Private Sub btnJsonExport_Click(sender As Object, e As EventArgs) Handles btnJsonExport.Click
        Try

            If mytrans.BlnEditMode = True Then

                frmImportExportJson.setwindow(Val(txtVchNo.Tag), mytrans.MVchTypeID, mytrans.MParentVchTypeID, True, txtvchnoPrefix.Text & txtVchNo.Text, dtpVchDate.Value.ToShortDateString)
                frmImportExportJson.ShowDialog()
            Else
                MsgBox("Please make sure you have selected a voucher to export", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Import opens the same dialog with False. An empty DCSApp.jsonGlobalFileName afterwards means
    ''' no file was chosen.
    ''' </summary>
    Private Sub btnJsonImport_Click(sender As Object, e As EventArgs) Handles btnJsonImport.Click
        Try
            Dim StrJson As String = ""

            frmImportExportJson.setwindow(Val(txtVchNo.Tag), mytrans.MVchTypeID, mytrans.MParentVchTypeID, False, txtvchnoPrefix.Text & txtVchNo.Text, dtpVchDate.Value.ToShortDateString)
            frmImportExportJson.ShowDialog()
            If DCSApp.jsonGlobalFileName = "" Then Exit Sub
            Dim myfile As New ClsFileOperation
            Dim mystr As String = ""
            mystr = myfile.FileOperation(DCSApp.jsonGlobalFileName, True, "", False)
            ' The file is read as text and deserialized into clstransactionStockJournal before
            ' being passed to ImportTransaction.
            Dim mytrans1 As clstransactionStockJournal = JsonConvert.DeserializeObject(Of clstransactionStockJournal)(mystr)

            ImportTransaction(mytrans1, False)
            ' The file is rewritten only after ImportTransaction returns, so a failed import
            ' leaves the file unchanged. A successful one replaces the //WAITING// marker with
            ' /IMPORTED/.
            mystr = mystr.Replace("//WAITING//", "/IMPORTED/")
            myfile.FileOperation(DCSApp.jsonGlobalFileName, False, mystr, False)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
