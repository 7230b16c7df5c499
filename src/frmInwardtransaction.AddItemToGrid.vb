' Moves the item being edited in the entry fields into the DGVItem grid, and also handles form
' load and the party search box. FillClick checks rates, MRP changes and multi-unit items first.
' It then either adds the entered quantity to a matching row or writes a fresh row from the editor
' controls and from column 1 of dgvItemMaster. Afterwards it clears the editor, calls CALCTOTAL
' and leaves a blank last row for the next entry. txtSearch.Tag carries the item stock id,
' txtMobileNo.Tag the loaded party id, and mytrans supplies voucher-type and behaviour settings.
' generateOfferText separately turns an offer's settings into a readable sentence.
Imports System.ComponentModel
Imports BarcodeFree
Imports ZensaNo.mdlMain

Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False whenever the entry must stay in the editor: the user declined a prompt, a
    ''' required field is empty, or writing the row failed. Returns True after a row was written or
    ''' merged.
    ''' </summary>
    Private Function FillClick() As Boolean
        Try
            panelProfit.SendToBack()

            ' The loss warning applies only to parent voucher type 2 with the rate fixer shown. It
            ' only warns, and execution carries on to the next checks.
            If mytrans.MParentVchTypeID = 2 Then
                If mytrans.blnShowRateFixer Then
                    If Val(txtprofitAmount.Text) < 0 Then
                        MsgBox("This Item will be sold on loss", MsgBoxStyle.Critical)
                    End If
                End If
            End If
            ' The Yes/No prompt defaults to No (DefaultButton2), so pressing Enter cancels, sends
            ' focus back to the rate box and adds nothing.
            If RestrictRates() = True Then
                If MsgBox("Software detected Some mismatch in Sales rate Fixing. Some Rates may  be higher than MRP or lower than Prate. Click YES to proceed anyway", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                    txtrate.Focus()
                    Return False
                End If
            End If
            ' A positive txtMRP.Tag that differs from the typed MRP, on a batch other than index
            ' 0, is treated as an MRP change on an existing batch.
            If Val(txtMRP.Tag) > 0 Then
                If Val(txtMRP.Tag) <> Val(txtMRP.Text) And cboBatch.Enabled _
                And cboBatch.SelectedIndex > 0 Then
                    ' getbatchunique is asked for a batch matching the new MRP and expiry. An
                    ' empty answer means none fits. Both replies to the prompt then return False,
                    ' so the user re-checks rates before filling again. Yes also switches the
                    ' batch to index 0, the auto batch entry.
                    cboBatch.Text = getbatchunique(cboBatch.Text.ToString, Val(txtMRP.Text.ToString), dtpexpiry.Value, lblbatchMode.Text)
                    If cboBatch.Text = "" Then
                        If MsgBox("It seems that the mrp is changed From " & txtMRP.Tag & " to " & txtMRP.Text & ". Please change barcode to <Autobatchcode> to create a new batch. Let software autoassign the batch to <Autobatchcode>", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            cboBatch.SelectedIndex = 0
                            MsgBox("Rates may have changed. Please check for MRP, PurchaseRate and Sales Rates.", MsgBoxStyle.Information)
                            Return False
                        Else
                            Return False
                        End If
                    End If
                End If
            End If
            ' A zero stock id while the unit combo is enabled is rejected, because merging and row
            ' lookup below depend on that id.
            If Val(txtSearch.Tag) = 0 And cmbUnit.Enabled = True Then
                MsgBox("Create Batch And try again. this Is a multi unit item", MsgBoxStyle.Critical)
                Return False
            End If
            Dim blnDontAdd As Boolean
            Try
                ' An empty item name or rate stops the fill with a NotifyIcon message lasting 5000
                ' ms, and the grid is left untouched.
                If txtItemName.Text.ToString = "" Then
                    NotifyIcon("ButtonFill", "Please enter Item details.", 5000)
                    Return False
                End If
                If txtrate.Text.ToString = "" Then
                    NotifyIcon("ButtonFill", "Please enter Rate.", 5000)
                    Return False
                End If
                ' An empty grid gets its first row here, so RowCount - 1 below is always a valid
                ' index.
                If DGVItem.Rows.Count = 0 Then AddRow(DGVItem)
                ' A result of -1 means no existing row holds this stock id, as tested below.
                Dim rowindex As Integer = getrowIndexOnItemStockID(Val(txtSearch.Tag))
                ' Rows merge only when summarising is on and the parent voucher type is 1, 3 or
                ' 18. Example: entering qty 2, free 1 for an item whose row has qty 5, free 0
                ' makes that row 7 and 1, and no row is written or appended.
                If mytrans.blnSummariseItemsWhileEntering = True Then
                    If mytrans.MParentVchTypeID = 3 Or mytrans.MParentVchTypeID = 1 _
                            Or mytrans.MParentVchTypeID = 18 Then
                        If rowindex = -1 Then
                            rowindex = DGVItem.RowCount - 1
                            blnDontAdd = False
                        Else
                            blnDontAdd = True
                            DGVItem.Item(cQty, rowindex).Value = Val(DGVItem.Item(cQty, rowindex).Value) + Val(txtQty.Text)
                            DGVItem.Item(cFree, rowindex).Value = Val(DGVItem.Item(cFree, rowindex).Value) + Val(txtFree.Text)
                        End If
                    Else
                        rowindex = DGVItem.RowCount - 1
                        blnDontAdd = False
                    End If
                Else
                    rowindex = DGVItem.RowCount - 1
                    blnDontAdd = False
                End If
                ' A new line goes into the last row. If that row already has an item (non-zero
                ' CItemCode Tag), a row is appended first so an existing line is never
                ' overwritten.
                If Not blnDontAdd Then
                    If Not Val(DGVItem.Item(CItemCode, rowindex).Tag) = 0 Then AddRow(DGVItem) : rowindex = DGVItem.RowCount - 1
                    ' The serial number equals the zero-based row index, so the third row shows 2.
                    DGVItem.Item(CSlNo, rowindex).Value = rowindex
                    DGVItem.Item(CItemCode, rowindex).Value = txtSearch.Text.ToString
                    DGVItem.Item(CItemCode, rowindex).Tag = Val(txtSearch.Tag)
                    DGVItem.Item(CItemName, rowindex).Value = txtItemName.Text.ToString
                    StrLastAddeddItemForPOleDisplay = txtItemName.Text.ToString

                    ' The Tag is first set to the string form, then replaced by the raw Tag, or by
                    ' 0 when there is none.
                    DGVItem.Item(CItemName, rowindex).Tag = Convert.ToString(txtItemName.Tag)
                    If txtItemName.Tag IsNot Nothing Then
                        DGVItem.Item(CItemName, rowindex).Tag = txtItemName.Tag 'Stock Item id
                    Else
                        DGVItem.Item(CItemName, rowindex).Tag = 0
                    End If
                    ' With more than one unit loaded, batch code, expiry and MRP come from
                    ' dgvItemMaster column 1, rows 2, 3 and 9, rather than from the editor. cMRP
                    ' and cStockMRP always start equal.
                    If cmbUnit.Items.Count > 1 Then
                        DGVItem.Item(cBarCode, rowindex).Value = dgvItemMaster.Item(1, 2).Value
                        DGVItem.Item(CExpiry, rowindex).Value = dgvItemMaster.Item(1, 3).Value
                        DGVItem.Item(cMRP, rowindex).Value = FormatAmt(Val(Val(dgvItemMaster.Item(1, 9).Value)), DCSApp.Gdecimal)
                        DGVItem.Item(cStockMRP, rowindex).Value = FormatAmt(Val(Val(dgvItemMaster.Item(1, 9).Value)), DCSApp.Gdecimal)
                    Else
                        DGVItem.Item(cBarCode, rowindex).Value = cboBatch.Text
                        DGVItem.Item(CExpiry, rowindex).Value = dtpexpiry.Text
                        DGVItem.Item(cMRP, rowindex).Value = FormatAmt(Val(txtMRP.Text), DCSApp.Gdecimal)
                        DGVItem.Item(cStockMRP, rowindex).Value = FormatAmt(Val(txtMRP.Text), DCSApp.Gdecimal)
                    End If
                    ' Column 1 of dgvItemMaster is read as a property list for the item. Row 10
                    ' gives the unit, 11 the tax percent, 13 and 14 cCrate and cPrate, 15 the
                    ' value kept in the unit Tag, and 16 to 20 cess, commission and coolie values.
                    DGVItem.Item(CUnit, rowindex).Value = dgvItemMaster.Item(1, 10).Value
                    Dim sconversionratio As Double = Val(dgvItemMaster.Item(1, 14).Value)
                    DGVItem.Item(CSerialNo, rowindex).Value = ""
                    DGVItem.Item(cQty, rowindex).Value = Val(txtQty.Text)
                    DGVItem.Item(cFree, rowindex).Value = Val(txtFree.Text)

                    DGVItem.Item(cRate, rowindex).Value = FormatAmt(Val(txtrate.Text), "")
                    ' The rate's Tag keeps the formatted rate as first entered, alongside its
                    ' displayed value.
                    DGVItem.Item(cRate, rowindex).Tag = DGVItem.Item(cRate, rowindex).Value
                    DGVItem.Item(cSRate1, rowindex).Value = FormatAmt(Val(txtSrate1.Text), "")
                    DGVItem.Item(cSRate2, rowindex).Value = FormatAmt(Val(txtSrate2.Text), "")
                    DGVItem.Item(cSRate3, rowindex).Value = FormatAmt(Val(txtSrate3.Text), "")
                    DGVItem.Item(cSRate4, rowindex).Value = FormatAmt(Val(txtSrate4.Text), "")
                    DGVItem.Item(cSRate5, rowindex).Value = FormatAmt(Val(txtSrate5.Text), "")
                    DGVItem.Item(cSRate1Per, rowindex).Tag = FormatAmt(Val(txtSrate1Per.Tag), "")
                    DGVItem.Item(cSRate1Per, rowindex).Value = FormatAmt(Val(txtSrate1Per.Text), "")
                    DGVItem.Item(cSRate2Per, rowindex).Value = FormatAmt(Val(txtSrate2Per.Text), "")
                    DGVItem.Item(cSRate3Per, rowindex).Value = FormatAmt(Val(txtSrate3Per.Text), "")
                    DGVItem.Item(cSRate4Per, rowindex).Value = FormatAmt(Val(txtSrate4Per.Text), "")
                    DGVItem.Item(cSRate5Per, rowindex).Value = FormatAmt(Val(txtSrate5Per.Text), "")
                    DGVItem.Item(cBatchMode, rowindex).Value = lblbatchMode.Text
                    DGVItem.Item(cRateDiscPer, rowindex).Value = txtRateDiscPer.Text
                    ' Gross and tax amounts are taken from the form-level values
                    ' dblGrossValueAfterRateDiscount and dbltaxAmount, so these must be current
                    ' for this item when FillClick runs.
                    DGVItem.Item(cGrossAmt, rowindex).Value = FormatAmt(Val(dblGrossValueAfterRateDiscount), DCSApp.Gdecimal)
                    DGVItem.Item(cDiscPer, rowindex).Value = FormatAmt(Val(txtItemDiscPer.Text), DCSApp.Gdecimal)
                    DGVItem.Item(cDiscAmount, rowindex).Value = FormatAmt(Val(txtItemDiscAmount.Text), DCSApp.Gdecimal)
                    DGVItem.Item(cBillDisc, rowindex).Value = "BillDisc"
                    DGVItem.Item(ctaxable, rowindex).Value = "dbltaxableValueAfterItemDiscount"
                    DGVItem.Item(ctaxPer, rowindex).Value = FormatAmt(Val(Val(dgvItemMaster.Item(1, 11).Value)), DCSApp.Gdecimal)
                    DGVItem.Item(ctaxPer, rowindex).Value = FormatAmt(Val(txtTaxPer.Text), DCSApp.Gdecimal)
                    DGVItem.Item(ctax, rowindex).Value = FormatAmt(Val(dbltaxAmount), DCSApp.Gdecimal)
                    ' The GST split columns always start at zero for a new row.
                    DGVItem.Item(cIGST, rowindex).Value = 0
                    DGVItem.Item(cSGST, rowindex).Value = 0
                    DGVItem.Item(cCGST, rowindex).Value = 0
                    DGVItem.Item(cNetAmount, rowindex).Value = FormatAmt(Val(txtNetAmount.Text.ToString), DCSApp.Gdecimal)
                    DGVItem.Item(cItemID, rowindex).Value = txtItemName.Tag
                    DGVItem.Item(cItemID, rowindex).Tag = 0
                    ' The tax-inclusive choice is stored as 1 only when the combo reads exactly
                    ' "Inclusive", otherwise 0.
                    DGVItem.Item(cRateinclusive, rowindex).Value = IIf(cboTaxInclusive.Text = "Inclusive", 1, 0)

                    DGVItem.Item(cPrate, rowindex).Value = Val(dgvItemMaster.Item(1, 14).Value)
                    DGVItem.Item(cCrate, rowindex).Value = Val(dgvItemMaster.Item(1, 13).Value)

                    DGVItem.Item(CUnit, rowindex).Tag = Val(dgvItemMaster.Item(1, 15).Value) 'Conversion Ratio

                    DGVItem.Item(cCCessPer, rowindex).Value = Val(dgvItemMaster.Item(1, 16).Value)
                    DGVItem.Item(cCCompCessQty, rowindex).Value = Val(dgvItemMaster.Item(1, 17).Value)

                    DGVItem.Item(cFloodCessPer, rowindex).Value = Val(dgvItemMaster.Item(1, 20).Value)
                    DGVItem.Item(cAgentCommPer, rowindex).Value = Val(dgvItemMaster.Item(1, 18).Value)
                    DGVItem.Item(cCoolie, rowindex).Value = dgvItemMaster.Item(1, 19).Value

                End If

                ' The editor is reset after both a merge and a new row. The batch goes back to
                ' <AutoBatchCode>, the unit list is emptied and the quantities become 0, so
                ' leftover values cannot leak into the next item.
                txtSearch.Text = ""

                txtTaxPer.Text = ""
                txtMRP.Text = ""
                txtSrate1.Text = ""
                txtSrate1Per.Text = ""
                txtSrate2Per.Text = ""
                txtSrate3Per.Text = ""
                txtSrate4Per.Text = ""
                txtSrate5Per.Text = ""
                txtSrate2.Text = ""
                txtSrate3.Text = ""
                txtSrate4.Text = ""
                txtSrate5.Text = ""
                txtSrate1Per.Tag = 0

                cboBatch.Items.Clear()

                cboBatch.Text = "<AutoBatchCode>"
                lblBatch.Text = "Batch"

                cmbUnit.Items.Clear()

                cmbUnit.Tag = 0
                cboBatch.Tag = ""

                txtQty.Text = 0
                txtFree.Text = 0

                ' Totals are recomputed only after the grid change, so they include the merged or
                ' newly written quantities.
                CALCTOTAL()
            Catch ex As Exception
                ' An error here is shown, and no new row follows: the entry stays in the editor.
                MsgBox(Err.Description, MsgBoxStyle.Information)
                Return False
            End Try
            Try
                ' A blank row is appended only after a new line. This keeps a free last row for
                ' the next entry, which the Tag check above relies on, while a merge leaves the
                ' row count unchanged.
                If Not blnDontAdd Then
                    AddRow(DGVItem)
                End If
            Catch ex As Exception
                MsgBox(Err.Description, MsgBoxStyle.Information)
                Return False
            End Try
            Try
                ' A failure to move focus is ignored and does not affect the result.
                txtSearch.Focus()
            Catch ex As Exception

            End Try
            Try
                ' Scrolls to and selects the last row. Any error here is ignored, because the row
                ' has already been written.
                DGVItem.ClearSelection()
                DGVItem.FirstDisplayedScrollingRowIndex = DGVItem.RowCount - 1
                DGVItem.Rows(DGVItem.RowCount - 1).Selected = True
            Catch ex As Exception

            End Try
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
            Return True
        End Try
    End Function
    ''' <summary>
    ''' Builds the offer sentence from plain string pieces. Rationing above 0 adds a quantity-limit
    ''' clause, and WhenBillAmtGreaterThan above 0 adds a bill-amount clause. Example: type "Fixed
    ''' Rate", FixedRate "50", BuyQty "2", SellingItemCode "A1" with no limits gives "Fixed Rate of
    ''' 50 when you buy 2 Quantities of A1".
    ''' </summary>
    Private Function generateOfferText(ByVal OfferType As String, ByVal BuyQty As String, ByVal FreeQty As String, ByVal RateDisPer As String, ByVal FixedRate As String, _
                                    ByVal offerItemCode As String, ByVal SellingItemCode As String, ByVal Rationing As Integer, ByVal BoundaryFromTime As Date, _
                                    ByVal BoundaryToTime As Date, ByVal blnSetTimeBoundary As Boolean, ByVal WhenBillAmtGreaterThan As Double) As String
        Try
            Dim _ActualText As String = ""
            Dim lmtText As String = ""
            Dim timeLmt As String = ""
            Dim amtlmt As String = ""
            If Rationing > 0 Then
                lmtText = ". Maximum Qty Limited to " & Rationing & " Units . "
            End If
            If blnSetTimeBoundary = True Then
                timeLmt = ""
            End If
            If WhenBillAmtGreaterThan > 0 Then
                amtlmt = "When Bill Amount Greater than " & WhenBillAmtGreaterThan.ToString
            End If

            ' Both sides are upper-cased, so the offer type matches regardless of case. A type
            ' matching none of the four cases returns an empty string.
            Select Case OfferType.ToUpper
                Case "Free Quantity of Same Item".ToUpper
                    _ActualText = FreeQty & " " & OfferType & " when you buy " & BuyQty & " Quantities of " & SellingItemCode & lmtText & amtlmt
                Case "RATE DISCOUNT %".ToUpper
                    _ActualText = OfferType & " " & RateDisPer & " when you buy " & BuyQty & " Quantities of " & SellingItemCode & lmtText & amtlmt
                Case "Fixed Rate".ToUpper
                    _ActualText = OfferType & " of " & FixedRate & " when you buy " & BuyQty & " Quantities of " & SellingItemCode & lmtText & amtlmt
                Case "Free Quantity of Different Item".ToUpper
                    _ActualText = "Get " & offerItemCode & " when you buy " & BuyQty & " Quantities  of " & SellingItemCode & lmtText & amtlmt
            End Select

            Return _ActualText

        Catch ex As Exception

        End Try
    End Function
    Private Sub txtSerialNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    End Sub
    Private Sub txtSerialNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub frmtransaction_ImeModeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ImeModeChanged

    End Sub
    ''' <summary>
    ''' Attaches the form to the MDI parent and places it centred horizontally and 30 pixels above
    ''' vertical centre. Example: a 1000x700 client area with a 600x400 form gives X=200, Y=120.
    ''' </summary>
    Private Sub frmtransaction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Icon = frmMDIParent.Icon
            Dim X As Single
            Dim Y As Single
            X = (frmMDIParent.ClientSize.Width - Me.Width) / 2
            Y = (frmMDIParent.ClientSize.Height - Me.Height) / 2 - 30
            Me.SetBounds(X, Y, Me.Width, Me.Height)
            Me.MdiParent = frmMDIParent
            Me.Icon = frmMDIParent.Icon
            Dim Window As New ZensaNo.mdlMain.WindowStyles
            Window.GridDefaultsStyle2(DGVBillSearch)
            Dim mylang As New mylanguage
            ' A language-setting failure is shown but does not stop the load, so hideallpanels
            ' still runs.
            Try
                mylang.SetLanguageinForm(Me)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Information)
            End Try
            hideallpanels()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub txtpartySearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpartySearch.GotFocus
        ' Focus entry and exit both go through the shared textbox helpers in mdlMain.
        ZensaNo.mdlMain.textboxgotfocus(Me.txtpartySearch)
    End Sub
    Public Sub txtpartySearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtpartySearch.KeyDown
        Try
            ' Enter is suppressed so the key press does not reach the box. Focus moves to the item
            ' search whether or not FillParty found a party.
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                If FillParty(txtpartySearch.Text.ToString, "") Then
                    txtSearch.Focus()
                Else
                    txtSearch.Focus()
                End If
            ElseIf e.KeyCode = Keys.F12 Then
                Try
                    ' F12 opens the ledger subwindow inside the MDI parent, handing it this search
                    ' box and this form through CONTROLPASSED and formpassedinward.
                    With frmsubWindowLedger
                        .txtSearch.Text = ""

                        .MdiParent = frmMDIParent
                        Dim lngpartyid As Integer
                        lngpartyid = Val(txtMobileNo.Tag)
                        .CONTROLPASSED = txtpartySearch
                        .formpassedinward = Me
                    End With
                    frmsubWindowLedger.Show()
                Finally
                End Try

                Dim Types As String
                Dim bb As String = MParentVchTypeID.ToString
                ' Parent voucher types 1, 3, 5 and 14 list customers, and 2, 4, 6, 15 and 90 list
                ' suppliers. The ledger groups come from mytrans.DebitGroupIDs.
                Select Case bb
                    Case 1, 3, 5, 14
                        Types = "CUSTOMER"
                    Case 2, 4, 6, 15, 90
                        Types = "SUPPLIER"
                End Select
                Dim strGroupIDs As String
                strGroupIDs = mytrans.DebitGroupIDs
                frmsubWindowLedger.SetFormType("", Types, 0, strGroupIDs)

                frmsubWindowLedger.Focus()
                frmsubWindowLedger.txtSearch.Focus()
            ElseIf e.KeyCode = Keys.F3 Then
            ElseIf e.KeyCode = Keys.F4 And Val(txtMobileNo.Tag) > 0 Then
                ' F4 works only when txtMobileNo.Tag holds a positive party id. It opens the
                ' "Customer" form modally for that id, without creating a new record, and reports
                ' when LoadForm fails.
                Try
                    Dim formtype As String = "Customer"
                    Dim blnmodal As Boolean = True
                    Dim lngItemId As Long = Val(txtMobileNo.Tag)
                    Dim Createnew As Boolean = False
                    Dim lnggroupsID As Long = 0
                    Dim lngMfgID As Long = 0
                    Dim blnServiceItem As Boolean = False
                    Dim Simplebox As Boolean = False
                    Dim blnLock As Boolean = False
                    Dim strSearch As String = ""
                    If Not LoadForm(formtype, blnmodal, lngItemId, Createnew, lnggroupsID, lngMfgID, blnServiceItem, Simplebox, Nothing, blnLock, Nothing, strSearch) Then
                        MsgBox("Could Not open window")
                    End If
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub txtpartySearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpartySearch.LostFocus
        ZensaNo.mdlMain.textboxlostfocus(Me.txtpartySearch)
    End Sub
    Private Sub txtpartySearch_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpartySearch.MouseHover
        ToolTip1.SetToolTip(txtpartySearch, "Search on PartyCode, MobileNo, Tax RegnNo Press Down arrow To load party , Click F12 To search party Using Subwindow")
    End Sub
    Private Sub txtpartySearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpartySearch.TextChanged
        Try
            ' Clearing the party search text also clears the GST and mobile number fields, so no
            ' details from the previous party remain.
            If txtpartySearch.Text.Length = 0 Then
                txtGSTNo.Text = ""
                txtMobileNo.Text = ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
End Class
