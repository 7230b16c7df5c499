Imports System.Drawing.Text
Imports ZensaNo.clsCalculationGrid

Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' These are column positions in DGVItem. FillItemsForOrder writes cells by these constants and
    ''' also by bare numbers, so both must match the grid's column order.
    ''' </summary>
    Private Const ctax As Integer = 19
    Private Const cSGST As Integer = 21
    Private Const cCGST As Integer = 22
    Private Const cPrate As Integer = 26
    Private Const cCCessPer As Integer = 29
    Private Const cCCompCessQty As Integer = 30

    Private Const cFloodCessPer As Integer = 31
    Private Const cFloodCessAmt As Integer = 32
    Private Const cStockMRP As Integer = 33

    Private Sub txtSearchVchNo_TextChanged(sender As Object, e As EventArgs) Handles txtSearchVchNo.TextChanged
        Try


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Hides every side panel so at most one can be shown afterwards.
    ''' </summary>
    Private Sub hideallpanels()
        Try
            PanelSettings.Visible = False

            panelsearch.Visible = False
            panelProfit.Visible = False
            panelHold.Visible = False
            panelPrintSettings.Visible = False
            PanelExtraDetails.Visible = False
            panelExtraCharges.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub DGVBillSearch_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVBillSearch.CellClick
        Try
            Try
                ' Under the hold, quotation, order or cancelled views, every Processed tick is
                ' cleared on each click before the clicked cell is handled.
                If btnholdshow.Checked = True Or btnQuotation.Checked = True Or btnOrder.Checked = True Or btnCancelledShow.Checked = True Then
                    For Each r In DGVBillSearch.Rows
                        If r.Cells(DGVBillSearch.Columns("Processed").Index).Value = True Then
                            r.Cells((DGVBillSearch.Columns("Processed").Index)).Value = False
                        End If
                    Next
                End If
                Dim row As Integer = Convert.ToInt64(DGVBillSearch.CurrentCell.RowIndex)
                ' Rows with nothing in column 3 are ignored, and so are blank rows.
                If IsNothing(DGVBillSearch.Rows(row).Cells(3).Value) Then Exit Sub

                ' Column 0 holds the voucher ID that is passed on to LoadForm.
                Dim vchID As Integer = Convert.ToInt64(DGVBillSearch.Rows(row).Cells(0).Value)

                If DGVBillSearch.CurrentCell.ColumnIndex = DGVBillSearch.Columns("Show").Index Then

                    ' Opens the clicked voucher using the voucher type currently selected in
                    ' cmbVchtype, including its item data.
                    LoadForm(cmbVchtype.Text, True, vchID, False, Val(cmbVchtype.ItemData(Me.cmbVchtype.SelectedIndex)), Val(cmbVchtype.ItemDataString(Me.cmbVchtype.SelectedIndex)), False, False, Nothing, False, Nothing, "")
                End If
                If DGVBillSearch.CurrentCell.ColumnIndex = DGVBillSearch.Columns("Processed").Index Then
                    Dim value As Long = IIf(IsDBNull(DGVBillSearch.Rows(row).Cells(DGVBillSearch.Columns("Processed").Index).Value) = True, 0, DGVBillSearch.Rows(row).Cells(DGVBillSearch.Columns("Processed").Index).Value)
                    ' Ticking Processed only shows a hint; the actual conversion is started from
                    ' the Convert button.
                    NotifyasBaloon("Convert Assitant", "Click Convert Button to convert these vouchers processed. ")

                End If


            Catch ex As Exception
                MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub ProcessConversion(ByVal SourceVchTYpe As String, ByVal InvIDs As String)

        ' An empty or blank list loads nothing. If any comma-separated part fails to parse as a
        ' Long, the whole conversion stops without a message. This also covers an empty part, as
        ' in "4,,7" or a trailing comma. So only lists of whole numbers reach the IN clauses
        ' below, where they are spliced into the SQL text.
        If InvIDs.Trim = "" Then Exit Sub
        For Each invIdPart As String In InvIDs.Split(","c)
            Dim invIdValue As Long
            If Not Long.TryParse(invIdPart.Trim, invIdValue) Then Exit Sub
        Next
        Try
            Dim rs As New sqlControl
            Dim CurrentTable As String = ""
            Dim ItemTable As String = ""
            ' Any source type not listed leaves both table names empty.
            Select Case SourceVchTYpe
                Case "NOTES"
                    CurrentTable = "tblStockJournal"
                    ItemTable = "tblStockJournalItem"
                    DGVItem.Enabled = False
                Case "PURCHASE"
                    CurrentTable = "tblPurchase"
                    ItemTable = "tblPurchaseItem"
                Case "ORDER", "PURCHASEREQUEST"
                    CurrentTable = "tblOrder"
                    ItemTable = "tblOrderItem"
                Case "QUOTATION"
                    CurrentTable = "tblSales"
                    ItemTable = "tblSalesItem"
            End Select

            ' With several IDs, TOP 1 ordered by InvDate, InvNo means the party fields and totals
            ' come from the earliest voucher only. The item lines below come from all of the
            ' vouchers. The ledger join is outer, so a voucher with no matching ledger still
            ' returns a row.
            rs.Open("SELECT top 1   BlnHold,    ISNULL(S.Cancelled, 0) AS Cancelled, S.AutoNum, S.InvId, S.LedgerId, S.Party, S.PartyAddress, S.PartyGSTIN, S.StateID, S.BillType, S.partyCode, S.MobileNo, S.Email, S.Prefix, S.PriceListID,s.destCCID , S.CCID, S.AgentID,   S.InvNo, S.InvDate, S.BillTime, S.MOP, S.TaxModeID, S.SalesManID, S.GrossAmt, S.ItemDiscountTotal, S.TaxAmt, S.Taxable, S.NonTaxable, S.CGSTTotal, S.SGSTTotal, S.RefNo, S.EffectiveDate, S.IGSTTotal,S.NetAmount, S.OtherExpense, S.UserNarration, S.DiscPer, S.Discount, S.CashDiscount, S.RoundOff, dbo.tblLedger.LName, dbo.tblLedger.LAliasName FROM   " & CurrentTable & " AS S LEFT OUTER JOIN  dbo.tblLedger ON S.LedgerId = dbo.tblLedger.LID                 WHERE(S.InvId in( " & InvIDs.Trim & ")) Order by InvDate,InvNo ")

            If Not rs.eof Then
                ' Ledger identity, code, mobile, email and name are copied only when LedgerID is
                ' above 0. Otherwise they keep whatever the form already held. Address, GSTIN and
                ' the fields after them are always overwritten.
                If rs("LedgerID") > 0 Then
                    txtpartyName.Tag = rs("LedgerID")
                    txtpartySearch.Text = rs("PartyCode")
                    txtpartySearch.Tag = rs("PartyCode")
                    txtMobileNo.Text = rs("MobileNo")
                    txtEmail.Text = rs("email")
                    txtpartyName.Text = rs("Party")
                End If
                txtpartyAddress.Text = rs("PartyAddress")
                txtGSTNo.Text = rs("PARTYGSTIN")
                cmbStateCode.SelectItem(Val(rs("StateID")))
                cmbBillType.Text = rs("BillType")
                cmbPriceList.SelectItem(Val(rs("PriceListID")))
                cmbCostCentre.SelectItem(Val(rs("CCID")))
                ' destCCID can be NULL. It is checked here so the destination cost centre keeps
                ' its current selection in that case.
                If Not IsDBNull(rs("destCCID")) Then cboDestCostCentre.SelectItem(Val(rs("destCCID")))
                cmbagent.SelectItem(Val(rs("AGENTID")))
                cmbMOP.Text = rs("MOP")
                cmbTaxMode.SelectItem(rs("taxmodeID").ToString)
                cmbStaff.SelectItem(rs("SalesmanID").ToString)
                ' Builds the reference as the source invoice number, a slash, then the invoice
                ' date as text.
                txtRefNo.Text = rs("invno") & "/" & rs("invDate")


                ' A NULL total is shown as the text "0.00" rather than left blank.
                dgv.SetValue(4, IIf(IsDBNull(rs("GrossAmt")), "0.00", rs("GrossAmt")))
                dgv.SetValue(9, IIf(IsDBNull(rs("ItemDiscountTotal")), "0.00", rs("ItemDiscountTotal")))
                dgv.SetValue(10, IIf(IsDBNull(rs("Taxable")), "0.00", rs("Taxable")))
                dgv.SetValue(11, IIf(IsDBNull(rs("NonTaxable")), "0.00", rs("NonTaxable")))


                dgv.SetValue(13, IIf(IsDBNull(rs("CGSTTotal")), "0.00", rs("CGSTTotal")))
                dgv.SetValue(14, IIf(IsDBNull(rs("SGSTTotal")), "0.00", rs("SGSTTotal")))
                dgv.SetValue(15, IIf(IsDBNull(rs("IGSTTotal")), "0.00", rs("IGSTTotal")))
                dgv.SetValue(cIGST, IIf(IsDBNull(rs("NetAmount")), "0.00", rs("NetAmount")))


                txtOtherExpense.Text = IIf(IsDBNull(rs("OtherExpense")), "0.00", rs("OtherExpense"))
                txtNarration.Text = IIf(IsDBNull(rs("UserNarration")), "", rs("UserNarration"))
                txtDiscper.Text = IIf(IsDBNull(rs("DiscPer")), "0.00", rs("DiscPer"))
                txtDiscAmount.Text = IIf(IsDBNull(rs("Discount")), "0.00", rs("Discount"))
                txtCashDiscount.Text = IIf(IsDBNull(rs("CashDiscount")), "0.00", rs("CashDiscount"))
                txtRoundOff.Text = IIf(IsDBNull(rs("RoundOFF")), "0.00", rs("RoundOFF"))

                lblBalance.Text = IIf(IsDBNull(rs("NetAmount")), "0.00", rs("NetAmount"))

                txtCashDiscount.Text = IIf(IsDBNull(rs("CashDiscount")), "0.00", rs("CashDiscount"))
            End If
            rs = Nothing




            rs = New sqlControl
            Dim rs1 As New sqlControl
            Dim alldone As Boolean = True

            ' Lines are grouped on every column except Qty, Free, balQty and the line amounts
            ' (discounts, taxable, tax, cess, flood cess and net), and those columns are summed.
            ' Identical lines inside one voucher merge into one row: two lines of the same item,
            ' batch and rate with Qty 2 and 3 become one row with Qty 5. InvId is part of the
            ' grouping, so lines from different source vouchers stay as separate rows.
            rs.Open("SELECT        TOP (100) PERCENT s.invid, S.ifloodCessPer,sum(S.iFloodCessAmt) as iFloodCessAmt, i.ItemName, i.ItemCode, s.BatchUnique, s.Expiry, s.BaseCRate, s.ItemStockID, SUM(s.ItemDiscount) AS ItemDiscount, s.UnitId, s.Unit, s.SerialNos, SUM(s.balQty) AS BAlQty, SUM(s.Qty) AS Qty, SUM(s.Free) AS Free, s.Rate, s.MRP, s.iRateDiscount, s.ItemDiscountPer, SUM(s.Discount) AS Discount, SUM(s.ITaxableAmount) AS ITaxableAmount, s.TaxPer, SUM(s.TaxAmount) AS TaxAmount, s.IGSTTaxPer, s.SGSTTaxPer, s.CGSTTaxPer, SUM(s.IGSTTaxAmt) AS IGSTTaxAmt, SUM(s.SGSTTaxAmt) AS SGSTTaxAmt, SUM(s.CGSTTaxAmt) AS CGSTTaxAmt, SUM(s.INetAmount) AS INetAmount, s.ItemId, s.RateInclusive, s.CRate, s.Prate, s.IcessPercent, SUM(s.IcessAmt) AS IcessAmt, s.IQtyCompCessPer, SUM(s.IQtyCompCessAmt) AS IQtyCompCessAmt  FROM  " & ItemTable & "  AS s INNER JOIN dbo.tblItemMaster AS i ON s.ItemId = i.ItemID WHERE        (s.InvID in(" & InvIDs.Trim & ") ) GROUP BY s.invid, S.ifloodCessPer, i.ItemName, i.ItemCode, s.BatchUnique, s.Expiry, s.BaseCRate, s.ItemStockID, s.ItemDiscount, s.UnitId, s.Unit, s.SerialNos, s.Rate, s.MRP, s.iRateDiscount, s.ItemDiscountPer, s.Discount, s.ITaxableAmount, s.TaxPer, s.TaxAmount, s.IGSTTaxPer, s.SGSTTaxPer, s.CGSTTaxPer, s.IGSTTaxAmt, s.SGSTTaxAmt, s.CGSTTaxAmt, s.INetAmount, s.ItemId, s.RateInclusive, s.CRate, s.Prate, s.IcessPercent, s.IcessAmt, s.IQtyCompCessPer, s.IQtyCompCessAmt ORDER BY i.ItemCode")


            Dim dg As DataGridView = DGVItem
            ' Existing lines are cleared, so a conversion replaces the grid contents instead of
            ' adding to them.
            DGVItem.Rows.Clear()

            Do While Not rs.eof

                ' For ORDER, only lines with balQty above 0 are carried over, so fully delivered
                ' lines are skipped. Every other source type, including PURCHASEREQUEST, takes all
                ' of its lines.
                alldone = True
                If SourceVchTYpe = "ORDER" Then
                    If Val(rs("balQty")) > 0 Then
                        alldone = True
                    Else
                        alldone = False
                    End If
                End If


                If alldone = True Then

                    ' A line with ItemStockID 0 is not tied to a stock row. Its item is re-read against
                    ' tblItemStock rows that have UNITID 0, PieceQty at least the line's balQty,
                    ' and an active status, where NULL counts as active. Batch, expiry, cost, MRP
                    ' and unit then come from stock. Only the first row of that result is added.
                    ' If no stock row qualifies, nothing is added for this line.
                    If rs("ItemStockID") = 0 Then
                        ' A new sqlControl is created for each lookup so no earlier result carries
                        ' over.
                        rs1 = Nothing
                        rs1 = New sqlControl
                        rs1.AddParam("@ItemId", rs("ItemId"))
                        rs1.Open("SELECT        TOP (100) PERCENT s.invid, S.ifloodCessPer,sum(S.iFloodCessAmt) as iFloodCessAmt, i.ItemName, i.ItemCode, st.BatchUnique, st.ExpiryDate as Expiry, st.CRate as BaseCRate, st.ItemStockID, SUM(s.ItemDiscount) AS ItemDiscount, st.UnitId, st.Unit1 as Unit, s.SerialNos, SUM(s.balQty) AS BAlQty, SUM(s.Qty) AS Qty, SUM(s.Free) AS Free, s.Rate, st.MRP, s.iRateDiscount, s.ItemDiscountPer, SUM(s.Discount) AS Discount, SUM(s.ITaxableAmount) AS ITaxableAmount, s.TaxPer, SUM(s.TaxAmount) AS TaxAmount, s.IGSTTaxPer, s.SGSTTaxPer, s.CGSTTaxPer, SUM(s.IGSTTaxAmt) AS IGSTTaxAmt, SUM(s.SGSTTaxAmt) AS SGSTTaxAmt, SUM(s.CGSTTaxAmt) AS CGSTTaxAmt, SUM(s.INetAmount) AS INetAmount, s.ItemId, s.RateInclusive, st.CRate, st.Prate, s.IcessPercent, SUM(s.IcessAmt) AS IcessAmt, s.IQtyCompCessPer, SUM(s.IQtyCompCessAmt) AS IQtyCompCessAmt  FROM  " & ItemTable & "  AS s INNER JOIN dbo.tblItemMaster AS i ON s.ItemId = i.ItemID  inner join tblItemStock st on i.itemid=st.itemid AND ST.UNITID=0 AND ST.PIECEQTY>=S.BALQTY and ISNULL(st.activeSTATUS,1)=1    WHERE        (s.InvID in(" & rs("InvID") & ") ) and s.ItemId=@ItemId GROUP BY s.invid, S.ifloodCessPer, i.ItemName, i.ItemCode, st.BatchUnique, st.ExpiryDate , st.CRate , st.ItemStockID, s.ItemDiscount, st.UnitId, st.Unit1 , s.SerialNos, s.Rate, st.MRP, s.iRateDiscount, s.ItemDiscountPer, s.Discount, s.ITaxableAmount, s.TaxPer, s.TaxAmount, s.IGSTTaxPer, s.SGSTTaxPer, s.CGSTTaxPer, s.IGSTTaxAmt, s.SGSTTaxAmt, s.CGSTTaxAmt, s.INetAmount, s.ItemId, s.RateInclusive, st.CRate, st.Prate, s.IcessPercent, s.IcessAmt, s.IQtyCompCessPer, s.IQtyCompCessAmt  ORDER BY i.ItemCode")

                        If Not rs1.eof Then FillItemsForOrder(SourceVchTYpe, rs1)
                    Else
                        If Not rs.eof Then FillItemsForOrder(SourceVchTYpe, rs)

                    End If

                End If
                rs.MoveNext()
            Loop
            ' One empty row is appended after the loaded lines, even when no lines were loaded.
            dg.Rows.Add()
            dg = Nothing
            Select Case mytrans.MParentVchTypeID

                Case eVoucherType.SALE, eVoucherType.SALERETURN, eVoucherType.DeliveryNote
                    CurrentTable = "tblSales"
                    ItemTable = "tblSalesItem"

                Case eVoucherType.PURCHASE, eVoucherType.PurchaseReturn

                    CurrentTable = "tblPurchase"
                    ItemTable = "tblPurchaseItem"

                Case eVoucherType.Adjustment, eVoucherType.PurchaseConversion, eVoucherType.SaleConversion, eVoucherType.StockTransferIN, eVoucherType.StockTransferOut

                    CurrentTable = "tblStockJournal"
                    ItemTable = "tblStockJournalItem"
                Case eVoucherType.PurchaseOrder, eVoucherType.SalesOrder, eVoucherType.SalesQuotation
                    CurrentTable = "tblOrder"
                    ItemTable = "tblOrderItem"
                Case eVoucherType.MaterialReceipt
                Case eVoucherType.PurchaseChallan
                Case eVoucherType.Bank
                Case eVoucherType.Cash
                Case eVoucherType.OpeningBalance
                Case eVoucherType.Payment
                Case eVoucherType.Receipt
                Case eVoucherType.Journal
                Case eVoucherType.ServiceInvoice
            End Select
            ' Runs only after every line is in the grid, so the totals cover the full set of rows.
            CALCTOTAL(False)
            ' Stock notes leave the item grid disabled once the lines and totals are in place.
            If SourceVchTYpe = "NOTES" Then DGVItem.Enabled = False

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Reads only the current row of rs; the caller is responsible for advancing it. Each call
    ''' appends exactly one grid row.
    ''' </summary>
    Private Sub FillItemsForOrder(ByVal SourceVchTYpe As String, ByVal rs As sqlControl)

        With DGVItem

            .Rows.Add()
            .Item(CSlNo, .RowCount - 1).Value = .RowCount - 1

            .Item(CItemCode, .RowCount - 1).Value = rs("ItemCode")
            ' The ItemID cell's tag is reset to 0 for every converted line, while its value
            ' receives the real ItemID further down.
            .Item(cItemID, .RowCount - 1).Tag = 0
            .Item(CItemCode, .RowCount - 1).Tag = rs("ItemStockID")
            .Item(CItemName, .RowCount - 1).Value = rs("ItemName")
            .Item(CItemName, .RowCount - 1).Tag = rs("ItemStockID")
            .Item(cBarCode, .RowCount - 1).Tag = rs("BatchUnique")
            .Item(cBarCode, .RowCount - 1).Value = rs("BatchUnique")
            .Item(CExpiry, .RowCount - 1).Value = rs("Expiry")
            .Item(CUnit, .RowCount - 1).Tag = rs("UnitId")
            .Item(CUnit, .RowCount - 1).Value = rs("Unit")
            .Item(CSerialNo, .RowCount - 1).Value = rs("SerialNos")
            .Item(cQty, .RowCount - 1).Value = FormatAmt(Val(rs("Qty")), DCSApp.Gdecimal)
            .Item(cQty, .RowCount - 1).Tag = FormatAmt(Val(rs("Qty")), DCSApp.Gdecimal)
            ' For ORDER, the pending balance replaces the ordered quantity in both the value and
            ' the tag.
            If SourceVchTYpe = "ORDER" Then
                .Item(cQty, .RowCount - 1).Value = FormatAmt(Val(rs("balQty")), DCSApp.Gdecimal)
                .Item(cQty, .RowCount - 1).Tag = FormatAmt(Val(rs("balQty")), DCSApp.Gdecimal)
            End If

            .Item(cFree, .RowCount - 1).Value = FormatAmt(Val(rs("Free")), DCSApp.Gdecimal)
            .Item(cRate, .RowCount - 1).Value = FormatAmt(Val(rs("Rate")), DCSApp.Gdecimal)
            ' MRP is written both to the visible MRP column and to cStockMRP.
            .Item(cMRP, .RowCount - 1).Value = FormatAmt(Val(rs("MRP")), DCSApp.Gdecimal)
            .Item(cStockMRP, .RowCount - 1).Value = FormatAmt(Val(rs("MRP")), DCSApp.Gdecimal)
            .Item(cRateDiscPer, .RowCount - 1).Value = FormatAmt(Val(rs("iRateDiscount")), DCSApp.Gdecimal)
            .Item(cDiscPer, .RowCount - 1).Value = FormatAmt(Val(rs("ItemDiscountPer")), DCSApp.Gdecimal)
            .Item(cDiscAmount, .RowCount - 1).Value = FormatAmt(Val(rs("ItemDiscount")), DCSApp.Gdecimal)
            .Item(cBillDisc, .RowCount - 1).Value = FormatAmt(Val(rs("Discount")), DCSApp.Gdecimal)
            ' Tax amounts go into cell values and tax percentages into the tags of the same
            ' columns 20 to 22. Code reading these cells must take the percentage from the tag.
            .Item(ctaxable, .RowCount - 1).Value = FormatAmt(Val(rs("ITaxableAmount")), DCSApp.Gdecimal)
            .Item(ctaxPer, .RowCount - 1).Value = FormatAmt(Val(rs("TaxPer")), DCSApp.Gdecimal)
            .Item(ctax, .RowCount - 1).Value = FormatAmt(Val(rs("TaxAmount")), DCSApp.Gdecimal)
            .Item(cCGST, .RowCount - 1).Value = FormatAmt(Val(rs("CGSTTaxAmt")), DCSApp.Gdecimal)
            .Item(cSGST, .RowCount - 1).Value = FormatAmt(Val(rs("SGSTTaxAmt")), DCSApp.Gdecimal)
            .Item(cIGST, .RowCount - 1).Value = FormatAmt(Val(rs("IGSTTaxAmt")), DCSApp.Gdecimal)
            .Item(cCGST, .RowCount - 1).Tag = FormatAmt(Val(rs("CGSTTaxPer")), DCSApp.Gdecimal)
            .Item(cSGST, .RowCount - 1).Tag = FormatAmt(Val(rs("SGSTTaxPer")), DCSApp.Gdecimal)
            .Item(cIGST, .RowCount - 1).Tag = FormatAmt(Val(rs("IGSTTaxper")), DCSApp.Gdecimal)
            ' The flood cess values are stored as read, without FormatAmt, unlike the other
            ' amounts.
            .Item(cFloodCessAmt, .RowCount - 1).Value = (rs("iFloodCessAmt"))
            .Item(cFloodCessPer, .RowCount - 1).Value = rs("iFloodCessPer")
            .Item(cNetAmount, .RowCount - 1).Value = FormatAmt(Val(rs("INetAmount")), DCSApp.Gdecimal)
            .Item(cItemID, .RowCount - 1).Value = rs("ItemID")
            .Item(cRateinclusive, .RowCount - 1).Value = rs("RateInclusive")
            .Item(cCrate, .RowCount - 1).Value = rs("BaseCRate")
            .Item(cPrate, .RowCount - 1).Value = rs("Prate")
            ' In each cess column the percentage is the value and the amount is the tag.
            .Item(cCCessPer, .RowCount - 1).Value = rs("IcessPercent")
            .Item(cCCessPer, .RowCount - 1).Tag = rs("IcessAmt")
            .Item(cCCompCessQty, .RowCount - 1).Value = rs("IQtyCompCessPer")
            .Item(cCCompCessQty, .RowCount - 1).Tag = rs("IQtyCompCessAmt")
        End With

    End Sub
End Class
