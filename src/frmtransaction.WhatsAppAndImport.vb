' Two form actions live here. One sends a WhatsApp message for the current voucher, adding a
' shareable Google Drive link to a PDF of the bill when the stored message template asks for one.
' The other loads an imported stock-journal transaction into the form. The import prepares masters
' first, then resets the form and fills the header controls. For each item it fills the entry
' controls, adds a grid row through FillClisk and overwrites that row's cells with the imported
' values. Totals are recalculated once after all rows, and the result is optionally saved through
' SaveThisTransaction.
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports ZensaNo.DCSExceptionLogger
Imports System.Data.SqlClient

Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fixed numeric identifiers 1 to 26 for bill totals and tax flags; LastBlankRow holds the
    ''' highest value.
    ''' </summary>
    Public Enum LinkIDs
        QtyTotal = 1
        AgentCommission = 2
        Coolie = 3
        GrossAmt = 4
        GrossAfterRateDiscount = 5
        RateDiscountTotal = 6
        GrossAfterBillDiscount = 7
        GrossAfterItemDiscount = 8
        ItemDiscountTotal = 9
        TaxableAmount = 10
        NonTaxableAmount = 11
        TaxAmount = 12
        CGST = 13
        SGST = 14
        IGST = 15
        VatTotal = 16
        CessAmount = 17
        QtyCompCessAmount = 18
        FloodCessTotal = 19
        NetAmount = 20
        GSTType = 21
        INTERSTATE = 22
        Savings = 23
        AgentCommissionMode = 24
        MRPValue = 25
        LastBlankRow = 26
    End Enum
    ''' <summary>
    ''' Holds one offer's target points, validity dates, gift-voucher settings and redeemable-point
    ''' limits together as a single value.
    ''' </summary>
    Private Structure OfferDetails
        Public TargetPoints As Double
        Public CustomerPointsBillWise As Boolean
        Public DiscountAmount As Double
        Public WhatToDoOntarget As String
        Public OfferName As String
        Public OfferStartDate As Date
        Public OfferEndDate As Date
        Public GiftVoucherName As String
        Public OfferGiftID As Long
        Public GiftWhenBillAmtGreater As Double
        Public GiftVchAmt As Double
        Public EligibilityBillAmount As Double
        Public CustomerPoints As Double
        Public GiftDescription As String
        Public OfferStartDaysFromInvdate As Integer
        Public OfferEndDaysFromInvdate As Integer
        Public RedeemableCategoryID As String
        Public MaxRedeemablePoints As Long
        Public RedeemedPoints As Long
        Public OfferID As Integer
        Public ledgerID As Integer
        Public CustomerCardID As Integer
    End Structure


    ''' <summary>
    ''' Async Sub event handler, so the awaited PDF rendering and upload let the form keep
    ''' processing messages while they run.
    ''' </summary>
    Private Async Sub btnWhatsApp_Click(sender As Object, e As EventArgs) Handles btnWhatsApp.Click


        Dim strMobileNo As String = ""
        Dim strMessage As String = ""

        Dim strWhatsAppDefaultDeviceNo As String = ""
        Dim strWhatsAppAuthToken As String = ""
        Dim strWhatsAppDefaultInstance As String = ""


        Dim strReportName As String
        Dim strPrintSchemeName As String
        Dim GD As clsGoogleDrive
        Dim strFileID As String
        Dim strWebViewURL As String

        Try

            Me.Cursor = Cursors.WaitCursor

            ' The check below relies on this call filling strMobileNo, the token and the device
            ' and instance settings for the WHATSAPP channel and this voucher type. Because `Or`
            ' is used, both conditions are always evaluated.
            Call GetEmailIDwithPassword("WHATSAPP", Me.mytrans.MVchTypeID, strWhatsAppDefaultDeviceNo, strWhatsAppDefaultInstance, strWhatsAppAuthToken, "", strMobileNo)
            If strMobileNo = "" Or strWhatsAppAuthToken = "" Then
                MessageBox.Show("Cant send WhatsApp now .Default WhatsApp is not set in this application.", "SalesWhatsApp", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Only emptiness is checked, not the number's format. Focus is requested only when the
            ' box is visible.
            If Me.txtMobileNo.Text = "" Then
                MessageBox.Show("Cant send WhatsApp now .Customer is not having valid WhatsApp No.", "SalesWhatsApp", MessageBoxButtons.OK, MessageBoxIcon.Information)
                If Me.txtMobileNo.Visible Then
                    Me.txtMobileNo.Focus()
                End If
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' The PDF and upload steps run only when the token text contains the
            ' INVOICEDOWNLOADLINK placeholder; otherwise the message is built from the number and
            ' token alone.
            If strWhatsAppAuthToken.Contains("<INVOICEDOWNLOADLINK>") Then


                strReportName = frmBackupManager.LocalPath("C:\DCSData\Report1.rdlc")
                strPrintSchemeName = Me.cmbPrintScheme1.Text

                ' The file name is the voucher prefix and number appended to the local invoice
                ' folder. For example, prefix S and number 125 give that folder followed by
                ' S125.pdf.
                mstrPDFPath = frmBackupManager.LocalPath("C:\DCSData\inv") & Me.txtvchnoPrefix.Text & Me.txtVchNo.Text & ".pdf"
                ' PrintBill receives the same path. The check below tests mstrPDFPath after
                ' printing, so an empty value at that point stops the send.
                Await PrintBill(False, strReportName, strPrintSchemeName, False, "PDF", frmBackupManager.LocalPath("C:\DCSData\inv") & Me.txtvchnoPrefix.Text & Me.txtVchNo.Text & ".pdf", 1)

                If mstrPDFPath = "" Then
                    MessageBox.Show("Cant send Bill now .Incorrect Bill", "SalesWhatsApp", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                GD = New clsGoogleDrive()

                ' The file is named from the prefix and number, with anyone-reader rights so the
                ' returned ID can be turned into a link that opens without signing in.
                strFileID = Await GD.UploadFile(Me.txtvchnoPrefix.Text & Me.txtVchNo.Text, mstrPDFPath, New clsGoogleDrive.clsUserRights(clsGoogleDrive.clsUserRights.UserType.anyone, clsGoogleDrive.clsUserRights.UserRole.reader, ""))

                strWebViewURL = GD.GetShareableLink(strFileID)


                ' %0D%0A is a URL-encoded carriage return and line feed, so the link appears on
                ' the line after the mobile number in the templated text.
                strMessage = APIDataReplacement("WHATSAPP", strMobileNo & "%0D%0A" & strWebViewURL, strWhatsAppAuthToken, strWhatsAppDefaultDeviceNo, strWhatsAppDefaultInstance)
            Else

                strMessage = APIDataReplacement("WHATSAPP", strMobileNo, strWhatsAppAuthToken, "", "")
            End If

            frmReportViewer.Close()

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub


    ''' <summary>
    ''' Returns the failure reasons if master preparation fails. Otherwise it returns the saved
    ''' voucher number when blnAutosave is set, or an empty string when it is not. If an exception
    ''' occurs, it returns the form's prefix and voucher number text.
    ''' </summary>
    Public Async Function ImportTransaction(ByVal trans As clstransactionStockJournal, ByVal blnAutosave As Boolean) As Task(Of String)

        Dim strErrMessage As String

        Try
            ' Masters are prepared before any control is touched, so a failed import leaves the
            ' form as it was.
            strErrMessage = trans.PrepareClassMapIDSandCreateMasters()
            If Not strErrMessage = "" Then
                Return ("Invoice number : " & trans.InvNo & " Failed to import due to following reasons." & vbCrLf & strErrMessage)
            End If

            ' The form is cleared and edit mode turned off before filling, so the imported data is
            ' loaded as a fresh entry.
            Call Me.clearControl()
            mytrans.BlnEditMode = False

            Me.btnDelete.Enabled = False
            Me.btnCancel.Enabled = False

            Me.btnSave.Enabled = True

            Me.btnCancel.Enabled = False
            Me.btnHold.Enabled = True
            Me.mblnCancelled = False

            ' The reference number holds the source invoice number, which keeps the import
            ' traceable to its origin.
            Me.txtRefNo.Text = trans.InvNo
            Me.txtpartyName.Tag = trans.LedgerID
            Me.txtpartySearch.Text = trans.partyCode
            Me.txtpartySearch.Tag = trans.partyCode
            Me.txtMobileNo.Text = trans.MobileNo
            Me.txtEmail.Text = trans.Email
            Me.txtpartyName.Text = trans.Party
            Me.txtpartyAddress.Text = trans.PartyAddress
            Me.txtGSTNo.Text = trans.PartyGSTIN
            Me.cmbStateCode.SelectItem(Val(trans.StateID))

            Me.cmbBillType.Text = trans.BillType
            Me.cmbBillType.Text = trans.BillType
            Me.cmbMOP.Text = trans.MOP

            Me.cmbTaxMode.SelectItem((trans.TaxModeID.ToString()))

            Me.dtpVchDate.Value = trans.InvDate
            Me.DtpEffectiveDate.Value = trans.EffectiveDate

            Me.txtOtherExpense.Text = trans.OtherExpense
            Me.txtNarration.Text = trans.UserNarration

            Me.txtDiscper.Text = trans.DiscPer
            Me.txtDiscAmount.Text = trans.Discount


            Me.txtCashDiscount.Text = trans.CashDiscount
            Me.txtRoundOff.Text = trans.RoundOff
            Me.lblBalance.Text = trans.NetAmount
            Me.txtCashDiscount.Text = trans.CashDiscount

            Me.txtDeliveryDetail.Text = trans.DeliveryDetails
            Me.txtDespatchDetail.Text = trans.DespatchDetails
            Me.txtTermsofDelivery.Text = trans.TermsOfDelivery

            ' The Long counter takes 0.0 converted to 0; it indexes trans.transItems from zero.
            Dim count As Long = 0.0

            For count = 0 To trans.transItems.Count - 1

                Me.txtSearch.Text = trans.transItems(count).Item.ItemStock.BatchCode
                Me.txtItemName.Text = trans.transItems(count).Item.ItemName
                Me.txtSearch.Tag = trans.transItems(count).Item.ItemStock.ItemStockID

                ' A stock ID of zero or less means no specific stock entry, so the item is looked
                ' up by code and item ID. Otherwise it is looked up by stock ID and batch code.
                If trans.transItems(count).Item.ItemStock.ItemStockID <= 0 Then
                    Me.FillItem(trans.transItems(count).Item.ItemCode, Val(trans.transItems(count).Item.ItemID), 0, "", False)
                Else
                    Me.FillItem("", 0, trans.transItems(count).Item.ItemStock.ItemStockID, trans.transItems(count).Item.ItemStock.BatchCode, False)
                End If

                Me.txtrate.Text = trans.transItems(count).Rate
                Me.txtQty.Text = trans.transItems(count).Qty
                Me.txtFree.Text = trans.transItems(count).Free
                Me.txtItemDiscAmount.Text = trans.transItems(count).ItemDiscount
                Me.txtItemDiscPer.Text = trans.transItems(count).ItemDiscountPer


                Me.cboTaxInclusive.Text = trans.transItems(count).RateInclusive

                ' FillClisk uses the entry controls set above. Its cell overrides apply only when
                ' it returns True; when it returns False the item is skipped without an error.
                If Me.FillClisk() Then

                    ' Rows.Count - 2 targets the last item row above the grid's trailing blank
                    ' row. For example, two items plus the blank row give a count of 3 and an
                    ' index of 1.
                    Dim rownos As Integer = Val(Me.DGVItem.Rows.Count - 2)

                    ' The item code is copied from row 7 of the item-master grid's value column,
                    ' as loaded by FillItem.
                    Me.DGVItem.Item(cItemCode, rownos).Value = Me.dgvItemMaster.Item(1, 7).Value
                    Dim decDefault_MRP As Double = Val(Me.dgvItemMaster.Item(1, 11).Value)

                    Me.DGVItem.Item(CSerialNo, rownos).Value = ""
                    Me.DGVItem.Item(cQty, rownos).Value = Val(trans.transItems(count).Qty)
                    Me.DGVItem.Item(cFree, rownos).Value = Val(trans.transItems(count).Free)
                    Me.DGVItem.Item(cBarCode, rownos).Value = trans.transItems(count).BatchUnique


                    ' The displayed rate is formatted, while the Tag keeps the raw imported rate
                    ' for later use.
                    Me.DGVItem.Item(cRate, rownos).Value = Me.FormatAmt(Val(trans.transItems(count).Rate), "")
                    Me.DGVItem.Item(cRate, rownos).Tag = trans.transItems(count).Rate
                    Me.DGVItem.Item(cCrate, rownos).Value = trans.transItems(count).CRate
                    Me.DGVItem.Item(cRatediscper, rownos).Value = trans.transItems(count).iRateDiscPer
                    Me.DGVItem.Item(cDiscPer, rownos).Value = Me.FormatAmt(Val(trans.transItems(count).ItemDiscountPer), DCSApp.Gdecimal)
                    Me.DGVItem.Item(cDiscAmount, rownos).Value = Me.FormatAmt(Val(trans.transItems(count).ItemDiscount), DCSApp.Gdecimal)
                    Me.DGVItem.Item(cBillDisc, rownos).Value = "BillDisc"
                    Me.DGVItem.Item(cTaxable, rownos).Value = "dbltaxableValueAfterItemDiscount"
                    Me.DGVItem.Item(ctaxPer, rownos).Value = Me.FormatAmt(Val(Val(trans.transItems(count).TaxPer)), DCSApp.Gdecimal)
                    Me.DGVItem.Item(ctaxPer, rownos).Value = Me.FormatAmt(Val(trans.transItems(count).TaxPer), DCSApp.Gdecimal)
                    Me.DGVItem.Item(ctax, rownos).Value = Me.FormatAmt(Val(trans.transItems(count).TaxAmount), DCSApp.Gdecimal)
                    Me.DGVItem.Item(cIGST, rownos).Value = Me.FormatAmt(Val(trans.transItems(count).IGSTTaxPer), DCSApp.Gdecimal)
                    Me.DGVItem.Item(cSGST, rownos).Value = Me.FormatAmt(Val(trans.transItems(count).SGSTTaxPer), DCSApp.Gdecimal)
                    Me.DGVItem.Item(cCGST, rownos).Value = Me.FormatAmt(Val(trans.transItems(count).CGSTTaxPer), DCSApp.Gdecimal)
                    Me.DGVItem.Item(cItemID, rownos).Value = trans.transItems(count).Item.ItemID
                    Me.DGVItem.Item(cItemID, rownos).Tag = 0
                    ' Only a RateInclusive of exactly 1 marks the row tax-inclusive; any other
                    ' value stores 0.
                    Me.DGVItem.Item(cRateinclusive, rownos).Value = IIf(trans.transItems(count).RateInclusive = 1, 1, 0)
                    Me.DGVItem.Item(cMRP, rownos).Value = Val(trans.transItems(count).MRP)
                    Me.DGVItem.Item(cStockMRP, rownos).Value = Val(trans.transItems(count).StockMRP)

                    Me.DGVItem.Item(cPrate, rownos).Value = Val(trans.transItems(count).Prate)
                    Me.DGVItem.Item(cCrate, rownos).Value = Val(trans.transItems(count).CRate)
                    Me.DGVItem.Item(CUnit, rownos).Tag = Val(trans.transItems(count).Unit)
                    Me.DGVItem.Item(cCCessPer, rownos).Value = Val(trans.transItems(count).IcessPercent)
                    Me.DGVItem.Item(cCCompCessQty, rownos).Value = Val(trans.transItems(count).IQtyCompCessPer)
                    Me.DGVItem.Item(cFloodCessPer, rownos).Value = Val(trans.transItems(count).iFloodCessPer)
                    Me.DGVItem.Item(cAgentCommPer, rownos).Value = Val(trans.transItems(count).IAgentCommPercent)

                    ' Coolie is always reset to zero for imported rows.
                    Me.DGVItem.Item(cCoolie, rownos).Value = 0

                End If


            Next

            ' The search panel and batch display are hidden once all items are in.
            Me.panelsearch.Visible = False
            Me.batchDisplay.Visible = False

            Me.Refresh()
            ' Totals are computed once after every row is placed, not per item.
            Call CALCTOTAL(False)
            If blnAutosave Then
                ' DoEvents lets pending UI updates finish before the save reads the controls.
                Application.DoEvents()
                Dim strvchNo As String = ""

                strvchNo = Await Me.SaveThisTransaction(True)
                Return strvchNo
            Else
                Return ("")
            End If

        Catch ex As Exception
            ' The error is shown immediately, and the returned text identifies the voucher that
            ' was being imported.
            MsgBox(ex.Message)
            Return ("Prefix : " & Me.txtvchnoPrefix.Text & "; VchNo : " & Me.txtVchNo.Text)
        End Try
    End Function

End Class
