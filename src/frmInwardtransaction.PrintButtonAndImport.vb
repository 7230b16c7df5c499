' Prints the current voucher and loads an imported stock-journal transaction into this entry form.
' btnPrint_Click checks the print permission and then picks a route from the string data of the
' selected print scheme: 1 opens the barcode form, 2 drives the PD designer form, 3 creates a new
' print designer, and any other value awaits ShowWindowsPrint; a user log entry is written after
' the route finishes. ImportTransaction validates the transaction and clears the form. It copies
' the header into controls, then for each item fills the entry controls, calls btnFill_Click to
' add a grid row and overwrites that row's cells with the imported values. Both methods read
' mytrans flags and the form's controls.
Imports ZensaNo.DataManager
Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form
#Region "Printing"

    ''' <summary>
    ''' Errors from the permission check and scheme validation reach the outer Catch. Errors inside
    ''' the printing routes reach the inner Catch, which exits before the log is written.
    ''' </summary>
    Private Async Function btnPrint_Click(sender As Object, e As EventArgs) As Task Handles btnPrint.Click
        Try
            ' When the check returns False the method ends without printing and without writing
            ' the log.
            If CheckUserPermission(UserActivity.Printinvoice, MVchTypeID & "Key", False, "") = False Then Exit Function

            ' SelectedIndex is -1 when no scheme is selected, and the ItemDataString lookups below
            ' need a valid index.
            If cmbPrintScheme1.SelectedIndex < 0 Then
                MsgBox("Print Schemes not loaded", MsgBoxStyle.Critical)
                Exit Function
            End If

            Try
                ' The string item data is compared as a number, so "1", "2" and "3" select the
                ' dedicated routes and every other value falls to ShowWindowsPrint.
                If cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex) = 1 Then
                    ' Routes 1 to 3 act only when printing immediately or previewing is enabled;
                    ' with both flags False the branch does nothing, and execution still reaches
                    ' the log write.
                    If (mytrans.BLNPRINTIMMEDIATELY = True Or mytrans.BLNSHOWPREVIEW = True) Then
                        Dim BarCodeForm As String = cmbPrintScheme1.Text

                        ' The barcode form is made an MDI child and shown before loadwindow fills
                        ' it.
                        Dim Bf As New frmBarCode
                        Bf.MdiParent = frmMDIParent
                        DockChildForm(Bf, "")
                        Bf.Show()
                        ' The display number joins the prefix with Val of the number text, so
                        ' prefix "S" and text "0012" give "S12", while the numeric id comes from
                        ' txtVchNo.Tag.
                        Bf.loadwindow(mytrans.MVchTypeID, Val(txtVchNo.Tag), txtvchnoPrefix.Text & Val(txtVchNo.Text), BarCodeForm)
                        Bf.Focus()
                    End If
                ElseIf cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex) = 2 Then
                    If (mytrans.BLNPRINTIMMEDIATELY = True Or mytrans.BLNSHOWPREVIEW = True) Then

                        ' Print details are filled before SetformType configures the designer for
                        ' this voucher type and scheme.
                        FillPrintDetails(False)
                        ' PD is an existing form instance reused across clicks, unlike Wp below,
                        ' which is created anew each time.
                        PD.SetformType(mytrans.MParentVchTypeID, Val(cmbPrintScheme1.ItemData(cmbPrintScheme1.SelectedIndex)), mytrans.MVchTypeID, cmbPrintScheme1.Text, True, False)
                        PD.Show()
                        PD.Focus()

                        ' If the user declines the prompt, PD stays open and nothing is printed.
                        If (mytrans.BLNPRINTCONFIRMATION = True) Then
                            If MsgBox("Do you want to print now", vbYesNo) = vbYes Then
                                PD.btnprint_Click(sender, e)
                                ' Without preview the designer closes after printing; with preview
                                ' it stays open for viewing.
                                If mytrans.BLNSHOWPREVIEW = False Then
                                    PD.Close()
                                End If

                            End If
                        Else
                            PD.btnprint_Click(sender, e)
                            If mytrans.BLNSHOWPREVIEW = False Then
                                PD.Close()
                            End If

                        End If


                    End If
                ElseIf cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex) = 3 Then
                    If (mytrans.BLNPRINTIMMEDIATELY = True Or mytrans.BLNSHOWPREVIEW = True) Then
                        FillPrintDetails(False)
                        ' A new designer is stored in the Wp field so it outlives this handler
                        ' while it is shown.
                        Wp = New frmWindowsPrintDesigner
                        ' Kept hidden while SetformType runs so setup does not flash on screen.
                        Wp.Visible = False
                        Wp.SetformType(mytrans.MParentVchTypeID, Val(cmbPrintScheme1.ItemData(cmbPrintScheme1.SelectedIndex)), mytrans.MVchTypeID, cmbPrintScheme1.Text, True, False)
                        If mytrans.BLNSHOWPREVIEW Then
                            Wp.Show()
                            Wp.Visible = True
                            Wp.Focus()
                            Wp.BringToFront()
                        Else
                            ' Without preview the form is still shown so it loads. It is pushed
                            ' behind, given a DoEvents pass to handle pending messages, and then
                            ' hidden before printing.
                            Wp.Show()
                            Wp.SendToBack()
                            Application.DoEvents()
                            Wp.Visible = False
                        End If

                        If (mytrans.BLNPRINTCONFIRMATION = True) Then

                            If (MsgBox("Do you want to print now", vbYesNo) = vbYes) Then
                                Wp.btnprint_Click(sender, e)
                            End If
                            ' This differs from the print-designer path: with preview off the form
                            ' is closed whether or not the user chose to print.
                            If mytrans.BLNSHOWPREVIEW = False Then
                                Wp.Close()
                            Else
                                ' In preview mode the designer is shown and brought forward again
                                ' after the prompt.
                                Wp.Show()
                                Wp.Visible = True
                                Wp.Focus()
                                Wp.BringToFront()

                            End If

                        Else
                            Wp.btnprint_Click(sender, e)
                            If mytrans.BLNSHOWPREVIEW = False Then
                                Wp.Close()
                            End If

                        End If


                    End If
                Else
                    ' Awaited so the log entry below is written only after this print route
                    ' completes.
                    Await ShowWindowsPrint(False)
                End If

                ' The log records the prefixed voucher number, the party text and the numeric id
                ' from txtVchNo.Tag.
                writeuserlog(UserActivity.Printinvoice, "PrintSales",
                              " " & txtvchnoPrefix.Text.ToString & txtVchNo.Text.ToString & " has been printed",
                              mytrans.MVchTypeID, mytrans.MParentVchTypeID, txtpartySearch.Text, Val(txtVchNo.Tag), "Sales")


            Catch ex As Exception
                ' Exit Function here skips the log write, so a failed print is not recorded as
                ' printed.
                MsgBox(ex.Message, vbExclamation)
                Exit Function
            End Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Returns the failure text when preparation fails, or the save result when blnAutosave is
    ''' True. Without autosave, or after an exception, it returns Nothing, leaving the form filled.
    ''' </summary>
    Public Async Function ImportTransaction(ByVal trans As clstransactionStockJournal, ByVal blnAutosave As Boolean) As Task(Of String)
        Try
            Dim strPrepare As String
            ' Any non-empty text aborts the import before the form is cleared or changed.
            strPrepare = trans.PrepareClassMapIDSandCreateMasters
            If strPrepare <> "" Then
                ' For InvNo "A10" the message starts "Invoice number : A10 Failed to import…" and
                ' the reasons follow on a new line.
                Return "Invoice number : " & trans.InvNo & " Failed to import due to following reasons." & vbCrLf & strPrepare
            End If
            ' The form is reset to new-entry mode, so saving creates a new voucher rather than
            ' editing one.
            clearControl()
            mytrans.BlnEditMode = False
            Me.btnDelete.Enabled = False
            Me.btnCancel.Enabled = False
            Me.btnSave.Enabled = True
            Me.btnCancel.Enabled = False
            Me.btnHold.Enabled = True
            mblnCancelled = False

            txtRefNo.Text = trans.InvNo
            cmbBillType.Text = trans.BillType
            cmbMOP.Text = trans.MOP
            ' The tax mode is selected by its id converted to a string.
            cmbTaxMode.SelectItem(trans.TaxModeID.ToString)
            dtpVchDate.Value = trans.InvDate
            ' The effective date is the application date, while the voucher date comes from the
            ' invoice.
            DtpEffectiveDate.Value = DCSApp.AppDate
            txtOtherExpense.Text = trans.OtherExpense
            txtNarration.Text = trans.UserNarration
            txtDiscper.Text = trans.DiscPer

            txtDiscAmount.Text = trans.Discount
            txtCashDiscount.Text = trans.CashDiscount
            txtRoundOff.Text = trans.RoundOff
            lblBalance.Text = trans.NetAmount
            txtCashDiscount.Text = trans.CashDiscount
            txtDeliveryDetail.Text = trans.DeliveryDetails
            txtDespatchDetail.Text = trans.DespatchDetails
            txtTermsofDelivery.Text = trans.TermsOfDelivery
            Dim lngItemstockID As Long

            ' Each imported item passes through the same entry controls a user would fill; an
            ' empty item list adds no rows but totals are still recalculated.
            For lngItemstockID = 0 To trans.transItems.Count - 1

                txtSearch.Text = trans.transItems(lngItemstockID).Item.ItemStock.BatchCode
                txtItemName.Text = trans.transItems(lngItemstockID).Item.ItemName
                txtSearch.Tag = trans.transItems(lngItemstockID).Item.ItemStock.ItemStockID
                ' A stock id of zero or less means no existing stock entry, so the item is looked
                ' up by code and ItemID; otherwise it is looked up by stock id and batch code.
                If trans.transItems(lngItemstockID).Item.ItemStock.ItemStockID <= 0 Then
                    FillItem(trans.transItems(lngItemstockID).Item.ItemCode, CInt(Val(trans.transItems(lngItemstockID).Item.ItemID)), 0, "")
                    cboBatch.Text = trans.transItems(lngItemstockID).Item.ItemStock.BatchCode

                Else
                    cboBatch.Text = trans.transItems(lngItemstockID).Item.ItemStock.BatchCode
                    FillItem("", 0, CInt(trans.transItems(lngItemstockID).Item.ItemStock.ItemStockID), trans.transItems(lngItemstockID).Item.ItemStock.BatchCode)
                End If
                ' The batch text is set again after FillItem, so the imported batch code is the
                ' one carried into the row.
                cboBatch.Text = trans.transItems(lngItemstockID).Item.ItemStock.BatchCode
                txtrate.Text = trans.transItems(lngItemstockID).Rate
                txtQty.Text = trans.transItems(lngItemstockID).Qty

                Me.txtFree.Text = trans.transItems(lngItemstockID).Free

                txtItemDiscAmount.Text = trans.transItems(lngItemstockID).ItemDiscount
                txtItemDiscPer.Text = trans.transItems(lngItemstockID).ItemDiscountPer
                dtpexpiry.Value = trans.transItems(lngItemstockID).Expiry

                ' Val turns the MRP and selling rates into plain numbers before they reach the
                ' text boxes.
                txtMRP.Text = Val(trans.transItems(lngItemstockID).MRP)
                txtSrate1.Text = Val(trans.transItems(lngItemstockID).Srate1)
                txtSrate2.Text = Val(trans.transItems(lngItemstockID).Srate2)
                txtSrate3.Text = Val(trans.transItems(lngItemstockID).Srate3)
                txtSrate4.Text = Val(trans.transItems(lngItemstockID).Srate4)
                txtSrate5.Text = Val(trans.transItems(lngItemstockID).Srate5)

                cboTaxInclusive.Text = trans.transItems(lngItemstockID).RateInclusive

                ' Adds the filled entry controls to the grid as a row; the handler receives
                ' Nothing for sender and e.
                btnFill_Click(Nothing, Nothing)
                Dim intRowNo As Integer
                ' Takes the second-to-last row as the row just added, so the last grid row is
                ' taken to be the blank entry row; with one item added, Count is 2 and the index
                ' is 0.
                intRowNo = Val(DGVItem.Rows.Count - 2)

                ' The item name is read from row 10 of the item master grid, which FillItem has
                ' loaded.
                Me.DGVItem.Item(cItemName, intRowNo).Value = dgvItemMaster.Item(1, 10).Value
                Dim conversion As Double = Val(Me.dgvItemMaster.Item(1, 14).Value)

                Me.DGVItem.Item(cUnit, intRowNo).Value = ""
                Me.DGVItem.Item(cQty, intRowNo).Value = Val(trans.transItems(lngItemstockID).Qty)
                Me.DGVItem.Item(cFree, intRowNo).Value = Val(trans.transItems(lngItemstockID).Free)
                DGVItem.Item(cBarCode, intRowNo).Value = trans.transItems(lngItemstockID).BatchUnique


                ' The displayed rate is formatted, while the cell Tag keeps the unformatted
                ' imported rate.
                Me.DGVItem.Item(cRate, intRowNo).Value = Me.FormatAmt(Val(trans.transItems(lngItemstockID).Rate), "")
                Me.DGVItem.Item(cRate, intRowNo).Tag = trans.transItems(lngItemstockID).Rate
                Me.DGVItem.Item(cCRate, intRowNo).Value = trans.transItems(lngItemstockID).CRate
                Me.DGVItem.Item(cSRate1, intRowNo).Value = Me.FormatAmt(Val(trans.transItems(lngItemstockID).Srate1), "")
                Me.DGVItem.Item(cSRate2, intRowNo).Value = Me.FormatAmt(Val(trans.transItems(lngItemstockID).Srate2), "")
                Me.DGVItem.Item(cSRate3, intRowNo).Value = Me.FormatAmt(Val(trans.transItems(lngItemstockID).Srate3), "")
                Me.DGVItem.Item(cSRate4, intRowNo).Value = Me.FormatAmt(Val(trans.transItems(lngItemstockID).Srate4), "")
                Me.DGVItem.Item(cSRate5, intRowNo).Value = Me.FormatAmt(Val(trans.transItems(lngItemstockID).Srate5), "")
                Me.DGVItem.Item(cSRate1Per, intRowNo).Tag = Me.FormatAmt(Val(trans.transItems(lngItemstockID).Srate1Per), "")

                Me.DGVItem.Item(cSRate1Per, intRowNo).Value = Me.FormatAmt(Val(trans.transItems(lngItemstockID).Srate1Per), "")
                Me.DGVItem.Item(cSRate2Per, intRowNo).Value = Me.FormatAmt(Val(trans.transItems(lngItemstockID).Srate2Per), "")
                Me.DGVItem.Item(cSRate3Per, intRowNo).Value = Me.FormatAmt(Val(trans.transItems(lngItemstockID).Srate3Per), "")
                Me.DGVItem.Item(cSRate4Per, intRowNo).Value = Me.FormatAmt(Val(trans.transItems(lngItemstockID).Srate4Per), "")
                Me.DGVItem.Item(cSRate5Per, intRowNo).Value = Me.FormatAmt(Val(trans.transItems(lngItemstockID).Srate5Per), "")
                Me.DGVItem.Item(cBatchMode, intRowNo).Value = trans.transItems(lngItemstockID).Item.BatchMode

                Me.DGVItem.Item(cRateDiscPer, intRowNo).Value = trans.transItems(lngItemstockID).iRateDiscPer

                ' Discount and tax cells are formatted with the application's decimal setting,
                ' while rates above use the default format.
                Me.DGVItem.Item(cDiscPer, intRowNo).Value = Me.FormatAmt(Val(trans.transItems(lngItemstockID).ItemDiscountPer), DCSApp.Gdecimal)
                Me.DGVItem.Item(cDiscAmount, intRowNo).Value = Me.FormatAmt(Val(trans.transItems(lngItemstockID).ItemDiscount), DCSApp.Gdecimal)
                Me.DGVItem.Item(cBillDisc, intRowNo).Value = "BillDisc"
                Me.DGVItem.Item(ctaxable, intRowNo).Value = "dbltaxableValueAfterItemDiscount"

                Me.DGVItem.Item(ctaxPer, intRowNo).Value = Me.FormatAmt(Val(Val(trans.transItems(lngItemstockID).TaxPer)), DCSApp.Gdecimal)
                Me.DGVItem.Item(ctaxPer, intRowNo).Value = Me.FormatAmt(Val(trans.transItems(lngItemstockID).TaxPer), DCSApp.Gdecimal)
                Me.DGVItem.Item(ctax, intRowNo).Value = Me.FormatAmt(Val(trans.transItems(lngItemstockID).TaxAmount), DCSApp.Gdecimal)
                Me.DGVItem.Item(cIGST, intRowNo).Value = Me.FormatAmt(Val(trans.transItems(lngItemstockID).IGSTTaxPer), DCSApp.Gdecimal)
                Me.DGVItem.Item(cSGST, intRowNo).Value = Me.FormatAmt(Val(trans.transItems(lngItemstockID).SGSTTaxPer), DCSApp.Gdecimal)
                Me.DGVItem.Item(cCGST, intRowNo).Value = Me.FormatAmt(Val(trans.transItems(lngItemstockID).CGSTTaxPer), DCSApp.Gdecimal)

                Me.DGVItem.Item(Me.cItemID, intRowNo).Value = trans.transItems(lngItemstockID).Item.ItemID
                Me.DGVItem.Item(Me.cItemID, intRowNo).Tag = 0
                ' Only a RateInclusive of 1 marks the row as tax inclusive; any other value stores
                ' 0.
                Me.DGVItem.Item(cRateinclusive, intRowNo).Value = IIf(trans.transItems(lngItemstockID).RateInclusive = 1, 1, 0)
                Me.DGVItem.Item(cMRP, intRowNo).Value = Val(trans.transItems(lngItemstockID).MRP)
                Me.DGVItem.Item(cStockMRP, intRowNo).Value = Val(trans.transItems(lngItemstockID).StockMRP)
                DGVItem.Item(cPrate, intRowNo).Value = Val(trans.transItems(lngItemstockID).Prate)

                DGVItem.Item(cCRate, intRowNo).Value = Val(trans.transItems(lngItemstockID).CRate)
                DGVItem.Item(CUnit, intRowNo).Tag = Val(trans.transItems(lngItemstockID).Unit)
                DGVItem.Item(cCCessPer, intRowNo).Value = Val(trans.transItems(lngItemstockID).IcessPercent)
                DGVItem.Item(cCCompCessQty, intRowNo).Value = Val(trans.transItems(lngItemstockID).IQtyCompCessPer)
                DGVItem.Item(cFloodCessPer, intRowNo).Value = Val(trans.transItems(lngItemstockID).iFloodCessPer)
                DGVItem.Item(cAgentCommPer, intRowNo).Value = Val(trans.transItems(lngItemstockID).IAgentCommPercent)
                ' The coolie amount is always reset to 0 for imported rows.
                DGVItem.Item(cCoolie, intRowNo).Value = 0

            Next

            ' The search and batch pickers opened while filling items are hidden before the totals
            ' are recalculated.
            panelsearch.Visible = False
            batchDisplay.Visible = False
            Refresh()
            Me.CALCTOTAL()
            ' Without autosave the filled form is left for the user to review and save.
            If blnAutosave = False Then Exit Function
            ' Lets pending UI messages run so the form shows the imported rows before the save
            ' begins.
            Application.DoEvents()
            Dim lngResult As String = ""
            ' SaveThisTransaction is called with True and its string result is returned to the
            ' caller.
            lngResult = Await SaveThisTransaction(True)
            Return lngResult
        Catch ex As Exception
            ' The error is shown and the function returns Nothing, so callers cannot tell a
            ' failure from a non-autosaved import.
            MsgBox(ex.Message)
        End Try
    End Function
End Class
