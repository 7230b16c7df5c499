Imports ZensaNo.mdlMain.DCSApp

Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

    Const cSRate5Per As Integer = 25
    ''' <summary>
    ''' Rebuilds dgvItemMaster as a list of label/value rows for one stock entry: the first cell is
    ''' a caption with the value folded in, the second the raw value. The order is name, code,
    ''' batch, expiry, rate rows, MRP, unit, tax, inclusive flag, CRATE, PRATE, UnitID, cess,
    ''' ComCessQty, agent commission and coolie. Rows after the rate block shift with the voucher
    ''' type, because that block holds five, one or no rows.
    ''' </summary>
    Private Function RefilDGVItem(ByVal Itemstockid As Integer) As Boolean
        Try

            Dim Qoh As Double = 0.0
            Dim Qty As Double = 0.0
            Dim cntclasses As Long = 1000
            ' The quantity label is reset before any lookup, so an item that is not found shows 0
            ' in the normal colour rather than the previous item's stock.
            Me.lblQoh.BackColor = Me.tlbgrid.BackColor
            lblQoh.Text = 0
            Dim rs As New sqlControl

            ' Only a positive id runs the query; the view is filtered to active items with active
            ' stock.
            If Itemstockid > 0 Then
                rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemstockID=" & Itemstockid & "")
            End If
            ' The grid is cleared on every call, so the rows are always rebuilt from scratch
            ' rather than updated.
            dgvItemMaster.Rows.Clear()
            Dim rsData As New sqlControl
            If Not rs.eof Then
                ' Quantity on hand is shown only for productTYpeID 0; other product types keep the
                ' 0 set above.
                If Val(rs.Item("productTYpeID")) = 0 Then
                    If IsDBNull(rs("Qty")) = False Then
                        lblQoh.Text = Val(rs!Qty)
                    End If
                End If
                ' Negative stock is flagged; for example, a Qty of -3 turns the label
                ' PaleVioletRed.
                If Val(lblQoh.Text) < 0 Then
                    Me.lblQoh.BackColor = Color.PaleVioletRed
                Else
                    Me.lblQoh.BackColor = Me.tlbgrid.BackColor
                End If

                ' The name row is added whenever a stock row is found, but every later row needs a
                ' non-null Qty, so a null Qty leaves a one-row grid.
                dgvItemMaster.Rows.Add(rs("ItemName"), rs("ItemName"))
                If IsDBNull(rs("Qty")) = False Then
                    dgvItemMaster.Rows.Add(rs("Itemcode"), rs("Itemcode"))
                    dgvItemMaster.Rows.Add(rs("BatchUnique"), rs("BatchUnique"))
                    ' The date goes into both cells only when the item tracks expiry and
                    ' ExpiryDate parses as a date; otherwise the row keeps a blank value, so the
                    ' row count stays the same.
                    If Val(rs("BlnExpiry")) = 1 And IsDate(rs("ExpiryDate")) Then
                        dgvItemMaster.Rows.Add("Expiry" & FormatDateTime(rs("ExpiryDate"), DateFormat.ShortDate), FormatDateTime(rs("ExpiryDate"), DateFormat.ShortDate))
                    Else
                        dgvItemMaster.Rows.Add("Expiry", "")
                    End If

                    Dim blnFlagReplaceMRP As Boolean

                    ' This starts as the MRP from the stock view; the board-rate branch below may
                    ' replace it before the MRP row is written.
                    Dim sMRP As Double = rs("MRP")
                    Select Case MParentVchTypeID
                        ' These voucher types show five sales-rate rows, taken either from the
                        ' stock view or from the board-rate lookup.
                        Case enumVchtype.Sales, enumVchtype.Purchase, enumVchtype.SalesQuotation, enumVchtype.PurchaseQuotation, enumVchtype.PrePrintedSales, enumVchtype.Despatch, enumVchtype.SalesLocal, enumVchtype.Receipts, enumVchtype.PurchaseOrder, enumVchtype.TaxInvoice_CRM, enumVchtype.ServiceEstimateInwards
                            ' The batch mode is compared as an exact string, so any other spelling
                            ' takes the stock-view rates.
                            If rs.Item("batchmode") <> "BoardRate Product Single Barcode" Then

                                dgvItemMaster.Rows.Add("SRate" & FormatAmt(Val(rs("Srate1")), Gdecimal), Val(rs("Srate1")))
                                dgvItemMaster.Rows.Add("SRate" & FormatAmt(Val(rs("Srate2")), Gdecimal), Val(rs("Srate2")))
                                dgvItemMaster.Rows.Add("SRate" & FormatAmt(Val(rs("Srate3")), Gdecimal), Val(rs("Srate3")))
                                dgvItemMaster.Rows.Add("SRate" & FormatAmt(Val(rs("Srate4")), Gdecimal), Val(rs("Srate4")))
                                dgvItemMaster.Rows.Add("SRate" & FormatAmt(Val(rs("Srate5")), Gdecimal), Val(rs("Srate5")))
                            ElseIf rs.Item("batchmode") = "BoardRate Product Single Barcode" Then
                                blnFlagReplaceMRP = True
                                ' For board-rate items, each rate comes from the VWBOARDRATE row
                                ' for this batch in CCId 1 with the latest invdate. A separate
                                ' subquery reads each column, and isnull turns a missing rate into
                                ' 0.
                                rsData.Open(" Select tblitemmaster.ItemID,ItemCode,ItemName, tblItemStock.BATCHUNIQUE,PluNo as UPAC ," & _
                                            " isnull((Select top 1 mrp from VWBOARDRATE as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE " & _
                                            " and pit.CCId = 1 order by pit.invdate desc ),0) as MRP," & _
                                            " isnull( (Select top 1 Srate1 from VWBOARDRATE as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE " & _
                                            " and pit.CCId = 1 order by pit.invdate desc),0) as SRATE1, " & _
                                            " isnull((Select top 1 Srate2 from VWBOARDRATE as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE " & _
                                            " and pit.CCId = 1 order by pit.invdate desc ),0) as SRATE2, " & _
                                            "  isnull((Select top 1 Srate3 from VWBOARDRATE as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  " & _
                                            " and pit.CCId = 1 order by pit.invdate desc ),0) as SRATE3, " & _
                                            " isnull((Select top 1 SRATE4 from VWBOARDRATE as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE " & _
                                            " and pit.CCId = 1 order by pit.invdate desc ),0) as SRATE4, " & _
                                            " isnull((Select top 1 SRATE5 from VWBOARDRATE as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE " & _
                                            " and pit.CCId = 1 order by pit.invdate desc ),0) as SRATE5" & _
                                            " from tblitemmaster" & _
                                            " inner join tblitemstock on tblitemstock.ItemId =tblitemmaster.ItemId " & _
                                            " where tblitemmaster.ActiveStatus = 1  and tblItemMaster.BatchMode like 'BoardRate Product%'" & _
                                            " AND tblItemStock.ItemStockID = " & rs("ItemStockID"))
                                ' If the board-rate query returns nothing, no SRate rows are added
                                ' and sMRP keeps the stock-view MRP.
                                If Not rsData.eof Then
                                    sMRP = rsData!MRP
                                    dgvItemMaster.Rows.Add("SRate" & FormatAmt(Val(rsData("Srate1")), Gdecimal), Val(rsData("Srate1")))
                                    dgvItemMaster.Rows.Add("SRate" & FormatAmt(Val(rsData("Srate2")), Gdecimal), Val(rsData("Srate2")))
                                    dgvItemMaster.Rows.Add("SRate" & FormatAmt(Val(rsData("Srate3")), Gdecimal), Val(rsData("Srate3")))
                                    dgvItemMaster.Rows.Add("SRate" & FormatAmt(Val(rsData("Srate4")), Gdecimal), Val(rsData("Srate4")))
                                    dgvItemMaster.Rows.Add("SRate" & FormatAmt(Val(rsData("Srate5")), Gdecimal), Val(rsData("Srate5")))

                                End If
                            End If
                        ' Service advice shows a single purchase-rate row in place of the five
                        ' sales rates.
                        Case enumVchtype.ServiceAdvice
                            dgvItemMaster.Rows.Add("Prate" & FormatAmt(Val(rs("Prate")), Gdecimal), Val(rs("Prate")))
                        ' Any other voucher type adds no rate rows, so CRATE sits five rows higher
                        ' than it does for sales.
                        Case Else
                    End Select
                    dgvItemMaster.Rows.Add("MRP" & FormatAmt(Val(sMRP), Gdecimal), Val(sMRP))

                    dgvItemMaster.Rows.Add("Unit " & rs("Unit1"), rs("Unit1"))
                    ' The tax-mode item data picks the tax row: 0 means no tax, 1 uses the rate
                    ' typed in txtTaxPer, and 2 uses the item's own rate.
                    If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 0 Then
                        dgvItemMaster.Rows.Add("Tax%NA", 0)
                    ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 1 Then
                        dgvItemMaster.Rows.Add("Tax%" & FormatAmt(Val(txtTaxPer.Text), Gdecimal), Val(txtTaxPer.Text))
                    ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then
                        Dim mPer As Double
                        ' An item with more than one tax class asks dbo.GetTaxPer for the rate in
                        ' force on the voucher date. The date is sent as dd/MMM/yyyy.
                        If Val(rs("NoofTaxClass")) > 1 Then
                            Dim rsTaxItems As New sqlControl

                            rsTaxItems.Open("Select itemID ,dbo.GetTaxPer(" & Val(rs("ItemID")) & ",'" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "') as IGSTTaxPer from tblitemmaster where ItemID=" & rs("ItemID"))
                            ' If that lookup returns no row, the IGSTTaxPer from the stock view is
                            ' used.
                            If rsTaxItems.eof() = False Then
                                mPer = FormatAmt(Val(Val(rsTaxItems("IGSTTaxPer"))), Gdecimal)
                            Else
                                mPer = FormatAmt(Val(Val(rs!IGSTTaxPer)), Gdecimal)
                            End If
                        Else
                            mPer = FormatAmt(Val(Val(rs!IGSTTaxPer)), Gdecimal)
                        End If
                        dgvItemMaster.Rows.Add("Tax%" & FormatAmt(Val(mPer), Gdecimal), Val(mPer))
                    Else
                        ' Any other tax mode also clears txtTaxPer, so this refill changes the
                        ' form's tax field as well as the grid.
                        dgvItemMaster.Rows.Add("Tax%NA", 0)
                        txtTaxPer.Text = 0
                    End If
                    ' Sales-side voucher types show the sales rate-inclusive flag; every other
                    ' type, listed or not, shows the purchase one.
                    Select Case mytrans.MParentVchTypeID
                        Case enumVchtype.Sales, enumVchtype.SalesQuotation, enumVchtype.PrePrintedSales, enumVchtype.SalesLocal, enumVchtype.TaxInvoice_CRM

                            dgvItemMaster.Rows.Add("SRI:" & FormatAmt(Val(Val(rs("RateInclusive"))), Gdecimal), rs("RateInclusive"))

                        Case enumVchtype.Purchase, enumVchtype.PurchaseQuotation, enumVchtype.Despatch, enumVchtype.Receipts, enumVchtype.PurchaseOrder, enumVchtype.ServiceAdvice, enumVchtype.ServiceEstimateInwards
                            dgvItemMaster.Rows.Add("PRI:" & FormatAmt(Val(Val(rs("RateInclusivePurchase"))), Gdecimal), rs("RateInclusivePurchase"))
                        Case Else
                            dgvItemMaster.Rows.Add("PRI:" & FormatAmt(Val(Val(rs("RateInclusivePurchase"))), Gdecimal), rs("RateInclusivePurchase"))
                    End Select
                    ' The index returned by Rows.Add is kept so the rows to hide can be found
                    ' without counting the rows added above.
                    Dim iCRateRow As Integer = dgvItemMaster.Rows.Add("CRATE" & FormatAmt(Val(rs("CRate")), Gdecimal), rs("CRate"))
                    dgvItemMaster.Rows.Add("PRATE" & FormatAmt(Val(rs("PRate")), Gdecimal), rs("PRate"))
                    dgvItemMaster.Rows.Add("UnitID" & FormatAmt(Val(rs("UNITID")), Gdecimal), rs("UNITID"))

                    ' Cess values are shown only in tax mode 2; other modes add zero rows, so the
                    ' row count stays fixed.
                    If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then
                        dgvItemMaster.Rows.Add("CessPer" & FormatAmt(Val(rs("CessPer")), Gdecimal), rs("CessPer"))
                        dgvItemMaster.Rows.Add("ComCessQty" & FormatAmt(Val(rs("CompCessQty")), Gdecimal), rs("CompCessQty"))
                    Else
                        dgvItemMaster.Rows.Add("CessPer:00", 0)
                        dgvItemMaster.Rows.Add("ComCessQty:00", 0)
                    End If
                    dgvItemMaster.Rows.Add("AgentCom:" & FormatAmt(Val(rs("agentCommPer")), Gdecimal), rs("agentCommPer"))

                    dgvItemMaster.Rows.Add("Coolie:" & FormatAmt(Val(rs("Coolie")), Gdecimal), rs("Coolie"))

                    ' These indices count rows from the CRATE row, so they fall on CRATE, PRATE
                    ' and UnitID however many rate rows were added above.
                    dgvItemMaster.Rows(iCRateRow + 2).Visible = False
                    dgvItemMaster.Rows(iCRateRow + 1).Visible = False
                    dgvItemMaster.Rows(iCRateRow).Visible = False
                End If
            End If
        Catch ex As Exception
            ' On an error the message is shown and the grid keeps whatever rows were added before
            ' the failure.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
        ' Every path reaches this line, so the function always returns False.
        RefilDGVItem = False
    End Function
    ''' <summary>
    ''' Shows the batch picker: it lists active stock rows that match a batch code, or an item code
    ''' when BatchCode is empty, in DGVBatch inside the batchDisplay panel centred on the form.
    ''' </summary>
    Private Sub fillBatchSubWindow(ByVal BatchCode As String, Optional ByVal ItemCode As String = "")
        Try
            Dim rs As New sqlControl
            Dim str As String = ""
            ' A non-empty BatchCode takes precedence and ItemCode is then ignored; single quotes
            ' are doubled so the code stays inside the SQL literal.
            If BatchCode <> "" Then
                str = " SELECT ItemStockID,ItemCode,ItemName,BatchCode,Unit1,ExpiryDate,MRP,Qty FROM vwstockqty   where activestatus =1 and StockActiveStatus=1 and BatchCode='" & BatchCode.Replace("'", "''") & "'"
            Else
                str = " SELECT ItemStockID,ItemCode,ItemName,BatchCode,Unit1,ExpiryDate,MRP,Qty FROM vwstockqty   where activestatus =1 and StockActiveStatus=1 and ItemCode='" & ItemCode.Replace("'", "''") & "'"
            End If
            rs.Open(str)
            DGVBatch.DataSource = rs.bsData
            ' Column 1 is ItemCode in the select list, so the item code is hidden from the picker.
            DGVBatch.Columns(1).Visible = False

            ' The panel takes the item grid's size, plus 20 pixels of width.
            batchDisplay.Width = DGVItem.Width + 20
            batchDisplay.Height = DGVItem.Height
            Dim btn As New DataGridViewButtonColumn()
            btn.HeaderText = "Enter"
            btn.Width = 48
            btn.Name = "ButtonColumn"
            btn.UseColumnTextForButtonValue = True
            btn.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            btn.FlatStyle = FlatStyle.Standard
            btn.CellTemplate.Style.BackColor = Color.Red
            btn.Text = "Enter"
            ' Tag "1" marks that the button column is already there; without it, each call would
            ' insert another "Enter" column at index 8, after the eight data columns.
            If DGVBatch.Tag <> "1" Then
                DGVBatch.Columns.Insert(8, btn)
            End If
            DGVBatch.Tag = "1"
            DGVBatch.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
            DGVBatch.Focus()
            DGVBatch.RowTemplate.MinimumHeight = 25
            ' Column 1 is hidden again after the button column is inserted at index 8, which
            ' leaves index 1 on ItemCode.
            DGVBatch.Columns(1).Visible = False
            batchDisplay.BringToFront()

            ' The panel is centred on the form; for example, a form 1000 wide and a panel 600 wide
            ' give a Left of 200.
            batchDisplay.Left = (Me.Width - batchDisplay.Width) / 2
            batchDisplay.Top = (Me.Height - batchDisplay.Height) / 2
            batchDisplay.Visible = True
            DGVBatch.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Seeds the Tag of the item-name and search boxes with 0 when unset and keeps any existing
    ''' value, then sets the hint tooltip before the shared focus handling.
    ''' </summary>
    Private Sub txtSearch_GotFocus(sender As Object, e As EventArgs) Handles txtSearch.GotFocus
        Try

            If txtItemName.Tag Is Nothing Then txtItemName.Tag = 0
            If txtSearch.Tag Is Nothing Then txtSearch.Tag = 0
            ToolTip1.SetToolTip(txtSearch, "Press any key to start searching or Press Down arrow to load Virtua Search")
            textboxgotfocus(txtSearch)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
End Class
