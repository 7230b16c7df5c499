' Drives the item-entry fields of the transaction form: typing in the search box filters a data
' source and opens a pop-up grid, and the quantity, free, rate and discount boxes recalculate the
' line amount through calcItemAmount as they change. Pressing Enter in one of these boxes fills
' the line through btnFill_Click only when mytrans.intEnterKeyBehavourMode names that box: 3 for
' quantity, 4 for free, 5 for rate discount, 6 for rate and 7 for item discount. The rate box can
' also show a profit panel in three modes, reading the item stock ID from txtSearch.Tag.
' createNewRowForOffer copies an existing grid row into an offer row, and getrowIndexOnItemStockID
' finds a grid row by the stock ID held in the item-code cell's Tag.
Imports ZensaNo.mdlCommon
Imports ZensaNo.SystemProperty
Imports INIWrap

Partial Public Class frmtransaction
    Inherits Form

    ''' <summary>
    ''' Copies the item identity of row SourceRowIndex into the last grid row as an offer line.
    ''' Quantity, rate and rate discount depend on OfferType. Any exception is shown in a message
    ''' box; a failure part-way still leaves a partly filled row.
    ''' </summary>
    Private Function createNewRowForOffer(ByVal SourceRowIndex As Integer, ByVal OfferType As String, ByVal Qty As Double, ByVal Rate As Double, ByVal RateDiscPer As Double)
        Try

            ' On an empty grid a row is added first, so the RowCount - 1 index used below points
            ' at a real row.
            If DGVItem.Rows.Count = 0 Then AddRow(DGVItem)
            ' A last row whose item-code Tag is already set holds an item, so a fresh row is
            ' appended; a last row with no Tag is reused for the offer.
            If DGVItem.Item(CItemCode, DGVItem.RowCount - 1).Tag <> Nothing Then AddRow(DGVItem)

            ' The serial number equals the row count, so with three rows the new last row is
            ' numbered 3.
            DGVItem.Item(CSlNo, DGVItem.Rows.Count - 1).Value = DGVItem.Rows.Count
            DGVItem.Item(CItemCode, DGVItem.Rows.Count - 1).Value = DGVItem.Item(CItemCode, SourceRowIndex).Value
            DGVItem.Item(CItemCode, DGVItem.Rows.Count - 1).Tag = DGVItem.Item(CItemCode, SourceRowIndex).Tag

            DGVItem.Item(CItemName, DGVItem.Rows.Count - 1).Value = DGVItem.Item(CItemName, SourceRowIndex).Value
            DGVItem.Item(CItemName, DGVItem.Rows.Count - 1).Tag = DGVItem.Item(CItemName, SourceRowIndex).Tag
            DGVItem.Item(cBarCode, DGVItem.Rows.Count - 1).Value = DGVItem.Item(cBarCode, SourceRowIndex).Value
            DGVItem.Item(CExpiry, DGVItem.Rows.Count - 1).Value = DGVItem.Item(CExpiry, SourceRowIndex).Value
            ' The Case labels are the upper-case forms of the offer names, and any value matching
            ' neither of them falls to Case Else.
            Select Case OfferType
                ' A fixed-rate offer takes the given quantity and rate and carries no rate
                ' discount.
                Case "Fixed Rate".ToUpper

                    DGVItem.Item(cQty, DGVItem.Rows.Count - 1).Value = Qty
                    DGVItem.Item(cFree, DGVItem.Rows.Count - 1).Value = 0
                    DGVItem.Item(cRate, DGVItem.Rows.Count - 1).Value = Rate
                    DGVItem.Item(cRateDiscPer, DGVItem.Rows.Count - 1).Value = 0

                ' A rate-discount offer keeps the given quantity and rate and also stores the
                ' discount percent.
                Case "RATE DISCOUNT %".ToUpper

                    DGVItem.Item(cQty, DGVItem.Rows.Count - 1).Value = Qty
                    DGVItem.Item(cFree, DGVItem.Rows.Count - 1).Value = 0
                    DGVItem.Item(cRate, DGVItem.Rows.Count - 1).Value = Rate
                    DGVItem.Item(cRateDiscPer, DGVItem.Rows.Count - 1).Value = RateDiscPer

                ' For any other offer type the quantity and rate are left at zero.
                Case Else
                    DGVItem.Item(cQty, DGVItem.Rows.Count - 1).Value = 0
                    DGVItem.Item(cFree, DGVItem.Rows.Count - 1).Value = 0
                    DGVItem.Item(cRate, DGVItem.Rows.Count - 1).Value = 0
                    DGVItem.Item(cRateDiscPer, DGVItem.Rows.Count - 1).Value = 0
            End Select

            DGVItem.Item(cMRP, DGVItem.Rows.Count - 1).Value = DGVItem.Item(cMRP, SourceRowIndex).Value
            DGVItem.Item(cStockMRP, DGVItem.Rows.Count - 1).Value = DGVItem.Item(cStockMRP, SourceRowIndex).Value
            ' The amount, discount and tax cells of the new row start at zero rather than being
            ' copied from the source row.
            DGVItem.Item(cGrossAmt, DGVItem.Rows.Count - 1).Value = 0
            DGVItem.Item(cDiscPer, DGVItem.Rows.Count - 1).Value = 0
            DGVItem.Item(cDiscAmount, DGVItem.Rows.Count - 1).Value = 0
            DGVItem.Item(cBillDisc, DGVItem.Rows.Count - 1).Value = "BillDisc"
            DGVItem.Item(ctaxable, DGVItem.Rows.Count - 1).Value = "dbltaxableValueAfterItemDiscount"
            ' The tax percent follows the item data of the selected tax mode: 0 gives zero, and 1
            ' or 2 copy the source row's percent. Any other value leaves the cell as it was.
            If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 0 Then
                DGVItem.Item(ctaxPer, DGVItem.Rows.Count - 1).Value = 0
            ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 1 Then
                DGVItem.Item(ctaxPer, DGVItem.Rows.Count - 1).Value = DGVItem.Item(ctaxPer, SourceRowIndex).Value
            ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then
                DGVItem.Item(ctaxPer, DGVItem.Rows.Count - 1).Value = DGVItem.Item(ctaxPer, SourceRowIndex).Value
            End If

            DGVItem.Item(ctax, DGVItem.Rows.Count - 1).Value = 0
            DGVItem.Item(cIGST, DGVItem.Rows.Count - 1).Value = 0
            DGVItem.Item(cSGST, DGVItem.Rows.Count - 1).Value = 0
            DGVItem.Item(cCGST, DGVItem.Rows.Count - 1).Value = 0
            DGVItem.Item(ctax, DGVItem.Rows.Count - 1).Tag = 0
            DGVItem.Item(cIGST, DGVItem.Rows.Count - 1).Tag = 0
            DGVItem.Item(cSGST, DGVItem.Rows.Count - 1).Tag = 0
            DGVItem.Item(cCGST, DGVItem.Rows.Count - 1).Tag = 0
            DGVItem.Item(cNetAmount, DGVItem.Rows.Count - 1).Value = 0

            DGVItem.Item(cItemID, DGVItem.Rows.Count - 1).Value = DGVItem.Item(cItemID, SourceRowIndex).Value
            ' The item ID is copied from the source row, but its Tag is reset to 0 on the offer
            ' row.
            DGVItem.Item(cItemID, DGVItem.Rows.Count - 1).Tag = 0
            DGVItem.Item(cRateinclusive, DGVItem.Rows.Count - 1).Value = DGVItem.Item(cRateinclusive, SourceRowIndex).Value
            ' These values come from the current record of rs, not from the source row, so rs must
            ' already hold the Prate, Crate, Unit1, CessPer and CompCessQty fields when this runs.
            DGVItem.Item(cPrate, DGVItem.Rows.Count - 1).Value = rs.Item("Prate")
            DGVItem.Item(cCrate, DGVItem.Rows.Count - 1).Value = rs.Item("Crate")
            DGVItem.Item(CUnit, DGVItem.Rows.Count - 1).Tag = rs.Item("Unit1")
            DGVItem.Item(cCCessPer, DGVItem.Rows.Count - 1).Value = rs.Item("CessPer")
            DGVItem.Item(cCCompCessQty, DGVItem.Rows.Count - 1).Value = rs.Item("CompCessQty")
            DGVItem.Item(cAgentCommPer, DGVItem.Rows.Count - 1).Value = 0
            DGVItem.Item(cCoolie, DGVItem.Rows.Count - 1).Value = 0
            ' A 1 in this cell marks the row as an offer line.
            DGVItem.Item(cBlnOfferItem, DGVItem.Rows.Count - 1).Value = 1

            StyleGridRow(DGVItem, DGVItem.Rows.Count - 1, 3)
            ' The rows-added handler is called directly, with Nothing for both sender and event
            ' args.
            DGVItem_RowsAdded(Nothing, Nothing)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Function

    ''' <summary>
    ''' Scans the rows in order and returns the first row whose item name is not blank and whose
    ''' item-code Tag matches the stock ID, or -1 when none matches. Both sides pass through Val and
    ''' CInt, so with Tags 5, 9 and 9 a search for 9 returns row 1. Rows with a blank name are
    ''' skipped before their Tag is read.
    ''' </summary>
    Private Function getrowIndexOnItemStockID(ByRef ItemStockID As Long) As Integer
        Dim i As Integer
        Dim myRowindex As Integer = -1
        For i = 0 To DGVItem.RowCount - 1
            If Trim(DGVItem.Item(CItemName, i).Value) <> "" Then
                If CInt(Val(DGVItem.Item(CItemCode, i).Tag.ToString)) = CInt(Val(ItemStockID)) Then
                    myRowindex = i
                    Exit For
                End If
            End If
        Next
        getrowIndexOnItemStockID = myRowindex
    End Function

    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        ' Leaving the search box hands it to textboxlostfocus.
        textboxlostfocus(txtSearch)
    End Sub

    Private Sub ShowSubWindow(ByVal SearchString As String)
        Try
            ' An empty search only applies a filter with the pattern '%%', and it does not show
            ' the pop-up panel.
            If SearchString = "" Then bsData.Filter(String.Format("ANYWHERE  like  '%{0}%' ", ""))
            If SearchString <> "" Then
                ' The percent sign and the asterisk are put in brackets so the filter reads them
                ' as literal characters; for example, "10%" becomes "10[%]".
                If InStr(SearchString, "%") > 0 Or InStr(SearchString, "*") > 0 Then SearchString = SearchString.Replace("%", "[%]").Replace("*", "[*]")
                Dim FirstLetter As String = ""
                Dim LastLetter As String = ""
                ' Index 0 matches the text anywhere in the ANYWHERE column. Any other choice uses
                ' the combo's text as the column name and matches only at the start. Single quotes
                ' are doubled, so "O'Neil" is sent as "O''Neil".
                If cboSearchType.SelectedIndex = 0 Then
                    bsData.Filter(String.Format("ANYWHERE  like  '%{0}%' ", SearchString.ToString.Replace("'", "''")))
                Else
                    bsData.Filter(String.Format(cboSearchType.Text + "  like  '{0}%' ", SearchString.ToString.Replace("'", "''")))
                End If
                panelsearch.Visible = True
                panelsearch.BringToFront()
                panelsearch.BringToFront()
                dgvSubMenu.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                dgvSubMenu.Visible = True
                dgvSubMenu.BringToFront()
                ' The first column of the pop-up grid is hidden only when the grid has more than
                ' two columns.
                If dgvSubMenu.Columns.Count > 2 Then dgvSubMenu.Columns(0).Visible = False

            Else
            End If

        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub txtSearch_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.MouseHover
        ToolTip1.SetToolTip(txtSearch, "Press Down arrow to load Virtua Search")
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        Dim txtSender As TextBox = sender
        ' In mode 0 every keystroke refilters the list. In modes 1 and 2 the list is refiltered
        ' only while the pop-up grid is already visible, and in any other mode it is never
        ' refiltered here.
        If mytrans.IntSmartSearchBehavourMode = 0 Then
            ShowSubWindow(txtSender.Text)
        ElseIf mytrans.IntSmartSearchBehavourMode = 1 Or mytrans.IntSmartSearchBehavourMode = 2 Then
            If dgvSubMenu.Visible Then ShowSubWindow(txtSender.Text)
        End If
        Try
            ' Clearing the search box resets the small grid and blanks the entry fields for the
            ' item. The free quantity is set to 0 rather than left empty.
            If txtSearch.Text.Length = 0 Then
                InitSmallGrid()
                txtItemName.Text = ""
                txtSearch.Text = ""
                txtItemName.Tag = ""
                txtSearch.Tag = ""
                txtItemDiscAmount.Text = ""
                txtRateDiscPer.Text = ""
                txtItemDiscPer.Text = ""
                txtNetAmount.Text = ""
                txtrate.Text = ""
                txtFree.Text = 0
            End If
        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub


    Private Sub txtQty_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtQty.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' In mode 3, Enter in the quantity box fills the line. Navigation and the key
                ' press are suppressed first, so the Enter key does nothing else.
                If mytrans.intEnterKeyBehavourMode = 3 Then
                    txtQty.SuppressNavigation = True
                    e.SuppressKeyPress = True
                    btnFill_Click(sender, e)
                End If
            End If
            ' F4 opens the item edit for the item, whatever the Enter mode.
            If e.KeyCode = Keys.F4 Then btnItemEdit_Click(Nothing, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub txtQty_TextChanged(sender As Object, e As System.EventArgs) Handles txtQty.TextChanged
        ' With On Error Resume Next, any error raised while recalculating is ignored and the text
        ' change still stands.
        On Error Resume Next

        calcItemAmount()
    End Sub

    Private Sub txtFree_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtFree.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' In mode 4, Enter in the free box fills the line and then sends focus back to the
                ' search box for the next item.
                If mytrans.intEnterKeyBehavourMode = 4 Then
                    txtFree.SuppressNavigation = True
                    btnFill_Click(sender, e)
                    txtSearch.Focus()
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub txtFree_TextChanged(sender As Object, e As System.EventArgs) Handles txtFree.TextChanged
        On Error Resume Next
        calcItemAmount()
    End Sub

    Private Sub txtrate_GotFocus(sender As Object, e As System.EventArgs) Handles txtrate.GotFocus

        Try
            ' The profit is shown only when the option is on and txtSearch.Tag holds a stock ID
            ' above zero. Parent types 1, 18 and 14 open the previous-rates view (mode 1), and
            ' every other type shows the item profit (mode 0).
            If mytrans.blnShowItemProfitPer Then
                If Val(txtSearch.Tag) > 0 Then
                    If mytrans.MParentVchTypeID = 1 Or mytrans.MParentVchTypeID = 18 Or mytrans.MParentVchTypeID = 14 Then
                        Call ShowItemProfit(Val(txtSearch.Tag), Val(txtrate.Text), 1)
                    Else
                        Call ShowItemProfit(Val(txtSearch.Tag), Val(txtrate.Text), 0)
                    End If

                    ' Focus is then requested for the rate box again, so the cursor stays in it
                    ' after the panel comes forward.
                    Call txtrate.Focus()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub txtRate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtrate.KeyDown
        Try
            ' For voucher type 2, while the profit panel is visible, F11 cycles the tabs 0, 1, 2
            ' and back to 0. Each step reloads the matching ShowItemProfit mode for the current
            ' rate.
            If e.KeyCode = Keys.F11 Then
                If mytrans.MVchTypeID = 2 Then
                    If panelProfit.Visible = True Then
                        If tabRates.SelectedIndex = 0 Then
                            tabRates.SelectedIndex = 1

                            Call ShowItemProfit(Val(txtSearch.Tag), Val(txtrate.Text), 1)
                            Call txtrate.Focus()
                        ElseIf tabRates.SelectedIndex = 1 Then

                            tabRates.SelectedIndex = 2
                            Call ShowItemProfit(Val(txtSearch.Tag), Val(txtrate.Text), 2)
                            Call txtrate.Focus()

                        ElseIf tabRates.SelectedIndex = 2 Then
                            tabRates.SelectedIndex = 0
                            Call ShowItemProfit(Val(txtSearch.Tag), Val(txtrate.Text), 0)
                            Call txtrate.Focus()
                        End If
                    End If
                End If
            End If
            If e.KeyCode = Keys.Enter Then
                ' In mode 6, Enter without Shift fills the line. Otherwise Enter moves focus with
                ' Tab, or with Shift+Tab when Shift is held, and the handler returns.
                If mytrans.intEnterKeyBehavourMode = 6 And Not e.Shift Then
                    btnFill_Click(sender, e)
                Else
                    If e.KeyCode = Keys.Enter Then
                        If Not e.Shift Then SendKeys.Send("{TAB}") Else SendKeys.Send("+{TAB}")
                    End If
                    Exit Sub
                End If
            End If

            ' Insert opens the batch window for the item.
            If e.KeyCode = Keys.Insert Then openItembatchWindow()


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub txtrate_LostFocus(sender As Object, e As System.EventArgs) Handles txtrate.LostFocus
    End Sub

    Private Sub txtRate_TextChanged(sender As Object, e As System.EventArgs) Handles txtrate.TextChanged
        On Error Resume Next
        ' For parent type 2 with the panel or rate fixer shown, a rate set while another control
        ' is active recalculates the amount but skips the profit. Only typing in the rate box
        ' shows the profit then.
        If mytrans.MParentVchTypeID = 2 Then
            If panelProfit.Visible = True Or mytrans.blnShowRateFixer = True Then
                If Me.ActiveControl.Name <> txtrate.Name Then calcItemAmount() : Exit Sub
                Call ShowItemProfit(Val(txtSearch.Tag), Val(txtrate.Text), 0)
            End If
        End If

        ' Every path except the early exit above ends by recalculating the line amount.
        calcItemAmount()
    End Sub

    ''' <summary>
    ''' Positions and shows the profit panel, then fills it according to IntFromItemPartyBill012: 0
    ''' for the current item's profit, 1 for recent previous rates and 2 for the bill profit. Errors
    ''' while laying out the panel are caught and ignored, so the data part still runs.
    ''' </summary>
    Private Function ShowItemProfit(ByVal ItemStockID As Long, ByVal SalesRate As Double, ByVal IntFromItemPartyBill012 As Integer)
        Try
            panelProfit.BringToFront()
            panelProfit.Left = panelsearch.Left
            panelProfit.Width = panelsearch.Width
            ' The panel's top moves down by half of the search panel's top, and its height shrinks
            ' by the same amount, so both panels end at the same bottom edge. For example, with a
            ' top of 100 and a height of 400 the panel gets top 150 and height 350, ending at 500.
            panelProfit.Top = panelsearch.Top + (panelsearch.Top * 0.5)
            panelProfit.Height = panelsearch.Height - (panelsearch.Top * 0.5)
            panelProfit.BackColor = My.Settings.MyContrastColor

            tlpItemProfit.BackColor = My.Settings.MyContrastColor
            tlpItemGRid.BackColor = My.Settings.MyContrastColor
            panelProfit.Visible = True
        Catch ex As Exception

        End Try

        Try
            If IntFromItemPartyBill012 = 0 Then
                Dim rs As New sqlControl
                ' One query joins the stock record to the item master, the HSN code and the tax
                ' class, so a single row gives the tax rates, the inclusive flags and the stored
                ' sale and purchase rates.
                rs.Open("SELECT  dbo.tblTaxClass.VAT, dbo.tblTaxClass.IGSTTaxPer,dbo.tblTaxClass.RateInclusive, dbo.tblTaxClass.RateInclusivePurchase, dbo.tblItemStock.Srate1, dbo.tblItemStock.MRP, dbo.tblItemStock.Prate, dbo.tblItemStock.ItemStockID, dbo.tblItemStock.ItemID FROM            dbo.tblItemMaster INNER JOIN dbo.tblItemStock ON dbo.tblItemMaster.ItemID = dbo.tblItemStock.ItemID INNER JOIN dbo.tblHSNCode ON dbo.tblItemMaster.HSNID = dbo.tblHSNCode.HSNID INNER JOIN dbo.tblTaxClass ON dbo.tblHSNCode.TaxClassID = dbo.tblTaxClass.TaxClassID where ItemStockID=" & ItemStockID)
                Dim ItemsaleRate As Double = 0
                Dim ItemPurchaseRate As Double = 0
                Dim ItemRateInclusive As Double = 0
                Dim ItemRateInclusivePurchase As Double = 0
                Dim ItemVatPer As Double = 0

                If Not rs.eof Then
                    ' For parent types 2, 4, 6 and 90 the passed rate is the cost and the stored
                    ' Srate1 is the sale price. For types 1, 3 and 5 the passed rate is the sale
                    ' price and the stored Prate is the cost. Any other type leaves both at zero.
                    Select Case mytrans.MParentVchTypeID
                        Case 2, 4, 6, 90
                            ItemsaleRate = Val(rs.Item("Srate1"))
                            ItemPurchaseRate = Val(SalesRate)
                        Case 1, 3, 5
                            ItemsaleRate = Val(SalesRate)
                            ItemPurchaseRate = Val(rs.Item("Prate"))
                    End Select
                    ItemRateInclusive = Val(rs.Item("RateInclusive"))
                    ItemRateInclusivePurchase = Val(rs.Item("RateInclusivePurchase"))
                    Dim ItemID As Double = Val(rs.Item("ItemID"))
                    ' The tax percent follows the application's tax mode: 1 uses VAT, 2 uses IGST
                    ' and 0 uses none.
                    If mdlMain.DCSApp.IntTaxmodeNONEVATGST = 1 Then
                        ItemVatPer = Val(rs.Item("Vat"))
                    ElseIf mdlMain.DCSApp.IntTaxmodeNONEVATGST = 2 Then
                        ItemVatPer = Val(rs.Item("IGSTTaxPer"))
                    ElseIf mdlMain.DCSApp.IntTaxmodeNONEVATGST = 0 Then
                        ItemVatPer = 0
                    End If
                    ' A rate flagged as tax-inclusive is first turned into an exclusive rate by
                    ' GetRateExclusive, using the item's tax percent.
                    If ItemRateInclusive = 1 Then
                        ItemsaleRate = mdlMain.GetRateExclusive(Val(ItemsaleRate), ItemVatPer, 0, 0, 0, 0)
                    End If
                    If ItemRateInclusivePurchase = 1 Then
                        ItemPurchaseRate = mdlMain.GetRateExclusive(Val(ItemPurchaseRate), ItemVatPer, 0, 0, 0, 0)
                    End If
                End If

                ' Both rates are multiplied by the quantity, and the profit percent is taken on
                ' cost, with zero when the cost is zero. For example, a cost of 80, a sale price
                ' of 100 and a quantity of 2 give 160 and 200, a profit of 40 and 25%. Each value
                ' is formatted with GBizAmt before it is read back.
                txtItemCostValue.Text = Format(Val(ItemPurchaseRate * Val(txtQty.Text)), mdlMain.DCSApp.GBizAmt)
                txtItemSaleValue.Text = Format(ItemsaleRate * Val(txtQty.Text), mdlMain.DCSApp.GBizAmt)

                txtprofitAmount.Text = Format(Val(txtItemSaleValue.Text) - Val(txtItemCostValue.Text), mdlMain.DCSApp.GBizAmt)
                txtprofitPercentage.Text = Format(If(Val(txtItemCostValue.Text) = 0, 0, Val(txtprofitAmount.Text) / Val(txtItemCostValue.Text) * 100), mdlMain.DCSApp.GBizAmt)
            ElseIf IntFromItemPartyBill012 = 1 Then
                ' Parent types that are unlisted or have an empty Case below keep this default
                ' query, which joins purchase headers to their lines with no item filter.
                Dim strgvToQuery As String = "SELECT        dbo.tblPurchase.InvDate, dbo.tblPurchase.Party, dbo.tblPurchaseItem.Qty, dbo.tblPurchaseItem.Free, dbo.tblPurchaseItem.Prate, dbo.tblPurchaseItem.CRate, dbo.tblPurchaseItem.BatchUnique, dbo.tblPurchaseItem.Discount, dbo.tblPurchaseItem.ItemDiscount, dbo.tblPurchaseItem.Rate, dbo.tblPurchaseItem.MRP FROM       dbo.tblPurchase INNER JOIN                             dbo.tblPurchaseItem ON dbo.tblPurchase.InvId = dbo.tblPurchaseItem.InvID"
                Select Case mytrans.MParentVchTypeID
                    Case 2, 4, 90
                        ' For purchase-side types the query takes the ten newest rows from
                        ' PurchaseRates for this stock item, ordered by invoice date descending
                        ' and then by CRate.
                        strgvToQuery = "SELECT TOP (10) [InvDate]      ,[Party]      ,[Qty]      ,[Free] ,[Prate] ,[CRate],[BatchUnique],[Discount]      ,[ItemDiscount]      ,[Rate]      ,[MRP] FROM [PurchaseRates] where ItemstockID= " & ItemStockID & " Order by InvDate desc,CRate "
                    Case 1, 3, 18
                        ' For sale-side types the query also filters on the party, whose ledger ID
                        ' is read from txtpartyName.Tag.
                        strgvToQuery = "SELECT TOP (10) [InvDate]      ,[Party]      ,[Qty]      ,[Free]  ,[BatchUnique],[Discount]      ,[ItemDiscount]      ,[Rate]      ,[MRP] FROM [SaleRates] where ItemstockID= " & ItemStockID & " and LedgerID=" & Val(txtpartyName.Tag) & " Order by InvDate desc,CRate "

                    Case 5, 6, 16, 17, 1005
                    Case 14
                    Case 15
                    Case 7
                    Case 8
                    Case 9
                    Case 10
                    Case 11
                    Case 12
                    Case 13
                End Select
                ' The result is loaded into the previous-rates grid, and the rates tab is switched
                ' to it.
                loadcontrol(dgvPreviousRates, strgvToQuery, False, False, True, False)
                tabRates.SelectedIndex = 1

            ElseIf IntFromItemPartyBill012 = 2 Then
                calculateBillProfit()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Function

    Private Sub txtRateDiscPer_HideSelectionChanged(sender As Object, e As System.EventArgs) Handles txtRateDiscPer.HideSelectionChanged
    End Sub

    Private Sub txtRateDiscPer_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtRateDiscPer.KeyDown

        Try
            If e.KeyCode = Keys.Enter Then

                ' In mode 5, Enter in the rate-discount box fills the line and returns focus to
                ' the search box.
                If mytrans.intEnterKeyBehavourMode = 5 Then
                    txtRateDiscPer.SuppressNavigation = True
                    btnFill_Click(sender, e)
                    txtSearch.Focus()
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub txtRateDiscPer_TextChanged(sender As Object, e As System.EventArgs) Handles txtRateDiscPer.TextChanged
        On Error Resume Next

        ' The amount is recalculated only while the user is in this box, so a value set from code
        ' while another control is active does not trigger calcItemAmount.
        If Me.ActiveControl.Name <> txtRateDiscPer.Name Then Exit Sub


        calcItemAmount()

    End Sub

    Private Sub txtItemDiscPer_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtItemDiscPer.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' In mode 7, Enter in the item-discount box fills the line and returns focus to
                ' the search box.
                If mytrans.intEnterKeyBehavourMode = 7 Then
                    txtItemDiscPer.SuppressNavigation = True
                    btnFill_Click(sender, e)
                    txtSearch.Focus()
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub txtItemDiscPer_TextChanged(sender As Object, e As System.EventArgs) Handles txtItemDiscPer.TextChanged
        On Error Resume Next
        ' As with the rate discount, the amount is recalculated only when this box is the active
        ' control.
        If Me.ActiveControl.Name <> txtItemDiscPer.Name Then Exit Sub
        calcItemAmount()
    End Sub
End Class
