' Loads an external stock-journal transaction into the touch entry form as if a user had keyed it
' in, then optionally saves it, and also appends lines to a log file. ImportTransaction first has
' the transaction resolve its IDs and create missing masters, then fills the header controls. For
' each item it loads the entry controls, fires the fill button to append a grid row, and
' overwrites that row's cells with the imported values. It then recalculates totals and, when
' autosave is requested, saves. AddLog writes through the shared objStreamWriter field, which is
' opened on first use and reused afterwards.
Imports System.Data.SqlClient
Imports System.IO

Partial Public Class frmTouchEntry
    Inherits Form

    ''' <summary>
    ''' Writes one timestamped entry to LogFileName; any exception is caught and ignored, so logging
    ''' problems never reach the caller.
    ''' </summary>
    Private Async Function AddLog(ByVal strLog As String, Optional ByVal blnError As Boolean = False) As Task(Of Boolean)
        Try
            Dim strDateTime As String
            ' Pairs the application's working date (DCSApp.AppDate, as day-abbreviated month-year)
            ' with the current clock time in 24-hour form, so the logged date follows the app date
            ' rather than the system date.
            strDateTime = Format$(DCSApp.AppDate, "dd-MMM-yyyy").ToString & " " & Format$(TimeOfDay, "HH:mm:ss").ToString
            If Not File.Exists(LogFileName) Then
                CreateLogFile()
            End If
            ' Checked again because CreateLogFile may not have produced the file; nothing is
            ' written if it is still absent.
            If File.Exists(LogFileName) Then
                ' Opened in append mode only when no writer exists yet; later calls reuse the same
                ' writer.
                If objStreamWriter Is Nothing Then
                    objStreamWriter = New StreamWriter(LogFileName, True)
                End If
                If Not objStreamWriter Is Nothing Then
                    ' Error entries are bracketed by marker lines and written asynchronously,
                    ' while normal entries are written synchronously; both end with an extra blank
                    ' line because NewLine is appended before WriteLine adds its own.
                    If blnError Then
                        Await objStreamWriter.WriteLineAsync("**********Error Line Starts***************")
                        Await objStreamWriter.WriteLineAsync(strDateTime & "   " & strLog & Environment.NewLine)
                        Await objStreamWriter.WriteLineAsync("**********Error Line Ends***************")
                    Else
                        objStreamWriter.WriteLine(strDateTime & "   " & strLog & Environment.NewLine)
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Returns failure text if masters cannot be prepared, the saved invoice number on autosave, an
    ''' empty string without autosave, or prefix and voucher number text after an exception.
    ''' </summary>
    Public Async Function ImportTransaction(ByVal trans As clstransactionStockJournal, ByVal blnAutosave As Boolean) As Task(Of String)
        Try
            Dim rowID As Long
            Dim sPos As Integer
            Dim ex As Double
            Dim strErrorDetails As String
            ' A non-empty result lists the problems, and the method returns before any control on
            ' the form is changed.
            strErrorDetails = trans.PrepareClassMapIDSandCreateMasters
            If strErrorDetails <> "" Then
                Return "Invoice number : " + trans.InvNo + " Failed to import due to following reasons." + vbNewLine + strErrorDetails
            End If
            ' Clears the form and puts it into new-entry state, with edit mode off and delete and
            ' cancel disabled, before loading the imported values.
            clearControl()

            mytrans.BlnEditMode = False
            btnDelete.Enabled = False
            btnCancel.Enabled = False
            btnSave.Enabled = True
            btnCancel.Enabled = False
            btnHold.Enabled = True
            mblnCancelled = False
            txtRefNo.Text = trans.InvNo
            ' Tags hold the identifying values and Text holds what is displayed.
            txtpartyName.Tag = trans.LedgerID
            txtpartySearch.Text = trans.partyCode
            txtpartySearch.Tag = trans.partyCode
            txtMobileNo.Text = trans.MobileNo
            txtEmail.Text = trans.Email
            txtpartyName.Text = trans.Party
            txtpartyAddress.Text = trans.PartyAddress
            txtGSTNo.Text = trans.PartyGSTIN
            ' Val turns a non-numeric StateID into 0.
            cmbStateCode.SelectItem(Val(trans.StateID))
            cmbBillType.Text = trans.BillType
            cmbBillType.Text = trans.BillType
            cmbMOP.Text = trans.MOP

            cmbTaxMode.SelectItem(CInt(trans.TaxModeID.ToString))
            dtpVchDate.Value = trans.InvDate
            DtpEffectiveDate.Value = DCSApp.AppDate
            txtOtherExpense.Text = trans.OtherExpense
            txtNarration.Text = trans.UserNarration
            txtDiscper.Text = trans.DiscPer
            txtDiscAmount.Text = trans.Discount
            txtCashDiscount.Text = trans.CashDiscount
            txtRoundOff.Text = trans.RoundOff
            lblBalance.Text = trans.NetAmount
            txtCashDiscount.Text = trans.CashDiscount
            ' Each item is added through the same controls a user would fill, one grid row per
            ' item.
            For rowID = 0 To trans.transItems.Count - 1
                txtSearch.Text = trans.transItems(rowID).Item.ItemStock.BatchCode
                txtItemName.Text = trans.transItems(rowID).Item.ItemName
                txtSearch.Tag = trans.transItems(rowID).Item.ItemStock.ItemStockID
                ' A positive stock ID loads the item by stock ID and batch code; otherwise it is
                ' loaded by item code and item ID.
                If trans.transItems(rowID).Item.ItemStock.ItemStockID > 0 Then
                    FillItem("", 0, Convert.ToInt32(trans.transItems(rowID).Item.ItemStock.ItemStockID), trans.transItems(rowID).Item.ItemStock.BatchCode, False)
                Else
                    FillItem(trans.transItems(rowID).Item.ItemCode, Val(trans.transItems(rowID).Item.ItemID), 0, "", False)
                End If

                txtRate.Text = trans.transItems(rowID).Rate
                TXTqTY.Text = trans.transItems(rowID).Qty
                txtFree.Text = trans.transItems(rowID).Free
                txtItemDiscAmount.Text = trans.transItems(rowID).ItemDiscount
                txtItemDiscPer.Text = trans.transItems(rowID).ItemDiscountPer
                ' This overwrites the Rate set above, so the row is filled using Srate1.
                txtRate.Text = Val(trans.transItems(rowID).Srate1)
                ' Called with Nothing arguments to append a row from the entry controls, just as
                ' the button does.
                btnFill_Click(Nothing, Nothing)
                ' Takes the second-to-last grid row as the one just added; with 5 rows that is
                ' index 3.
                sPos = Val((Me.dgvItem.Rows.Count - 2))
                ex = Val(dgvItemMaster.Item(1, 10).Value)
                dgvItem.Item(CSerialNo, sPos).Value = ""
                ' The imported values replace whatever the fill computed, so the grid reflects the
                ' source transaction.
                dgvItem.Item(cQty, sPos).Value = Val(trans.transItems(rowID).Qty)
                dgvItem.Item(cFree, sPos).Value = Val(trans.transItems(rowID).Free)
                dgvItem.Item(cBarCode, sPos).Value = trans.transItems(rowID).BatchUnique
                dgvItem.Item(cRate, sPos).Value = mdlMain.FormatAmt(Val(trans.transItems(rowID).Rate), "")
                ' The cell shows the formatted rate, while its Tag keeps the raw imported rate.
                dgvItem.Item(cRate, sPos).Tag = trans.transItems(rowID).Rate
                dgvItem.Item(cCrate, sPos).Value = trans.transItems(rowID).CRate

                dgvItem.Item(cRateDiscPer, sPos).Value = trans.transItems(rowID).iRateDiscPer

                dgvItem.Item(cDiscPer, sPos).Value = FormatAmt(Val(trans.transItems(rowID).ItemDiscountPer), DCSApp.Gdecimal)
                dgvItem.Item(cDiscAmount, sPos).Value = FormatAmt(Val(trans.transItems(rowID).ItemDiscount), DCSApp.Gdecimal)
                dgvItem.Item(cBillDisc, sPos).Value = "BillDisc"
                dgvItem.Item(ctaxable, sPos).Value = "dbltaxableValueAfterItemDiscount"
                dgvItem.Item(ctaxPer, sPos).Value = FormatAmt(Val(Val(trans.transItems(rowID).TaxPer)), DCSApp.Gdecimal)
                dgvItem.Item(ctaxPer, sPos).Value = FormatAmt(Val(trans.transItems(rowID).TaxPer), DCSApp.Gdecimal)
                dgvItem.Item(ctax, sPos).Value = FormatAmt(Val(trans.transItems(rowID).TaxAmount), DCSApp.Gdecimal)
                dgvItem.Item(cIGST, sPos).Value = FormatAmt(Val(trans.transItems(rowID).IGSTTaxPer), DCSApp.Gdecimal)
                dgvItem.Item(cSGST, sPos).Value = FormatAmt(Val(trans.transItems(rowID).SGSTTaxPer), DCSApp.Gdecimal)
                dgvItem.Item(cCGST, sPos).Value = FormatAmt(Val(trans.transItems(rowID).CGSTTaxPer), DCSApp.Gdecimal)
                dgvItem.Item(cItemID, sPos).Value = trans.transItems(rowID).Item.ItemID
                dgvItem.Item(cItemID, sPos).Tag = 0

                ' Only a RateInclusive value of exactly 1 marks the row as rate-inclusive; every
                ' other value becomes 0.
                dgvItem.Item(cRateinclusive, sPos).Value = IIf(trans.transItems(rowID).RateInclusive = 1, 1, 0)
                dgvItem.Item(cMRP, sPos).Value = Val(trans.transItems(rowID).MRP)
                dgvItem.Item(cStockMRP, sPos).Value = Val(trans.transItems(rowID).StockMRP)
                dgvItem.Item(cPrate, sPos).Value = Val(trans.transItems(rowID).Prate)
                dgvItem.Item(cCrate, sPos).Value = Val(trans.transItems(rowID).CRate)
                ' The unit is stored in the cell's Tag, not its Value.
                dgvItem.Item(CUnit, sPos).Tag = Val(trans.transItems(rowID).Unit)


                dgvItem.Item(cCCessPer, sPos).Value = Val(trans.transItems(rowID).IcessPercent)
                dgvItem.Item(cCCompCessQty, sPos).Value = Val(trans.transItems(rowID).IQtyCompCessPer)
                dgvItem.Item(cFloodCessPer, sPos).Value = Val(trans.transItems(rowID).iFloodCessPer)
                dgvItem.Item(cAgentCommPer, sPos).Value = Val(trans.transItems(rowID).IAgentCommPercent)


                dgvItem.Item(cStrOfferDetails, sPos).Value = trans.transItems(rowID).StrOfferDetails
                dgvItem.Item(cBlnOfferItem, sPos).Value = trans.transItems(rowID).BlnOfferItem
                ' Coolie is always reset to 0 for imported rows.
                dgvItem.Item(cCoolie, sPos).Value = 0
            Next

            ' Totals are calculated once, after all rows are in, with the search panels hidden.
            panelsearch.Visible = False
            batchDisplay.Visible = False
            Me.Refresh()
            CALCTOTAL()
            If blnAutosave Then
                ' Lets pending UI messages run so the form is up to date before saving.
                Application.DoEvents()
                Dim strInvNo As String = ""
                ' Passes True to SaveThisTransaction, and its returned invoice number is passed
                ' back to the caller.
                strInvNo = Await SaveThisTransaction(True)

                Return strInvNo

            Else
                Return ""

            End If

        Catch ex As Exception
            ' Shows the error and returns the current prefix and voucher number so the caller can
            ' tell which entry failed.
            MsgBox(ex.Message)
            Return "Prefix : " + txtvchnoPrefix.Text + "; VchNo : " + txtVchNo.Text
        End Try
    End Function

    ''' <summary>
    ''' Integer codes for totals, tax breakdowns and related flags; each value is set explicitly, so
    ''' reordering members does not change the codes.
    ''' </summary>
    Public Enum LinkIDs As Integer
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
    End Enum

    ''' <summary>
    ''' Groups the fields of one offer: points target and discount, gift voucher thresholds and
    ''' amount, the validity window, and redemption limits for a ledger.
    ''' </summary>
    Private Structure OfferDetails
        Public TargetPoints As Double
        Public DiscountAmount As Double
        Public WhatToDoOntarget As String
        Public OfferName As String
        Public OfferStartDate As DateTime
        Public OfferEndDate As DateTime
        Public GiftVoucherName As String
        Public GiftWhenBillAmtGreater As Double
        Public GiftVchAmt As Double
        Public EligibilityBillAmount As Double
        Public CustomerPoints As Double
        Public GiftDescription As String
        Public OfferEndDaysFromInvdate As String
        Public OfferstartDaysFromInvdate As String
        Public RedeemableCategoryID As String
        Public MaxRedeemablePoints As Long
        Public RedeemedPoints As Long
        Public MyOfferDetails As String
        Public OfferID As Integer
        Public LEdgerID As Integer
        Public OfferGiftID As Long
    End Structure
End Class
