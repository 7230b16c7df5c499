' Checks a sales transaction form before it is saved, and looks up a gift-voucher offer for the
' current bill. ValidateForSave first checks the header fields, the counter and the bill amount.
' It then walks the DGVItem grid to check quantities, rates and cost-centre stock, strips any
' offer rows already in the grid, and rebuilds them through fillOffersTogrid and calcItemAmount.
' Because it edits the grid, a repeat call first removes the offer rows it added before and then
' adds them again. checkgiftVoucherapplicable fills MyOfferDetails from the earliest-starting
' offer whose threshold the bill balance exceeds.
Imports Google.Apis.Drive.v3.Data
Imports System.Data.SqlClient
Imports ZensaNo.mdlMain
Imports Zensano.mdlFunctions
Imports System.Drawing.Printing
Imports ThoughtWorks.QRCode.Codec
Imports ThoughtWorks.QRCode.Codec.Data
Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column indices into DGVItem, used as DGVItem.Item(column, row). cBlnOfferItem holds 1 on
    ''' rows added by the offer logic. cCostRate receives a copy of the pre-offer rate.
    ''' </summary>
    Private Const cNetAmount As Integer = 23
    Private Const cItemID As Integer = 24
    Private Const cBlnOfferItem As Integer = 36
    Private Const cStrOfferDetails As Integer = 37
    Private Const cCostRate As Integer = 38


    ''' <summary>
    ''' Runs the checks in order and returns False at the first failure, usually after a message and
    ''' a focus move. The grid is edited along the way: rates are saved, discounts are zeroed and
    ''' offer rows are replaced. blnNoOfferChange True skips fillOffersTogrid and only recalculates
    ''' the amounts.
    ''' </summary>
    Private Function ValidateForSave(Optional ByVal blnNoOfferChange As Boolean = False) As Boolean
        Dim strItemIDs As String
        Dim con As New sqlControl

#Disable Warning BC42016 ' Conversion from 'String' to 'Double' is not supported.
#Disable Warning BC42016 ' Conversion from 'String' to 'Double' is not supported.

        'Entry of Customer details is made mandatory by checking flag in Parameters  
        If mytrans.blnNameandMObilenoMandatory Then
            ' With the mandatory flag on, the party search text is checked before the mobile
            ' number, so focus goes to the first blank field.
            If txtpartySearch.Text = "" Then
                MsgBox("Please enter Customer Details to proceed. you have choose options to make this mandatory", MsgBoxStyle.Critical)
                txtpartySearch.Focus()
                Return False
            End If
            If txtMobileNo.Text = "" Then
                MsgBox("Please enter Customer Mobile No to proceed. you have choose options to make this mandatory", MsgBoxStyle.Critical)
                txtMobileNo.Focus()
                Return False
            End If
        End If

        ' The reference number is required only when tracking is enabled and the parent voucher
        ' type is 6.
        If mytrans.BlnEnableTracking And mytrans.MParentVchTypeID = 6 Then


            'stock issue voucher validation

            If txtRefNo.Text = "" Then
                MsgBox("Please enter the stock issue voucher Number as reference number", MsgBoxStyle.Critical)
                txtRefNo.Focus()
                Return False
            End If
        End If
        ' Only new entries are blocked for mobile vouchers; edits of existing ones fall through.
        If mytrans.BlnEditMode = False Then
            'can create in Edit mode should be blocked for records created from mobile
            If mytrans.blnMobileVoucher = True Then
                MsgBox("unable to create new entries from desktop. create from mobile app.", MsgBoxStyle.Critical)
                Return False
            End If
        End If

        'Custom validator
        'blnShiftValidation
        If mdlMain.DCSApp.UserLedgerID > 0 Then
            ' A user ledger with counter ID 0 closes the form and still returns False to the
            ' caller.
            If mdlMain.DCSApp.CounterID = 0 Then
                MsgBox("Counter is closed now. you can't make transaction now", MsgBoxStyle.Critical)
                'remove shift
                Me.Close()
                Return False
            End If

        End If

        ' Hold "NoSave" aborts without a message. Hold "Hold" skips the required-selection checks
        ' below.
        If Me.Hold = "NoSave" Then
            Return False
        End If

        ' Any exception below re-enables the form, resets the explorer cursor, shows the message
        ' and returns False.
        Try

            'Commit values in the grid
            If Not DGVItem.CommitEdit(DataGridViewDataErrorContexts.Commit) Then
                MsgBox("Some problem occurrred while committing the changes to the item. Please check item values.", MsgBoxStyle.Information)
                Return False
            End If

            ' A party tag whose Val is 0, including non-numeric text, becomes "100". That value is
            ' still under 102, so the credit check further down rejects it. A Nothing tag raises
            ' here and ends in the Catch.
            If Val(txtpartyName.Tag.ToString()) = 0 Then txtpartyName.Tag = "100" 'Set the value if from partial save in fast billing


            'Validation2 - 07-11-2016
            'Validatiio for No Item Entry
            If mytrans.blnRejectZeroValueBill Then
                ' This first zero-bill check rejects a balance of exactly 0 or an empty grid, and
                ' uses a notifier rather than a message box.
                If Val(lblBalance.Text) = 0 Or DGVItem.Rows.Count = 0 Then
                    Dim objNotifier As New notifier
                    objNotifier.shownotification("Sales Save", "Please Enter Items to save.... ")
                    Return False
                End If
            End If
            'Validation2 ends

            'Validation for Invoice No entry
            If Trim(txtVchNo.Text) = "" And Me.Hold <> "Hold" Then 'Except held records
                MsgBox("Please enter a InvoiceNo.", MsgBoxStyle.Information)

                ' Focus is moved only when the control is enabled and visible. The function
                ' returns False either way.
                If txtVchNo.Enabled = True And txtVchNo.Visible = True Then
                    txtVchNo.Focus()
                End If

                Return False
            End If

            'Validation for Selection of CostCenter
            If cmbCostCentre.SelectedIndex < 0 And Me.Hold <> "Hold" Then 'Except held records
                MsgBox("Please select a CostCenter.", MsgBoxStyle.Information)

                If cmbCostCentre.Enabled = True And cmbCostCentre.Visible Then
                    cmbCostCentre.Focus()
                End If

                Return False
            End If

            'Validation for Selection of State
            If cmbStateCode.SelectedIndex < 0 And Me.Hold <> "Hold" Then 'Except held records
                MsgBox("Please select a State.", MsgBoxStyle.Information)

                If cmbStateCode.Enabled = True And cmbStateCode.Visible Then
                    cmbStateCode.Focus()
                End If


                Return False
            End If

            'Validation for Selection of Agent
            If cmbagent.SelectedIndex < 0 And Me.Hold <> "Hold" Then 'Except held records
                MsgBox("Please select Agent.", MsgBoxStyle.Information)

                If cmbagent.Enabled = True And cmbagent.Visible Then
                    cmbagent.Focus()
                End If


                Return False
            End If

            'Validation for Selection of TaxMode
            If cmbTaxMode.SelectedIndex < 0 And Me.Hold <> "Hold" Then 'Except held records
                MsgBox("Please select TaxMode.", MsgBoxStyle.Information)

                If cmbTaxMode.Enabled = True And cmbTaxMode.Visible Then
                    cmbTaxMode.Focus()
                End If

                Return False
            End If

            'Validation for Selection of Mode of Payment
            If cmbMOP.SelectedIndex < 0 And Me.Hold <> "Hold" Then 'Except held records
                MsgBox("Please select Mode Of Payment.", MsgBoxStyle.Information)

                If cmbMOP.Enabled = True And cmbMOP.Visible Then
                    cmbMOP.Focus()
                End If

                Return False
            End If

            'Validation for Party Name if Mode of Payment is Credit
            If cmbMOP.SelectedIndex = 1 And Me.Hold <> "Hold" Then 'Except held records
                'Checks for cash party the default cash party may be changed when retriving SalesInvoice
                If Val(txtpartyName.Tag) < 102 Then
                    MsgBox("Please choose party for Credit Sale.", MsgBoxStyle.Information)
                    Me.txtpartySearch.Focus()

                    Return False
                End If
            End If

            'Validation2 - 07-11-2016
            '"Reject Zero Value Bill in transactions " parameter must be turned on to activate this check
            If mytrans.blnRejectZeroValueBill Then
                ' This check also rejects negative balances, which the earlier check let through.
                If Val(lblBalance.Text) <= 0 Or DGVItem.Rows.Count = 0 Then
                    MsgBox("Please enter a positive Bill Amount to proceed.", MsgBoxStyle.Information)
                    Return False

                End If
            End If
            'Validation2 ends

            If Val(lblBalance.Text) > 99999999 Then
                MsgBox("Please enter a vallid Bill Amount to proceed.", MsgBoxStyle.Information)
                Return False

            End If

            'Validation for Selection of SalesStaff
            If cmbStaff.SelectedIndex < 0 And Me.Hold <> "Hold" Then 'Except held records
                MsgBox("Please select SalesStaff.", MsgBoxStyle.Information)

                If cmbStaff.Enabled = True And cmbStaff.Visible Then
                    cmbStaff.Focus()
                End If

                Return False
            End If

            'Validation for Selection of Pricelist
            If cmbPriceList.SelectedIndex < 0 And Me.Hold <> "Hold" Then 'Except held records
                MsgBox("Please select pricelist.", MsgBoxStyle.Information)

                If cmbPriceList.Enabled = True And cmbPriceList.Visible Then
                    cmbPriceList.Focus()
                End If

                Return False
            End If

            'Validation for gift voucher
            If Val(txtGvDiscount.Text) <= 0 And txtGiftVoucherNo.Text.Trim() <> "" Then
                txtGiftVoucherNo.Text = ""

            End If
            ' Only checks that the grid has at least one row. Per-row validity is decided in the
            ' final loop.
            Dim validItem As Boolean = False
            If DGVItem.RowCount > 0 Then validItem = True

            If mytrans.blnRejectZeroValueBill Then
                If Val(lblBalance.Text) <= 0 Then
                    MsgBox("Unable to proceed with Zero value . You have Opted to block Zero Bill. ", MsgBoxStyle.Critical)
                    Return False
                End If
            End If

            If Not validItem Then
                MsgBox("Please enter details to save.", MsgBoxStyle.Exclamation)
                txtSearch.Focus()
                Return False
            End If

#Enable Warning BC42016 ' Conversion from 'String' to 'Double' is not supported.


            'VALIDATION STARTS HERE!!!

            '**INSERTED QUANTITY VALIDATION LOGIC - 01 JULY 2016
            'Don't accept TOTAL QTY and QTY CHILD both as "Zero",IT'S LOGICALLY WRONG AND DAMN ANNOYING!!!
            Dim QuantityValidate As Boolean = False

            Dim alertstring As String = ""
            ' Rows with a blank item name are skipped entirely. They add no ID to the offer list
            ' and get no stock check.
            For I As Integer = 0 To DGVItem.RowCount - 1

                If Trim(DGVItem.Item(CItemName, I).Value) <> "" Then

                    ' A row with qty 0 and free 0 only sets a flag here. The error is shown after
                    ' offers are recalculated, so the loop still finishes. Qty 0 with free 1
                    ' passes.
                    If Val(DGVItem.Item(cQty, I).Value) + Val(DGVItem.Item(cFree, I).Value) = 0 Then
                        QuantityValidate = True

                    End If

                    ' The zero rate and zero net amount checks apply only to rows not flagged as
                    ' offer rows.
                    If Val(DGVItem.Item(cBlnOfferItem, I).Value) = 0 Then 'Not from offer

                        If mytrans.blnRejectZeroValueItem Then
                            If Val(DGVItem.Item(cRate, I).Value) = 0 Then
                                MsgBox("Please enter rate for Item " & DGVItem.Item(CItemName, I).Value, MsgBoxStyle.Critical)
                                Return False

                            End If
                            If Val(DGVItem.Item(cNetAmount, I).Value) = 0 Then
                                MsgBox("Unable to save Zero Item value .Reject Zero Item rates is activated." & DGVItem.Item(CItemName, I).Value, MsgBoxStyle.Critical)
                                Return False

                            End If

                        End If
                    End If

                    'Generate ItemIDs for Checking Offers
                    strItemIDs &= "," & DGVItem.Item(CItemCode, I).Tag.ToString

                    If Val(DGVItem.Item(cBlnOfferItem, I).Value) = 1 Then

                    End If
                    ' The original rate is stored in the Rate tag only while that tag is 0. A
                    ' later call therefore keeps the first saved rate instead of an offer-reduced
                    ' one, and the reset loop below restores rates from it.
                    If mytrans.BLNAPPLYOFFER Then
                        If Val(DGVItem.Item(cRate, I).Tag) = 0 Then 'If RateTag Value is not updated
                            DGVItem.Item(cRate, I).Tag = Val(DGVItem.Item(cRate, I).Value) 'Set Old Rate into Tag for Rate Adjusment
                            DGVItem.Item(cCostRate, I).Value = Val(DGVItem.Item(cRate, I).Value)  'Set Old Rate into Tag for OfferLogic
                        End If


                        'Set Offer Discount to Zero, so that new offer discounts can be set
                        DGVItem.Item(cRateDiscPer, I).Value = 0
                        ' Clearing the discount percent and its tag lets fillOffersTogrid write
                        ' fresh offer discounts.
                        DGVItem.Item(cRateDiscPer, I).Tag = 0
                    End If

                    ' The stock check runs only for modes 1 and 2 and never in edit mode.
                    If mytrans.intnegativeAWB = 1 Or mytrans.intnegativeAWB = 2 Then 'Not if zero /negative stock supported
                        'don't check negative while editing sales that
                        If Not mytrans.BlnEditMode Then

                            Dim stkcon As New sqlControl


                            Dim totalQty As Decimal = 0

                            Dim blnMultipleRow As Boolean = False

                            totalQty = 0
                            blnMultipleRow = False 'AWARE multiple rows for same ITEM
                            Dim rowIndex As Integer
                            rowIndex = I
                            ' Sums qty plus free for this row and every later row with the same
                            ' item-code tag. For example, if rows 0 and 2 share a tag with qty 3
                            ' and 2: at I=0 the total is 5 and blnMultipleRow is True, and at I=2
                            ' the total is 2 and the flag is False. Earlier rows are not counted.
                            For itmcnt As Integer = rowIndex To DGVItem.RowCount - 1


                                If Val(DGVItem.Rows(itmcnt).Cells(CItemCode).Tag.ToString()) = Val(DGVItem.Rows(rowIndex).Cells(CItemCode).Tag.ToString()) Then
                                    totalQty += Val(DGVItem.Rows(itmcnt).Cells(cQty).Value) + Val(DGVItem.Rows(itmcnt).Cells(cFree).Value)
                                    If itmcnt <> rowIndex Then
                                        blnMultipleRow = True
                                    End If

                                End If
                            Next

                            ' Reads the quantity on hand for the item stock ID in the selected
                            ' cost centre. Items whose ProductTypeID is not 0 report 100000. If no
                            ' row comes back, the item skips the stock check.
                            stkcon.Open("Select case WHEN ProductTypeID = 0 THEN ISNULL(tblItemStock.QtyUnitWise , 0) ELSE 100000 END AS QOH, dbo.tblItemMaster.ProductTypeID FROM          tblItemStockCostCentre as  tblItemStock INNER JOIN dbo.tblItemMaster ON tblItemStock.ItemID = dbo.tblItemMaster.ItemID WHERE (tblItemStock.ItemStockID =" & Val(DGVItem.Item(CItemCode, I).Tag.ToString()) & " And ccid=" & Me.cmbCostCentre.ItemData(Me.cmbCostCentre.SelectedIndex) & ") ")
                            If Not stkcon.eof Then
                                ' A shortfall always sets the tooltip. Mode 1 asks Yes/No only
                                ' when the item repeats in later rows, and No aborts; otherwise
                                ' the row goes into the alert text. Mode 2 aborts at once with the
                                ' quantity on hand.
                                If Val(stkcon.item("QOH")) < totalQty Then
                                    DGVItem.Item(cQty, I).ToolTipText = "Stock Qty is low " & stkcon.item("QOH")
                                    If mytrans.intnegativeAWB = 1 Then
                                        If blnMultipleRow Then
                                            If MsgBox("The item " & DGVItem.Rows(I).Cells(CItemCode).Value & " stock is not available. Do you wish to continue. ", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Negativestock ") = MsgBoxResult.No Then
                                                Return False
                                            End If

                                        End If

                                    End If

                                    If mytrans.intnegativeAWB = 2 Then

                                        MsgBox("The item " & DGVItem.Rows(I).Cells(CItemCode).Value & " stock is not available. Please enter total qty less than or equal to " & Val(stkcon.item("QOH")), MsgBoxStyle.Critical)
                                        Return False
                                    End If

                                    ' Each alert line shows this row's own qty plus free, not the
                                    ' summed totalQty used for the comparison.
                                    alertstring &= DGVItem.Rows(I).Cells(CItemCode).Value.ToString() & " QOH= " & stkcon.item("QOH") & ",BILLQty= " & Val(Val(DGVItem.Rows(I).Cells(cQty).Value) + Val(DGVItem.Rows(I).Cells(cFree).Value)).ToString() & vbNewLine


                                End If

                            End If

                        End If
                    End If


                End If

            Next




            'Removing offers already added before check new Offers )comment/reapplicationg offer will add enw offerrows
            '24Mar2021 bug id 19
            ' ValidateForSave() method runs twice each time User changes Cost Center/Price List/ClickSave(later after Alert is thrown and SaveRecord() method is called)
            'This at first call brought in Offer Rows WITHOUT price reduction and as Item Added
            'Then from 2nd call - since offerd rows WITHOUT price reduction are NOT 'CheckOffer Applicable' and hence falsely taken as ITEM ADDED to go into else part instead and enter into loop
nxt1:
            ' Removes offer rows one at a time. RemoveAt shifts the later row indices, so the scan
            ' restarts from row 0 after each removal and ends after a full pass finds none. Rows
            ' with offer details get their rate and cost rate reset from the saved Rate tag.
            While 1
                For cnt As Integer = 0 To DGVItem.RowCount - 1

                    If Val(DGVItem.Item(cBlnOfferItem, cnt).Value) = 1 Then
                        DGVItem.Rows.RemoveAt(cnt)
                        GoTo nxt1
                    End If
                    ' A Nothing value compares equal to "" in Visual Basic, so rows with no offer
                    ' details are left alone.
                    If DGVItem.Item(cStrOfferDetails, cnt).Value <> "" Then 'Next Item with qty
                        DGVItem.Item(cRate, cnt).Value = Val(DGVItem.Item(cRate, cnt).Tag) 'Reset rates to original rates
                        DGVItem.Item(cCostRate, cnt).Value = Val(DGVItem.Item(cRate, cnt).Tag) 'Reset rates to original rates
                    End If
                Next
                Exit While
            End While

            ' calcItemAmount runs on every path. Offers are rebuilt from the collected item IDs
            ' only when offers apply and blnNoOfferChange is False.
            If mytrans.BLNAPPLYOFFER Then 'Recalculate Amount
                If blnNoOfferChange = False Then  'Validate for item addiotn and remove
                    fillOffersTogrid(strItemIDs)
                    calcItemAmount()
                Else
                    calcItemAmount()
                End If

            Else
                calcItemAmount()
            End If
            ' Parent voucher types 18, 14 and 15 skip the stock alert. Otherwise mode 1 shows the
            ' alert and continues, and mode 2 stops.
            If mytrans.MParentVchTypeID = 18 Or mytrans.MParentVchTypeID = 14 Or mytrans.MParentVchTypeID = 15 Then
                'don't check negative stcok when it is GIT or material received
            Else
                If alertstring <> "" Then

                    If mytrans.intnegativeAWB = 1 Then
                        MsgBox("These items have insufficient stock " & vbNewLine & alertstring, MsgBoxStyle.Critical)
                    ElseIf mytrans.intnegativeAWB = 2 Then
                        MsgBox("These items have insufficient stock " & vbNewLine & alertstring & "Can't proceed now", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
            End If


            ' Reported only now, after the offer rows and amounts have been rebuilt.
            If QuantityValidate Then
                Dim QtyalertMsg As String = "You have entered Zero Qty. Kindly enter a qty to proceed "
                MsgBox(QtyalertMsg, MsgBoxStyle.Critical)
                Return False
            End If

            Dim blnvalid As Boolean
            Dim blnitemInValid As Boolean
            'Check for valid item
            blnvalid = False

            blnitemInValid = False
            ' Final pass over the rebuilt grid. Rows with any of the five checked cells Nothing
            ' are skipped. A named row with a positive item ID needs a nonzero qty plus free. A
            ' row without a valid ID is rejected outright if it has quantity; if it has none, a
            ' warning is shown and the scan continues.
            For cnt As Integer = 0 To DGVItem.RowCount - 1
                If Not DGVItem.Item(CItemName, cnt).Value Is Nothing And Not DGVItem.Item(cItemID, cnt).Value Is Nothing And Not DGVItem.Item(cQty, cnt).Value Is Nothing And Not DGVItem.Item(cFree, cnt).Value Is Nothing And Not DGVItem.Item(cNetAmount, cnt).Value Is Nothing Then

                    If Trim(DGVItem.Item(CItemName, cnt).Value) <> "" Then
                        If Val(DGVItem.Item(cItemID, cnt).Value) > 0 Then

                            If Val(DGVItem.Item(cQty, cnt).Value) + Val(DGVItem.Item(cFree, cnt).Value) <> 0 Then
                                blnvalid = True
                            Else
                                blnvalid = False
                                MsgBox("Invalid qty for the item " & Trim(DGVItem.Item(CItemName, cnt).Value) & ". Please correct the entry and try again.", MsgBoxStyle.Critical)
                                Return False
                            End If

                        Else
                            If Val(DGVItem.Item(cQty, cnt).Value) + Val(DGVItem.Item(cFree, cnt).Value) <> 0 Then
                                blnvalid = False
                                MsgBox("Invalid item on the row " & cnt & ". Please correct the entry and try again.", MsgBoxStyle.Critical)
                                Return False
                            Else
                                blnvalid = False
                                MsgBox("Selected item " & Trim(DGVItem.Item(CItemName, cnt).Value) & " seems to be invalid. Please correct the entry and try again. Remove item from the list and select again.", MsgBoxStyle.Critical)
                                blnitemInValid = True
                            End If
                        End If
                    End If
                End If
            Next

            ' blnvalid takes the result of the last named row checked. For example, a good row
            ' followed by an invalid-ID row with zero quantity leaves it False, so the save is
            ' refused here.
            If blnvalid = False Then
                MsgBox("No valid items found to save the transaction. Please check the transaction and try again.", MsgBoxStyle.Information)
                Return False
            End If


            Return True

        Catch ex As Exception
            Me.Enabled = True
            frmExplorer.Cursor = Cursors.Default

            MsgBox(ex.Message & "Save_Validation", MsgBoxStyle.Information)
            Return False

        End Try

    End Function


    ''' <summary>
    ''' Finds an active offer whose date range covers the voucher date, where the bill balance is
    ''' above GiftWhenBillAmtGreater and the voucher amount is positive. The rows are sorted by
    ''' offer start date. Returns True after copying the first row into MyOfferDetails, and False
    ''' when there is no row. An exception falls through the empty Catch and returns the default
    ''' False.
    ''' </summary>
    Private Function checkgiftVoucherapplicable() As Boolean
        Try
            Dim myCOntrol As New sqlControl

            'Check and pick the best suitable giftvoucher

            myCOntrol.Open(" SELECT        TOP (100) PERCENT dbo.tblOffer.OfferName,tblOfferGift.OfferstartDaysFromInvdate,tblOfferGift.OfferEndDaysFromInvdate, dbo.tblOffer.OfferStartDate, dbo.tblOffer.OfferEndDate, dbo.tblOffer.ID, dbo.tblOfferGift.GiftVoucherName, dbo.tblOfferGift.GiftWhenBillAmtGreater, dbo.tblOfferGift.ID as OfferGiftID, dbo.tblOfferGift.GiftVchAmt, dbo.tblOfferGift.EligibilityBillAmount, dbo.tblOfferGift.GiftCategoryWise, dbo.tblOfferGift.GiftCategoryID, dbo.tblOfferGift.GiftDescription, dbo.tblOffer.activestatus, dbo.tblOfferGift.ValidityStartDate, dbo.tblOfferGift.ValidityEndDate  FROM            dbo.tblOffer INNER JOIN dbo.tblOfferGift ON dbo.tblOffer.ID = dbo.tblOfferGift.ID WHERE        ('" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "' BETWEEN dbo.tblOffer.OfferStartDate AND dbo.tblOffer.OfferEndDate) AND (" & Val(Me.lblBalance.Text) & " > dbo.tblOfferGift.GiftWhenBillAmtGreater)  GROUP BY dbo.tblOfferGift.ValidityStartDate, dbo.tblOfferGift.ValidityEndDate, dbo.tblOffer.OfferName,tblOfferGift.OfferstartDaysFromInvdate,tblOfferGift.OfferEndDaysFromInvdate, dbo.tblOffer.OfferStartDate, dbo.tblOffer.OfferEndDate, dbo.tblOffer.ID,dbo.tblOfferGift.ID, dbo.tblOfferGift.GiftVoucherName, dbo.tblOfferGift.GiftWhenBillAmtGreater, dbo.tblOfferGift.GiftVchAmt, dbo.tblOfferGift.EligibilityBillAmount, dbo.tblOfferGift.GiftCategoryWise, dbo.tblOfferGift.GiftCategoryID, dbo.tblOfferGift.GiftDescription, dbo.tblOffer.activestatus HAVING        (dbo.tblOfferGift.GiftVchAmt > 0) AND (dbo.tblOffer.activestatus = 1)  ORDER BY dbo.tblOffer.OfferStartDate ")
            ' The first row is the earliest-starting offer. For example, with a balance of 1500,
            ' an offer with a threshold of 1000 qualifies and one with 2000 does not. The stored
            ' start and end dates come from the gift validity columns, not the offer's own dates.
            If Not myCOntrol.eof Then
                MyOfferDetails.OfferID = Trim(myCOntrol.item("ID"))
                MyOfferDetails.OfferGiftID = Trim(myCOntrol.item("OfferGiftID"))
                MyOfferDetails.OfferName = Trim(myCOntrol.item("OfferName"))
                MyOfferDetails.OfferStartDate = myCOntrol.item("ValidityStartDate")
                MyOfferDetails.OfferEndDate = myCOntrol.item("ValidityEndDate")
                MyOfferDetails.GiftVoucherName = Trim(myCOntrol.item("GiftVoucherName"))
                MyOfferDetails.GiftWhenBillAmtGreater = Val(myCOntrol.item("GiftWhenBillAmtGreater"))
                MyOfferDetails.GiftVchAmt = Val(myCOntrol.item("GiftVchAmt"))
                MyOfferDetails.EligibilityBillAmount = Val(myCOntrol.item("EligibilityBillAmount"))
                MyOfferDetails.GiftDescription = Trim(myCOntrol.item("GiftDescription"))
                MyOfferDetails.OfferEndDaysFromInvdate = Val(myCOntrol.item("OfferEndDaysFromInvdate"))
                MyOfferDetails.OfferStartDaysFromInvdate = Val(myCOntrol.item("OfferstartDaysFromInvdate"))
                Return True
            Else
                Return False
            End If

        Catch ex As Exception

        End Try

    End Function

End Class
