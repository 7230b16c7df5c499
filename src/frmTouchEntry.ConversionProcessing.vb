' Lets the user pick held, cancelled or source vouchers from a search grid. It either reopens one
' of them or pulls the chosen vouchers into the current entry. btnOKHold_Click collects the IDs of
' rows ticked as Processed and picks a source kind from the checked mode button or the selected
' voucher type code. It hands the ID list to ProcessConversion, which fills the party and header
' fields from one master row, replaces the item grid with grouped detail lines and calls
' CALCTOTAL. The other handlers toggle panels, reload the voucher list, open item screens and
' resize the search panel.
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls

Partial Public Class frmTouchEntry
    Inherits Form

    ''' <summary>
    ''' The mode buttons decide the outcome. In hold or cancelled mode one voucher is reopened
    ''' through LoadWindow. Otherwise every ticked voucher is converted into this entry.
    ''' </summary>
    Private Sub btnOKHold_Click(sender As Object, e As EventArgs) Handles btnOKHold.Click
        Try
            If DGVBillSearch.CurrentCell Is Nothing Then Exit Sub
            Dim RowIndex As Integer = Convert.ToInt64(DGVBillSearch.CurrentCell.RowIndex)
            ' The grid's final row is not treated as a voucher, so a current cell there ends the
            ' click. A grid holding only that row can never proceed.
            If RowIndex >= DGVBillSearch.Rows.Count - 1 Then Exit Sub

            ' InvID starts as the current row's ID but is replaced by each ticked Processed row in
            ' turn, so the last ticked row wins. For example, with current row ID 7 and rows 3 and
            ' 9 ticked, InvID ends as 9.
            Dim InvID As Integer = Val(DGVBillSearch.Rows(RowIndex).Cells(0).Value)
            For Each myrow In DGVBillSearch.Rows
                If myrow.Cells(DGVBillSearch.Columns("Processed").Index).Value = True Then
                    InvID = Val(myrow.Cells(0).Value.ToString())
                End If

            Next

            ' Reopens that single voucher under the form's own voucher type instead of converting
            ' it.
            If btnholdshow.Checked Or btnCancelledShow.Checked Then
                LoadWindow(mytrans.MVchType, True, InvID, "", False, mytrans.MParentVchTypeID, -1, -1, False)
            Else
                Dim dgrow As New DataGridViewRow
                ' The label is rebuilt from scratch and becomes the comma list handed to
                ' ProcessConversion. txt collects a matching "InvNo-date" caption for each ticked
                ' row.
                lblSelectedVChIDS.Text = ""
                Dim txt As String
                For Each dgrow In DGVBillSearch.Rows
                    If dgrow.Cells(DGVBillSearch.Columns("Processed").Index).Value = True Then

                        ' Each ID is prefixed with a comma, so IDs 3 and 9 build ",3,9" before the
                        ' leading comma is stripped.
                        lblSelectedVChIDS.Text &= "," & dgrow.Cells(0).Value.ToString
                        ' txt starts as Nothing, which concatenates as an empty string. Its
                        ' leading comma is never removed, so the details box shows
                        ' ",A-date,B-date". CDate throws on a non-date InvDate, which lands in the
                        ' Catch.
                        txt = txt & "," & dgrow.Cells(DGVBillSearch.Columns("InvNo").Index).Value & "-" & Format(CDate(dgrow.Cells(DGVBillSearch.Columns("InvDate").Index).Value), "dd/MMM/yy")

                    End If
                Next
                ' Mid is 1-based, so start 2 with length Len-1 drops only the first character:
                ' ",3,9" becomes "3,9".
                If myleft(lblSelectedVChIDS.Text, 1) = "," Then lblSelectedVChIDS.Text = Mid(lblSelectedVChIDS.Text, +2, lblSelectedVChIDS.Text.Length - 1)
                If myright(lblSelectedVChIDS.Text, 1) = "," Then lblSelectedVChIDS.Text = Mid(lblSelectedVChIDS.Text, 0, lblSelectedVChIDS.Text.Length - 1)


                If (btnCancelledShow.Checked Or btnholdshow.Checked) Then
                    LoadWindow(mytrans.MVchType, True, InvID, "", False, mytrans.MParentVchTypeID, -1, -1, False)
                Else
                    ' The checked mode picks the source tables. In transform mode the numeric code
                    ' stored as item data on the selected voucher type decides instead.
                    If btnNotesProcessing.Checked Then
                        ProcessConversion("NOTES", lblSelectedVChIDS.Text)
                        txtDeliveryNoteDetails.Text = txt
                    ElseIf btnOrder.Checked Then
                        ProcessConversion("ORDER", lblSelectedVChIDS.Text)
                        txtOrderDetails.Text = txt
                    ElseIf btnQuotation.Checked Then
                        ProcessConversion("QUOTATION", lblSelectedVChIDS.Text)
                        txtOrderDetails.Text = txt

                    ElseIf btntransform.Checked Then
                        ' Codes 1, 3, 0 and 18 read sales tables, 2 and 4 purchase tables, and 5,
                        ' 6 and 16 stock journal tables. Any other code converts nothing, and the
                        ' purchase case fills no caption box.
                        Select Case Val(cmbVchtype.ItemDataString(cmbVchtype.SelectedIndex))
                            Case 1, 3, 0, 18
                                ProcessConversion("QUOTATION", lblSelectedVChIDS.Text)
                                txtOrderDetails.Text = txt
                            Case 2, 4
                                ProcessConversion("PURCHASE", lblSelectedVChIDS.Text)
                            Case 5, 6, 16
                                ProcessConversion("NOTES", lblSelectedVChIDS.Text)
                                txtOrderDetails.Text = txt
                        End Select
                    End If
                End If
            End If
            ' Reached only when nothing threw. After an error the message box shows and the panel
            ' stays open.
            panelHold.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Fills this entry from the vouchers whose IDs are listed in InvIDs, separated by commas.
    ''' SourceVchTYpe chooses the master and detail tables read.
    ''' </summary>
    Sub ProcessConversion(SourceVchTYpe As String, InvIDs As String)
        If InvIDs.Trim = "" Then Exit Sub
        Dim IDList As New List(Of String)
        ' Only pieces that parse as Long survive, rewritten in plain numeric form, so " 5, x,12"
        ' becomes "5,12". This rebuilt text is what both IN lists below receive. If nothing
        ' parses, the method returns before touching the form.
        For Each IDPart As String In InvIDs.Split(","c)
            Dim IDValue As Long
            If Long.TryParse(IDPart.Trim, IDValue) Then IDList.Add(IDValue.ToString)
        Next
        InvIDs = String.Join(",", IDList)
        If InvIDs = "" Then Exit Sub
        Try
            Dim cn As New sqlControl
            Dim RsMaster As String = ""
            Dim RsDetail As String = ""

            ' An unrecognized source kind leaves both table names empty, so the query text is
            ' invalid and the failure shows through the Catch message box. NOTES also locks the
            ' item grid.
            Select Case SourceVchTYpe
                Case "NOTES"
                    RsMaster = "tblStockJournal"
                    RsDetail = "tblStockJournalItem"
                    dgvItem.Enabled = False
                Case "PURCHASE"
                    RsMaster = "tblPurchase"
                    RsDetail = "tblPurchaseItem"
                Case "ORDER"
                    RsMaster = "tblOrder"
                    RsDetail = "tblOrderItem"
                Case "QUOTATION", "SALES"
                    RsMaster = "tblSales"
                    RsDetail = "tblSalesItem"
            End Select
            ' TOP 1 with ORDER BY InvDate, InvNo means the header comes from the first voucher by
            ' date, then number, even when several vouchers are merged.
            cn.Open("SELECT top 1   BlnHold, " +
                    "   ISNULL(S.Cancelled, 0) AS Cancelled, S.AutoNum, S.InvId, S.LedgerId, S.Party, S.PartyAddress, S.PartyGSTIN, S.StateID, S.BillType, S.partyCode, S.MobileNo, S.Email, S.Prefix, S.PriceListID,s.destCCID , S.CCID, S.AgentID, " +
                    "  S.InvNo, S.InvDate, S.BillTime, S.MOP, S.TaxModeID, S.SalesManID, S.GrossAmt, S.ItemDiscountTotal, S.TaxAmt, S.Taxable, " +
                    "S.NonTaxable, S.CGSTTotal, S.SGSTTotal, S.RefNo, S.EffectiveDate, S.IGSTTotal," +
                    "S.NetAmount, S.OtherExpense, S.UserNarration, S.DiscPer, S.Discount, S.CashDiscount, S.RoundOff, dbo.tblLedger.LName, dbo.tblLedger.LAliasName" +
                            " FROM   " + RsMaster + " AS S LEFT OUTER JOIN " +
                            " dbo.tblLedger ON S.LedgerId = dbo.tblLedger.LID " +
                            "                WHERE(S.InvId in( " & InvIDs.Trim & ")) Order by InvDate,InvNo ")
            If Not cn.eof Then
                ' Party link fields are copied only when the voucher has a positive LedgerID.
                ' Address, GSTIN, state and the other header fields are copied either way.
                If cn("LedgerID") > 0 Then
                    txtpartyName.Tag = cn("LedgerID")
                    txtpartySearch.Text = cn("PartyCode")
                    txtpartySearch.Tag = cn("PartyCode")
                    txtMobileNo.Text = cn("MobileNo")
                    txtEmail.Text = cn("email")
                    txtpartyName.Text = cn("Party")
                End If
                txtpartyAddress.Text = cn("PartyAddress")
                txtGSTNo.Text = cn("PARTYGSTIN")
                cmbStateCode.SelectItem(Val(cn("StateID")))
                cmbBillType.Text = cn("BillType")
                cmbPriceList.SelectItem(Val(cn("PriceListID")))
                cmbCostCentre.SelectItem(Val(cn("CCID")))
                cmbagent.SelectItem(Val(cn("AGENTID")))

                cmbMOP.Text = cn("MOP")
                cmbTaxMode.SelectItem(cn("taxmodeID").ToString)

                cmbStaff.SelectItem(cn("SalesmanID").ToString)
                ' The reference records the source voucher as "InvNo/InvDate".
                txtRefNo.Text = cn("invno") & "/" & cn("invDate")
                ' Footer totals cells are set by index, with database nulls shown as "0.00".
                ' CALCTOTAL recalculates totals after the item lines load.
                dgv.SetValue(4, IIf(IsDBNull(cn("GrossAmt")), "0.00", cn("GrossAmt")))
                dgv.SetValue(9, IIf(IsDBNull(cn("ItemDiscountTotal")), "0.00", cn("ItemDiscountTotal")))
                dgv.SetValue(10, IIf(IsDBNull(cn("Taxable")), "0.00", cn("Taxable")))
                dgv.SetValue(11, IIf(IsDBNull(cn("NonTaxable")), "0.00", cn("NonTaxable")))
                dgv.SetValue(13, IIf(IsDBNull(cn("CGSTTotal")), "0.00", cn("CGSTTotal")))
                dgv.SetValue(14, IIf(IsDBNull(cn("SGSTTotal")), "0.00", cn("SGSTTotal")))
                dgv.SetValue(15, IIf(IsDBNull(cn("IGSTTotal")), "0.00", cn("IGSTTotal")))
                dgv.SetValue(cIGST, IIf(IsDBNull(cn("NetAmount")), "0.00", cn("NetAmount")))

                txtOtherExpense.Text = cn("OtherExpense")
                txtNarration.Text = cn("UserNarration")
                txtDiscper.Text = cn("DiscPer")
                txtDiscAmount.Text = cn("Discount")
                txtCashDiscount.Text = cn("CashDiscount")
                txtRoundOff.Text = cn("RoundOFF")
                lblBalance.Text = cn("NetAmount")

                txtCashDiscount.Text = cn("CashDiscount")

            End If

            ' A fresh sqlControl is opened for the detail read, separate from the header reader.
            cn = Nothing
            cn = New sqlControl
            Dim includeOnly As Boolean = True
            ' Lines from all selected vouchers are grouped on every column except BalQty, Qty and
            ' Free, so only lines identical in item, batch, unit, rate, discount and tax figures
            ' merge. Two orders each holding 3 of one item at the same rate and tax become one row
            ' of 6. The amount columns are summed as well, so a merged row carries the amounts of
            ' all its source lines.
            cn.Open("SELECT        TOP (100) PERCENT i.ItemName, i.ItemCode, s.BatchUnique, s.Expiry, s.BaseCRate, s.ItemStockID, SUM(s.ItemDiscount) AS ItemDiscount, s.UnitId, s.Unit, s.SerialNos, SUM(s.balQty) AS BAlQty, SUM(s.Qty) AS Qty, SUM(s.Free) AS Free, s.Rate, s.MRP, s.iRateDiscPer, s.ItemDiscountPer, SUM(s.Discount) AS Discount, SUM(s.ITaxableAmount) AS ITaxableAmount, s.TaxPer, SUM(s.TaxAmount) AS TaxAmount, s.IGSTTaxPer, s.SGSTTaxPer, s.CGSTTaxPer, SUM(s.IGSTTaxAmt) AS IGSTTaxAmt, SUM(s.SGSTTaxAmt) AS SGSTTaxAmt, SUM(s.CGSTTaxAmt) AS CGSTTaxAmt, SUM(s.INetAmount) AS INetAmount, s.ItemId, s.RateInclusive, s.CRate, s.Prate, s.IcessPercent, SUM(s.IcessAmt) AS IcessAmt, s.IQtyCompCessPer, SUM(s.IQtyCompCessAmt) AS IQtyCompCessAmt  FROM  " + RsDetail + "  AS s INNER JOIN dbo.tblItemMaster AS i ON s.ItemId = i.ItemID WHERE        (s.InvID in(" + InvIDs.Trim + ") ) GROUP BY i.ItemName, i.ItemCode, s.BatchUnique, s.Expiry, s.BaseCRate, s.ItemStockID, s.ItemDiscount, s.UnitId, s.Unit, s.SerialNos, s.Rate, s.MRP, s.iRateDiscPer, s.ItemDiscountPer, s.Discount, s.ITaxableAmount, s.TaxPer, s.TaxAmount, s.IGSTTaxPer, s.SGSTTaxPer, s.CGSTTaxPer, s.IGSTTaxAmt, s.SGSTTaxAmt, s.CGSTTaxAmt, s.INetAmount, s.ItemId, s.RateInclusive, s.CRate, s.Prate, s.IcessPercent, s.IcessAmt, s.IQtyCompCessPer, s.IQtyCompCessAmt ORDER BY i.ItemCode")
            ' Existing item rows are discarded, so conversion replaces the grid's lines instead of
            ' appending to them.
            With dgvItem
                dgvItem.Rows.Clear()
                Do While Not cn.eof
                    includeOnly = True
                    ' Orders bring in only lines whose summed balQty is above zero, so fully
                    ' settled lines are skipped. Other sources include every grouped line.
                    If SourceVchTYpe = "ORDER" Then
                        If Val(cn!balQty) > 0 Then
                            includeOnly = True
                        Else
                            includeOnly = False
                        End If
                    End If
                    If includeOnly = True Then
                        .Rows.Add()
                        .Item(CSlNo, .RowCount - 1).Value = .RowCount - 1
                        .Item(CItemCode, .RowCount - 1).Value = cn!ItemCode
                        ' The ItemID cell's tag is reset to 0, while the code and name cells carry
                        ' ItemStockID as their tags. The barcode cell holds BatchUnique in both
                        ' value and tag.
                        .Item(cItemID, .RowCount - 1).Tag = 0
                        .Item(CItemCode, .RowCount - 1).Tag = cn!ItemStockID
                        .Item(CItemName, .RowCount - 1).Value = cn!ItemName
                        .Item(CItemName, .RowCount - 1).Tag = cn!ItemStockID
                        .Item(cBarCode, .RowCount - 1).Tag = cn!BatchUnique
                        .Item(cBarCode, .RowCount - 1).Value = cn!BatchUnique
                        .Item(CExpiry, .RowCount - 1).Value = cn!Expiry
                        .Item(CUnit, .RowCount - 1).Tag = cn!UnitId
                        .Item(CUnit, .RowCount - 1).Value = cn!Unit
                        .Item(CSerialNo, .RowCount - 1).Value = cn!SerialNos
                        ' Quantity value and tag get the same formatted figure. For orders both
                        ' are overwritten with balQty, so a line with Qty 10 and balQty 6 shows 6.
                        .Item(cQty, .RowCount - 1).Value = FormatAmt(Val(cn!Qty), DCSApp.Gdecimal)
                        .Item(cQty, .RowCount - 1).Tag = FormatAmt(Val(cn!Qty), DCSApp.Gdecimal)
                        If SourceVchTYpe = "ORDER" Then
                            .Item(cQty, .RowCount - 1).Value = FormatAmt(Val(cn!balQty), DCSApp.Gdecimal)
                            .Item(cQty, .RowCount - 1).Tag = FormatAmt(Val(cn!balQty), DCSApp.Gdecimal)
                        End If
                        .Item(cFree, .RowCount - 1).Value = FormatAmt(Val(cn!Free), DCSApp.Gdecimal)
                        .Item(cRate, .RowCount - 1).Value = FormatAmt(Val(cn!Rate), DCSApp.Gdecimal)
                        .Item(cMRP, .RowCount - 1).Value = FormatAmt(Val(cn!MRP), DCSApp.Gdecimal)
                        ' The source MRP fills both the MRP and stock MRP columns.
                        .Item(cStockMRP, .RowCount - 1).Value = FormatAmt(Val(cn!MRP), DCSApp.Gdecimal)

                        .Item(cRateDiscPer, .RowCount - 1).Value = FormatAmt(Val(cn!iRateDiscPer), DCSApp.Gdecimal)
                        .Item(cDiscPer, .RowCount - 1).Value = FormatAmt(Val(cn!ItemDiscountPer), DCSApp.Gdecimal)

                        .Item(cDiscAmount, .RowCount - 1).Value = FormatAmt(Val(cn!ItemDiscount), DCSApp.Gdecimal)
                        .Item(cBillDisc, .RowCount - 1).Value = FormatAmt(Val(cn!Discount), DCSApp.Gdecimal)
                        .Item(ctaxable, .RowCount - 1).Value = FormatAmt(Val(cn!ITaxableAmount), DCSApp.Gdecimal)
                        .Item(ctaxPer, .RowCount - 1).Value = FormatAmt(Val(cn!TaxPer), DCSApp.Gdecimal)
                        .Item(ctax, .RowCount - 1).Value = FormatAmt(Val(cn!TaxAmount), DCSApp.Gdecimal)
                        .Item(cCGST, .RowCount - 1).Value = FormatAmt(Val(cn!CGSTTaxAmt), DCSApp.Gdecimal)
                        .Item(cSGST, .RowCount - 1).Value = FormatAmt(Val(cn!SGSTTaxAmt), DCSApp.Gdecimal)
                        .Item(cIGST, .RowCount - 1).Value = FormatAmt(Val(cn!IGSTTaxAmt), DCSApp.Gdecimal)

                        ' The GST cells hold the tax amount in Value and the tax percentage in
                        ' Tag. The cess cells further down pair the percent in Value with the
                        ' amount in Tag.
                        .Item(cCGST, .RowCount - 1).Tag = FormatAmt(Val(cn!CGSTTaxPer), DCSApp.Gdecimal)
                        .Item(cSGST, .RowCount - 1).Tag = FormatAmt(Val(cn!SGSTTaxPer), DCSApp.Gdecimal)
                        .Item(cIGST, .RowCount - 1).Tag = FormatAmt(Val(cn!IGSTTaxper), DCSApp.Gdecimal)

                        .Item(cNetAmount, .RowCount - 1).Value = FormatAmt(Val(cn!INetAmount), DCSApp.Gdecimal)
                        .Item(cItemID, .RowCount - 1).Value = cn!ItemID
                        .Item(cRateinclusive, .RowCount - 1).Value = cn!RateInclusive
                        .Item(cCrate, .RowCount - 1).Value = cn!BaseCRate
                        .Item(cPrate, .RowCount - 1).Value = cn!Prate
                        .Item(cCCessPer, .RowCount - 1).Value = cn!IcessPercent
                        .Item(cCCessPer, .RowCount - 1).Tag = cn!IcessAmt
                        .Item(cCCompCessQty, .RowCount - 1).Value = cn!IQtyCompCessPer
                        .Item(cCCompCessQty, .RowCount - 1).Tag = cn!IQtyCompCessAmt

                    End If
                    ' Moves on for skipped order lines too, so the loop always reaches eof.
                    cn.MoveNext()
                Loop
                ' Leaves one empty row after the loaded lines.
                .Rows.Add()
            End With
            Select Case mytrans.MParentVchTypeID
                Case 1, 3, 18
                    RsMaster = "tblSales"
                    RsDetail = "tblSalesItem"
                Case 2, 4
                    RsMaster = "tblPurchase"
                    RsDetail = "tblPurchaseItem"
                Case 5, 6, 16, 17, 1005
                    RsMaster = "tblStockJournal"
                    RsDetail = "tblStockJournalItem"
                Case 14, 15
                    RsMaster = "tblOrder"
                    RsDetail = "tblOrderItem"
                Case 7
                Case 8
                Case 9
                Case 10
                Case 11
                Case 12
                Case 13
            End Select
            ' Totals are recomputed from the grid rows just loaded, after the footer values set
            ' above.
            CALCTOTAL()
            ' Stock journal sources keep the item grid locked after totals are computed.
            If SourceVchTYpe = "NOTES" Then
                dgvItem.Enabled = False

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub BtnCloseHold_Click(sender As Object, e As EventArgs) Handles BtnCloseHold.Click
        panelHold.Visible = False

    End Sub

    Private Sub BtnAllShow_Click(sender As Object, e As EventArgs) Handles BtnAllShow.Click
        ' Reloads the convertible voucher list, passing the voucher number search text and an
        ' empty second argument.
        LOADCONVERTVOUCHERS(txtSearchVchNo.Text, "")
    End Sub

    Private Sub btnCancelledShow_Click(sender As Object, e As EventArgs) Handles btnCancelledShow.Click
        On Error Resume Next
        ' Proceeds only when this button holds focus, so a Click raised while another control is
        ' active is ignored. Under On Error Resume Next, a failing check such as a missing
        ' ActiveControl resumes at the next statement, so the handler continues.
        If Me.ActiveControl.Name <> btnCancelledShow.Name Then Exit Sub
        ' The voucher type list is narrowed to the form's own voucher type, selected at index 0,
        ' before the list is reloaded with empty arguments.
        cmbVchtype.Items.Clear()
        cmbVchtype.AddItem(mytrans.MVchType, mytrans.MVchTypeID, mytrans.MVchType, -1)
        cmbVchtype.SelectedIndex = 0
        LOADCONVERTVOUCHERS("", "")

    End Sub

    Private Sub BtnHoldShow_Click(sender As Object, e As EventArgs) Handles btnholdshow.Click
        On Error Resume Next
        ' Uses the same focus gate and voucher type reset as the cancelled handler, under the same
        ' On Error Resume Next behaviour.
        If Me.ActiveControl.Name <> btnholdshow.Name Then Exit Sub
        cmbVchtype.Items.Clear()
        cmbVchtype.AddItem(mytrans.MVchType, mytrans.MVchTypeID, mytrans.MVchType, -1)
        cmbVchtype.SelectedIndex = 0
        LOADCONVERTVOUCHERS("", "")

    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnCloseprintSettings.Click
        panelPrintSettings.Visible = False
    End Sub
    ''' <summary>
    ''' Scans dgvSubMenu's child controls. The first VScrollBar found decides the result by its
    ''' Visible flag, and a grid with no VScrollBar child returns True.
    ''' </summary>
    Private Function VScrollBarVisible() As Boolean
        ' This new Control is discarded as soon as the loop assigns the first child.
        Dim CC As New Control()
        For Each CC In dgvSubMenu.Controls
            If CC.GetType() Is GetType(VScrollBar) Then
                If CC.Visible Then Return True
                Return False
            End If
        Next
        Return True
    End Function

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        Try
            Dim vchtyp As String = "ITEMMASTER"
            ' Opens the item master screen with zero IDs and empty options.
            Call LoadForm(vchtyp, False, 0, False, 0, 0, False, False, Nothing, False, Nothing, "")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The empty Catch means any failure, such as having no selected row, ends the click with no
    ''' message.
    ''' </summary>
    Private Sub btnView_Click(sender As Object, e As EventArgs) Handles btnView.Click
        Try
            If Val(dgvSubMenu.Rows.Count.ToString) < 1 Then
                Exit Sub
            End If
            Dim MItemstockID As Integer
            ' Column 0 of the first selected row is read as an item stock ID and mapped through
            ' tblItemStock to its ItemID, which opens ITEMANALYSIS.
            MItemstockID = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
            Dim ItmGroupID As Integer = GetTableValue("tblItemStock", "ItemStockGRoupID", "where ItemStockID=" & MItemstockID)
            Dim MItemID As Integer = GetTableValue("tblItemStock", "ItemID", "where ItemStockID=" & MItemstockID)
            LoadForm("ITEMANALYSIS", True, MItemID, False, 0, 0, False, False, Nothing, False, Nothing, "")

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnBatchCreate_Click(sender As Object, e As EventArgs) Handles btnBatchCreate.Click
        Try
            If Val(dgvSubMenu.Rows.Count.ToString) < 1 Then
                Exit Sub
            End If
            Dim iTemID As Integer
            ' Takes the first selected cell's value, whichever column it sits in, as the item ID.
            iTemID = Val(dgvSubMenu.SelectedCells(0).Value.ToString)
            frmItemBatch.Loadwindow(True, iTemID, 0)
            ' Shown modally, so the Focus call runs only after the batch window closes.
            frmItemBatch.ShowDialog()
            frmItemBatch.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub frmtransaction_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' The search panel covers the lower 65% of the form, starting at 35% of its height. A form
        ' 800 high puts the top at 280 and the height at 520. The width subtracts cCCompCessQty's
        ' value from the form width, and FILLGRIDSIZE then runs.
        panelsearch.Top = Me.Height * 0.35
        panelsearch.Width = Me.Width - cCCompCessQty
        panelsearch.Height = Me.Height * 0.65
        panelsearch.Left = 10
        FILLGRIDSIZE()
        Return

    End Sub

End Class
