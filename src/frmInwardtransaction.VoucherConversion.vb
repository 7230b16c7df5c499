' Copies one or more selected source vouchers (notes, purchases, orders, purchase requests or
' quotations) into this form. Header fields come from the earliest voucher, and the item lines are
' merged into DGVItem. The hold panel's OK button gathers the ticked rows of DGVBillSearch into a
' comma-separated ID list held in lblSelectedVChIDS. It picks a source type from whichever option
' button is checked and passes both to ProcessConversion, which fills the grids and ends with
' CALCTOTAL. When the hold or cancelled view is on, the button reopens a single voucher through
' LoadWindow instead. The remaining handlers hide panels or reload the voucher list.
Imports eBizBiz
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports ThoughtWorks.QRCode.Codec
Imports ThoughtWorks.QRCode.Codec.Data
Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' SourceVchTYpe chooses which header and item tables are read, and InvIDs is a comma-separated
    ''' list of voucher IDs. The method overwrites the header controls, replaces every line in
    ''' DGVItem and then recalculates the totals.
    ''' </summary>
    Private Sub ProcessConversion(ByVal SourceVchTYpe As String, ByVal InvIDs As String)
        Try
            ' Exit Sub inside the Try leaves the whole method, so a blank ID list clears and loads
            ' nothing.
            If InvIDs.Trim = "" Then Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

        Try
            Dim cn As New sqlControl
            Dim stable As String = ""
            Dim sTableItem As String = ""
            Dim BlnOrder As Boolean
            ' NOTES also disables the item grid so that converted note lines cannot be edited.
            ' ORDER and PURCHASEREQUEST read the same order tables.
            Select Case SourceVchTYpe
                Case "NOTES"
                    stable = "tblStockJournal"
                    sTableItem = "tblStockJournalItem"
                    DGVItem.Enabled = False
                Case "PURCHASE"
                    stable = "tblPurchase"
                    sTableItem = "tblPurchaseItem"
                Case "ORDER", "PURCHASEREQUEST"
                    stable = "tblOrder"
                    sTableItem = "tblOrderItem"
                Case "QUOTATION"
                    stable = "tblSales"
                    sTableItem = "tblSalesItem"

            End Select
            ' Each ID passes through Val and then CLng before the IN list is rebuilt, so only
            ' whole numbers reach the SQL text. For example, "12, 15,x" becomes "12,15,0", because
            ' Val skips the space and reads "x" as 0.
            Dim safeIDs As String = String.Join(",", InvIDs.Split(","c).Select(Function(id) CLng(Val(id)).ToString()))
            ' TOP 1 with ORDER BY InvDate, InvNo means that, when several vouchers are selected,
            ' only the earliest-dated one supplies the header fields.
            cn.Open("SELECT top 1   BlnHold,    ISNULL(S.Cancelled, 0) AS Cancelled, S.AutoNum, S.InvId, S.LedgerId, S.Party, S.PartyAddress, S.PartyGSTIN, S.StateID, S.BillType, S.partyCode, S.MobileNo, S.Email, S.Prefix, S.PriceListID,s.destCCID , S.CCID, S.AgentID,   S.InvNo, S.InvDate, S.BillTime, S.MOP, S.TaxModeID, S.SalesManID, S.GrossAmt, S.ItemDiscountTotal, S.TaxAmt, S.Taxable, S.NonTaxable, S.CGSTTotal, S.SGSTTotal, S.RefNo, S.EffectiveDate, S.IGSTTotal,S.NetAmount, S.OtherExpense, S.UserNarration, S.DiscPer, S.Discount, S.CashDiscount, S.RoundOff, dbo.tblLedger.LName, dbo.tblLedger.LAliasName FROM   " + stable + " AS S LEFT OUTER JOIN  dbo.tblLedger ON S.LedgerId = dbo.tblLedger.LID                 WHERE(S.InvId in( " & safeIDs & ")) Order by InvDate,InvNo ")
            If (Not cn.eof) Then
                ' The party boxes are filled only when the voucher has a ledger ID above zero.
                ' Otherwise they keep whatever they already held.
                If cn("LedgerID") > 0 Then
                    txtMobileNo.Tag = cn("LedgerID")
                    txtpartySearch.Text = cn("PartyCode")
                    txtpartySearch.Tag = cn("PartyCode")
                    txtMobileNo.Text = cn("MobileNo")
                End If

                dtpVchDate.Value = cn("InvDate")
                DtpEffectiveDate.Value = cn("EffectiveDate")
                txtGSTNo.Text = cn("PARTYGSTIN")
                cmbStateCode.SelectItem(Val(cn("StateID")))
                cmbBillType.Text = cn("BillType")
                cmbCostCentre.SelectItem(Val(cn("CCID")))
                cmbMOP.Text = cn("MOP")
                cmbTaxMode.SelectItem(cn("taxmodeID").ToString)
                cmbStaff.SelectItem(cn("SalesmanID").ToString)
                txtRefNo.Text = cn("invno") + "/" + cn("invDate")
                ' The footer grid dgv receives header totals by fixed cell index: 4 gross, 9 item
                ' discount, 10 taxable, 11 non-taxable, 13 to 15 CGST/SGST/IGST and 20 net. A NULL
                ' column shows as 0.00.
                dgv.SetValue(4, IIf(IsDBNull(cn("GrossAmt")), "0.00", cn("GrossAmt")))
                dgv.SetValue(9, IIf(IsDBNull(cn("ItemDiscountTotal")), "0.00", cn("ItemDiscountTotal")))
                dgv.SetValue(10, IIf(IsDBNull(cn("Taxable")), "0.00", cn("Taxable")))
                dgv.SetValue(11, IIf(IsDBNull(cn("NonTaxable")), "0.00", cn("NonTaxable")))
                dgv.SetValue(13, IIf(IsDBNull(cn("CGSTTotal")), "0.00", cn("CGSTTotal")))
                dgv.SetValue(14, IIf(IsDBNull(cn("SGSTTotal")), "0.00", cn("SGSTTotal")))
                dgv.SetValue(15, IIf(IsDBNull(cn("IGSTTotal")), "0.00", cn("IGSTTotal")))
                dgv.SetValue(20, IIf(IsDBNull(cn("NetAmount")), "0.00", cn("NetAmount")))
                txtOtherExpense.Text = IIf(IsDBNull(cn("OtherExpense")), "0.00", cn("OtherExpense"))
                txtNarration.Text = IIf(IsDBNull(cn("UserNarration")), "", cn("UserNarration"))
                txtDiscper.Text = IIf(IsDBNull(cn("DiscPer")), "0.00", cn("DiscPer"))
                txtDiscAmount.Text = IIf(IsDBNull(cn("Discount")), "0.00", cn("Discount"))
                txtCashDiscount.Text = IIf(IsDBNull(cn("CashDiscount")), "0.00", cn("CashDiscount"))
                txtRoundOff.Text = IIf(IsDBNull(cn("RoundOFF")), "0.00", cn("RoundOFF"))
                ' The balance label starts out equal to the source voucher's net amount.
                lblBalance.Text = IIf(IsDBNull(cn("NetAmount")), "0.00", cn("NetAmount"))
                txtCashDiscount.Text = IIf(IsDBNull(cn("CashDiscount")), "0.00", cn("CashDiscount"))

            End If
            ' A new sqlControl is created for the item query, so the header recordset is not
            ' reused for it.
            cn = Nothing
            cn = New sqlControl
            BlnOrder = True
            Dim sql As String = ""
            ' Quantities, balance, free and the line amounts (discounts, taxable, tax, cess, flood
            ' cess and net) are summed across all selected vouchers; every other listed column is
            ' grouped. Identical lines from several vouchers merge into one row, but lines that
            ' differ in any rate, tax or discount column stay separate. The inner join on ItemId and
            ' BatchUnique drops lines whose batch is not in vwstockqty.
            sql = "SELECT        TOP (100) PERCENT S.ifloodCessPer,sum(S.iFloodCessAmt) as iFloodCessAmt, i.ItemName, i.ItemCode, i.batchMode, i.srate1, i.srate2, i.srate3, i.srate4, i.srate5, s.BatchUnique, s.Expiry, s.BaseCRate, s.ItemStockID, SUM(s.ItemDiscount) AS ItemDiscount, s.UnitId, s.Unit, s.SerialNos, SUM(s.balQty) AS BAlQty, SUM(s.Qty) AS Qty, SUM(s.Free) AS Free, s.Rate, s.MRP, s.iRateDiscPer, s.ItemDiscountPer, SUM(s.Discount) AS Discount, SUM(s.ITaxableAmount) AS ITaxableAmount, s.TaxPer, SUM(s.TaxAmount) AS TaxAmount, s.IGSTTaxPer, s.SGSTTaxPer, s.CGSTTaxPer, SUM(s.IGSTTaxAmt) AS IGSTTaxAmt, SUM(s.SGSTTaxAmt) AS SGSTTaxAmt, SUM(s.CGSTTaxAmt) AS CGSTTaxAmt, SUM(s.INetAmount) AS INetAmount, s.ItemId, s.RateInclusive, s.CRate, s.Prate, s.IcessPercent, SUM(s.IcessAmt) AS IcessAmt, s.IQtyCompCessPer, SUM(s.IQtyCompCessAmt) AS IQtyCompCessAmt  FROM  " & sTableItem & "  AS s INNER JOIN dbo.vwstockqty AS i ON s.ItemId = i.ItemID WHERE        (s.InvID in(" & safeIDs & ") and (s.batchunique=i.batchunique) )" &
          " GROUP BY S.ifloodCessPer, i.ItemName, i.ItemCode, i.batchMode, i.srate1, i.srate2, i.srate3, i.srate4, i.srate5, s.BatchUnique, s.Expiry, s.BaseCRate, s.ItemStockID, s.ItemDiscount, s.UnitId, s.Unit, s.SerialNos, s.Rate, s.MRP, s.iRateDiscPer, s.ItemDiscountPer, s.Discount, s.ITaxableAmount, s.TaxPer, s.TaxAmount, s.IGSTTaxPer, s.SGSTTaxPer, s.CGSTTaxPer, s.IGSTTaxAmt, s.SGSTTaxAmt, s.CGSTTaxAmt, s.INetAmount, s.ItemId, s.RateInclusive, s.CRate, s.Prate, s.IcessPercent, s.IcessAmt, s.IQtyCompCessPer, s.IQtyCompCessAmt ORDER BY i.ItemCode"
            cn.Open(sql)
            With DGVItem
                ' Clearing first means the conversion replaces the grid's existing lines rather
                ' than appending to them.
                DGVItem.Rows.Clear()
                While (Not cn.eof)
                    BlnOrder = True
                    ' Only ORDER filters by balance. A merged line whose summed balQty is 0 or
                    ' less is skipped, while a balance of 2.5 is kept. PURCHASEREQUEST reads the
                    ' same tables but is not filtered.
                    If SourceVchTYpe = "ORDER" Then

                        If Val(cn("balQty")) > 0 Then
                            BlnOrder = True
                        Else
                            BlnOrder = False
                        End If
                    End If

                    If BlnOrder Then

                        .Rows.Add()
                        ' Every cell write in this block targets index RowCount - 1, and the
                        ' serial-number cell takes that same value.
                        .Item(CSlNo, .RowCount - 1).Value = .RowCount - 1
                        .Item(CItemCode, .RowCount - 1).Value = cn("ItemCode")
                        .Item(cItemID, .RowCount - 1).Tag = cn("ItemID")
                        ' ItemStockID is kept in the Tag of both the code cell and the name cell.
                        ' ItemID goes into the Tag of the item-ID cell and, further down, into its
                        ' Value as well.
                        .Item(CItemCode, .RowCount - 1).Tag = cn("ItemStockID")
                        .Item(cBatchMode, .RowCount - 1).Value = cn("batchMode")
                        .Item(CItemName, .RowCount - 1).Value = cn("ItemName")
                        .Item(CItemName, .RowCount - 1).Tag = cn("ItemStockID")
                        ' The batch key is held in both the Value and the Tag of the barcode cell.
                        .Item(cBarCode, .RowCount - 1).Tag = cn("BatchUnique")
                        .Item(cBarCode, .RowCount - 1).Value = cn("BatchUnique")
                        .Item(CExpiry, .RowCount - 1).Value = cn("Expiry")

                        .Item(CUnit, .RowCount - 1).Tag = cn("UnitId")
                        .Item(CUnit, .RowCount - 1).Value = cn("Unit")
                        .Item(CSerialNo, .RowCount - 1).Value = cn("SerialNos")
                        ' The quantity is formatted to DCSApp.Gdecimal places, and its Tag mirrors
                        ' its Value. For ORDER both are then replaced by the outstanding balance,
                        ' so the line carries only what is still open.
                        .Item(cQty, .RowCount - 1).Value = FormatAmt(Val(cn("Qty")), DCSApp.Gdecimal)
                        .Item(cQty, .RowCount - 1).Tag = FormatAmt(Val(cn("Qty")), DCSApp.Gdecimal)
                        If SourceVchTYpe = "ORDER" Then
                            .Item(cQty, .RowCount - 1).Value = FormatAmt(Val(cn("balQty")), DCSApp.Gdecimal)
                            .Item(cQty, .RowCount - 1).Tag = FormatAmt(Val(cn("balQty")), DCSApp.Gdecimal)
                        End If
                        .Item(cFree, .RowCount - 1).Value = FormatAmt(Val(cn("Free")), DCSApp.Gdecimal)
                        .Item(cRate, .RowCount - 1).Value = FormatAmt(Val(cn("Rate")), DCSApp.Gdecimal)
                        .Item(cSRate1, .RowCount - 1).Value = FormatAmt(Val(cn("SRate1")), DCSApp.Gdecimal)
                        .Item(cSRate2, .RowCount - 1).Value = FormatAmt(Val(cn("SRate2")), DCSApp.Gdecimal)
                        .Item(cSRate3, .RowCount - 1).Value = FormatAmt(Val(cn("SRate3")), DCSApp.Gdecimal)
                        .Item(cSRate4, .RowCount - 1).Value = FormatAmt(Val(cn("SRate4")), DCSApp.Gdecimal)
                        .Item(cSRate5, .RowCount - 1).Value = FormatAmt(Val(cn("SRate5")), DCSApp.Gdecimal)
                        .Item(cMRP, .RowCount - 1).Value = FormatAmt(Val(cn("MRP")), DCSApp.Gdecimal)
                        ' The line MRP and the stock MRP columns are both filled from the same MRP
                        ' value.
                        .Item(cStockMRP, .RowCount - 1).Value = FormatAmt(Val(cn("MRP")), DCSApp.Gdecimal)

                        .Item(cRateDiscPer, .RowCount - 1).Value = FormatAmt(Val(cn("iRateDiscPer")), DCSApp.Gdecimal)
                        .Item(cDiscPer, .RowCount - 1).Value = FormatAmt(Val(cn("ItemDiscountPer")), DCSApp.Gdecimal)
                        .Item(cDiscAmount, .RowCount - 1).Value = FormatAmt(Val(cn("ItemDiscount")), DCSApp.Gdecimal)
                        ' cBillDisc receives the line's summed share of the bill-level Discount,
                        ' kept apart from the item discount in cDiscAmount.
                        .Item(cBillDisc, .RowCount - 1).Value = FormatAmt(Val(cn("Discount")), DCSApp.Gdecimal)

                        .Item(ctaxable, .RowCount - 1).Value = FormatAmt(Val(cn("ITaxableAmount")), DCSApp.Gdecimal)

                        .Item(ctaxPer, .RowCount - 1).Value = FormatAmt(Val(cn("TaxPer")), DCSApp.Gdecimal)
                        .Item(ctax, .RowCount - 1).Value = FormatAmt(Val(cn("TaxAmount")), DCSApp.Gdecimal)
                        .Item(cCGST, .RowCount - 1).Value = FormatAmt(Val(cn("CGSTTaxAmt")), DCSApp.Gdecimal)
                        .Item(cSGST, .RowCount - 1).Value = FormatAmt(Val(cn("SGSTTaxAmt")), DCSApp.Gdecimal)
                        .Item(cIGST, .RowCount - 1).Value = FormatAmt(Val(cn("IGSTTaxAmt")), DCSApp.Gdecimal)
                        ' Each GST cell holds the tax amount in its Value and the tax rate in its
                        ' Tag.
                        .Item(cCGST, .RowCount - 1).Tag = FormatAmt(Val(cn("CGSTTaxPer")), DCSApp.Gdecimal)
                        .Item(cSGST, .RowCount - 1).Tag = FormatAmt(Val(cn("SGSTTaxPer")), DCSApp.Gdecimal)
                        .Item(cIGST, .RowCount - 1).Tag = FormatAmt(Val(cn("IGSTTaxper")), DCSApp.Gdecimal)
                        ' The flood cess values are copied unformatted, as the query gives them.
                        .Item(cFloodCessAmt, .RowCount - 1).Value = cn("iFloodCessAmt")
                        .Item(cFloodCessPer, .RowCount - 1).Value = cn("iFloodCessPer")

                        .Item(cNetAmount, .RowCount - 1).Value = FormatAmt(Val(cn("INetAmount")), DCSApp.Gdecimal)
                        .Item(cItemID, .RowCount - 1).Value = cn("ItemID")
                        .Item(cRateinclusive, .RowCount - 1).Value = cn("RateInclusive")
                        ' cCrate is filled from BaseCRate, not from the CRate column that the
                        ' query also selects.
                        .Item(cCrate, .RowCount - 1).Value = cn("BaseCRate")
                        .Item(cPrate, .RowCount - 1).Value = cn("Prate")

                        ' Both cess columns keep the percent in the Value and the summed amount in
                        ' the Tag, copied without formatting.
                        .Item(cCCessPer, .RowCount - 1).Value = cn("IcessPercent")
                        .Item(cCCessPer, .RowCount - 1).Tag = cn("IcessAmt")

                        .Item(cCCompCessQty, .RowCount - 1).Value = cn("IQtyCompCessPer")
                        .Item(cCCompCessQty, .RowCount - 1).Tag = cn("IQtyCompCessAmt")
                        ' Agent commission and offer details are reset, so converted lines start
                        ' with no commission and no offer flag.
                        .Item(cAgentCommPer, .RowCount - 1).Value = 0
                        .Item(cStrOfferDetails, .RowCount - 1).Value = ""
                        .Item(cBlnOfferItem, .RowCount - 1).Value = 0

                    End If
                    cn.MoveNext()
                End While
                ' One more blank row is added after the loop, even when no lines were loaded.
                .Rows.Add()
            End With

            Select Case mytrans.MParentVchTypeID
                Case 1, 3, 18
                    stable = "tblSales"
                    sTableItem = "tblSalesItem"

                Case 2, 4
                    stable = "tblPurchase"
                    sTableItem = "tblPurchaseItem"

                Case 5, 6, 16, 17, 1005
                    stable = "tblStockJournal"
                    sTableItem = "tblStockJournalItem"
                Case 14, 15, 90
                    stable = "tblOrder"
                    sTableItem = "tblOrderItem"
                Case 7

                Case 8

                Case 9

                Case 10

                Case 11

                Case 12

                Case 13

            End Select
            ' CALCTOTAL runs only after all lines are in place, so the totals are recomputed from
            ' the loaded grid.
            CALCTOTAL()
            ' The NOTES lock is applied again once the grid has been filled.
            If SourceVchTYpe = "NOTES" Then
                DGVItem.Enabled = False
            End If

        Catch ex As Exception
            ' On failure only a message is shown, and any rows already added stay in the grid.
            MsgBox(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Turns the ticked rows of the bill-search grid into either a reopened voucher or a conversion
    ''' into this form. It does nothing when there is no current cell or the current cell is on the
    ''' grid's last row.
    ''' </summary>
    Private Sub btnOKHold_Click(sender As Object, e As EventArgs) Handles btnOKHold.Click
        Try
            If DGVBillSearch.CurrentCell Is Nothing Then Exit Sub
            Dim iRow As Integer = Convert.ToInt64(DGVBillSearch.CurrentCell.RowIndex)
            If iRow >= DGVBillSearch.Rows.Count - 1 Then Exit Sub
            ' The current row's column 0 is only a fallback. Any row ticked as Processed replaces
            ' it with that row's column 0, and the last ticked row wins.
            Dim invid As Integer = Val(DGVBillSearch.Rows(iRow).Cells(0).Value)

            ' This loop only settles invid. The ID list itself is built further down.
            For Each dgr In DGVBillSearch.Rows

                If dgr.Cells(DGVBillSearch.Columns("Processed").Index).Value = True Then
                    invid = Val(dgr.Cells(0).Value.ToString)
                End If

            Next

            ' In the hold or cancelled view a single voucher, invid, is reopened through
            ' LoadWindow and nothing is converted.
            If btnholdshow.Checked Or btnCancelledShow.Checked Then
                LoadWindow(mytrans.MVchType, True, invid, "", False, mytrans.MParentVchTypeID, 1, -1, False)

            Else
                Dim dgr As New DataGridViewRow
                Dim strDetails As String = ""
                lblSelectedVChIDS.Text = ""
                ' For each ticked row, its ID and an "InvNo-dd/MMM/yy" detail are appended, each
                ' preceded by a comma, so both strings start with a comma.
                For Each dgr In DGVBillSearch.Rows
                    If dgr.Cells(DGVBillSearch.Columns("Processed").Index).Value = True Then
                        lblSelectedVChIDS.Text = lblSelectedVChIDS.Text + "," + dgr.Cells(0).Value.ToString
                        strDetails = strDetails & "," & dgr.Cells(DGVBillSearch.Columns("InvNo").Index).Value & "-" & Format(CDate(dgr.Cells(DGVBillSearch.Columns("InvDate").Index).Value), "dd/MMM/yy")
                    End If
                Next
                ' Removes the leading comma, so ",12,15" becomes "12,15".
                If myleft(lblSelectedVChIDS.Text, 1) = "," Then lblSelectedVChIDS.Text = Mid(lblSelectedVChIDS.Text, 2, lblSelectedVChIDS.Text.Length - 1)
                If myright(lblSelectedVChIDS.Text, 1) = "," Then lblSelectedVChIDS.Text = Mid(lblSelectedVChIDS.Text, 0, lblSelectedVChIDS.Text.Length - 1)

                If btnCancelledShow.Checked Or btnholdshow.Checked Then
                    LoadWindow(mytrans.MVchType, True, invid, "", False, mytrans.MParentVchTypeID, 1, -1, False)

                ElseIf btnNotesProcessing.Checked Then
                    ' For notes, the joined source details go into the delivery-note box, whereas
                    ' the other branches use txtOrderDetails.
                    ProcessConversion("NOTES", lblSelectedVChIDS.Text)
                    txtDeliveryNoteDetails.Text = strDetails

                ElseIf btnOrder.Checked Then

                    ProcessConversion("ORDER", lblSelectedVChIDS.Text)
                    txtOrderDetails.Text = strDetails
                ElseIf btnQuotation.Checked Then
                    ' When the parent voucher type ID is 15, the quotation option is read as a
                    ' purchase request and the order tables are used.
                    If mytrans.MParentVchTypeID = 15 Then

                        ProcessConversion("PURCHASEREQUEST", lblSelectedVChIDS.Text)

                    Else
                        ProcessConversion("QUOTATION", lblSelectedVChIDS.Text)
                    End If

                    txtOrderDetails.Text = strDetails
                ElseIf btntransform.Checked Then
                    ' In transform mode the selected target type's data string decides the source
                    ' tables. A value of 0 is grouped with 1, 3 and 18 as QUOTATION, and any value
                    ' not listed converts nothing. The PURCHASE branch leaves txtOrderDetails
                    ' unchanged.
                    Dim selvch As Double = Val(cmbVchtype.ItemDataString(cmbVchtype.SelectedIndex))
                    If selvch = 1 Or selvch = 3 Or selvch = 0 Or selvch = 18 Then
                        ProcessConversion("QUOTATION", lblSelectedVChIDS.Text)
                        txtOrderDetails.Text = strDetails
                    ElseIf selvch = 2 Or selvch = 4 Then
                        ProcessConversion("PURCHASE", lblSelectedVChIDS.Text)
                    ElseIf selvch = 5 Or selvch = 6 Or selvch = 16 Then
                        ProcessConversion("NOTES", lblSelectedVChIDS.Text)
                        txtOrderDetails.Text = strDetails
                    End If

                End If

            End If
            ' The panel is hidden only on success. If an exception occurs it stays visible with
            ' the message shown.
            panelHold.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub BtnCloseHold_Click(sender As Object, e As EventArgs) Handles BtnCloseHold.Click
        Try
            ' Hides the hold panel without processing any selection.
            panelHold.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub BtnAllShow_Click(sender As Object, e As EventArgs) Handles BtnAllShow.Click
        Try
            ' Reruns the search handler for the current search text and then shows the search box.
            txtSearchVchNo_TextChanged(sender, e)
            txtSearchVchNo.Visible = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub btnCancelledShow_Click(sender As Object, e As EventArgs) Handles btnCancelledShow.Click, btnCancelledShow.CheckedChanged
        ' Because of On Error Resume Next, a failing line, including one raised in
        ' LOADCONVERTVOUCHERS, is skipped and the next line runs.
        On Error Resume Next
        ' The handler runs for both Click and CheckedChanged. Comparing against ActiveControl
        ' means it reloads only while the button has focus, so a checked change made in code
        ' elsewhere does nothing here.
        If ActiveControl.Name = btnCancelledShow.Name Then
            cmbVchtype.Items.Clear()
            ' The voucher-type combo is reduced to the single current voucher type before the list
            ' is reloaded with empty filters.
            cmbVchtype.AddItem(mytrans.MVchType, mytrans.MVchTypeID, mytrans.MVchType, -1)
            cmbVchtype.SelectedIndex = 0

            LOADCONVERTVOUCHERS("", "")
        Else
            Exit Sub
        End If

    End Sub


    Private Sub btnholdshow_CheckedChanged(sender As Object, e As EventArgs) Handles btnholdshow.CheckedChanged

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnCloseprintSettings.Click
        ' Wired to btnCloseprintSettings despite its name, and hides the print settings panel.
        panelPrintSettings.Visible = False
    End Sub

    Private Sub cmbBillType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBillType.SelectedIndexChanged

    End Sub

End Class
