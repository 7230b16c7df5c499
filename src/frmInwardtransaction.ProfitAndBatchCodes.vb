' Backs the item-entry part of the transaction form: an item profit panel, the discount boxes that
' trigger recalculation or the fill step on Enter, the item grid's click, double-click and key
' handling, and batch code generation and duplicate checks. ShowItemProfit lays panelProfit over
' panelsearch and then fills either the item profit boxes, the previous-rates grid or the bill
' profit, depending on its mode argument. GetBatchCode depends on GenerateBatchCode and retries
' until the generated code is unused in tblItemStock. getbatchunique and isDuplicateBatchExists
' both pass the batch code through mdlMain.GetbatchCodefrombatchMRP before using it. Grid edits
' feed values back into the entry text boxes, and removals call CALCTOTAL so the totals stay in
' step with the rows.
Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

    Private Function ShowItemProfit(ByVal ItemStockID As Long, ByVal SalesRate As Double, ByVal IntFromItemPartyBill012 As Integer)

        Try
            ' Layout and colour errors are swallowed so that the profit figures below are still
            ' worked out.
            panelProfit.BringToFront()
            panelProfit.Left = panelsearch.Left
            panelProfit.Width = panelsearch.Width
            panelProfit.Top = panelsearch.Top
            panelProfit.Height = panelsearch.Height
            panelProfit.BackColor = My.Settings.MyContrastColor
            tlpItemProfit.BackColor = My.Settings.MyContrastColor
            tlpItemGRid.BackColor = My.Settings.MyContrastColor
            panelProfit.Visible = True
        Catch ex As Exception

        End Try

        Try
            ' A mode of 0 shows profit for one stock line, 1 lists recent rates in
            ' dgvPreviousRates, and 2 delegates to calculateBillProfit. Any other value only shows
            ' the panel.
            If IntFromItemPartyBill012 = 0 Then


                Dim mySql As New sqlControl
                mySql.Open("SELECT  dbo.tblTaxClass.VAT, dbo.tblTaxClass.IGSTTaxPer,dbo.tblTaxClass.RateInclusive, dbo.tblTaxClass.RateInclusivePurchase, dbo.tblItemStock.Srate1, dbo.tblItemStock.MRP, dbo.tblItemStock.Prate, dbo.tblItemStock.ItemStockID, dbo.tblItemStock.ItemID FROM            dbo.tblItemMaster INNER JOIN dbo.tblItemStock ON dbo.tblItemMaster.ItemID = dbo.tblItemStock.ItemID INNER JOIN dbo.tblHSNCode ON dbo.tblItemMaster.HSNID = dbo.tblHSNCode.HSNID INNER JOIN dbo.tblTaxClass ON dbo.tblHSNCode.TaxClassID = dbo.tblTaxClass.TaxClassID where ItemStockID=" & ItemStockID)
                Dim ItemSaleValueWithoutTax As Double = 0
                Dim ItemPurchaseValueWithoutTax As Double = 0
                Dim SalePrice As Double = 0
                Dim PurchasePrice As Double = 0
                Dim RateInclusive As Double = 0
                Dim RateInclusivePurchase As Double = 0


                Dim TaxPercentage As Double = 0
                Dim ItemID As Double = 0


                ' When the stock row is missing, or the voucher type matches neither case, both
                ' prices stay 0 and every box below shows zero.
                If Not mySql.eof() Then
                    ' For types 2, 4, 6 and 90 the sale side comes from txtSrate1 and the cost
                    ' from the SalesRate argument. For types 1, 3 and 5 the sale side is the
                    ' entered rate and the cost is the stored Prate.
                    Select Case mytrans.MParentVchTypeID
                        Case 2, 4, 6, 90

                            SalePrice = Val(Me.txtSrate1.Text)
                            PurchasePrice = Val(SalesRate)

                        Case 1, 3, 5

                            SalePrice = Val(Me.txtrate.Text)
                            PurchasePrice = Val(mySql("Prate"))

                    End Select


                    RateInclusive = Val(mySql("RateInclusive"))
                    RateInclusivePurchase = Val(mySql("RateInclusivePurchase"))
                    ItemID = Val(mySql("ItemID"))
                    ' A tax mode of 0 keeps the tax at zero, so the with-tax and without-tax
                    ' figures match. A mode other than 0, 1 or 2 also leaves it at zero.
                    If mdlMain.DCSApp.IntTaxmodeNONEVATGST = 1 Then
                        TaxPercentage = Val(mySql("Vat"))
                    ElseIf mdlMain.DCSApp.IntTaxmodeNONEVATGST = 2 Then
                        TaxPercentage = Val(mySql("IGSTTaxPer"))
                    ElseIf mdlMain.DCSApp.IntTaxmodeNONEVATGST = 0 Then
                        TaxPercentage = 0
                    End If
                    ' Despite its name, ItemSaleValueWithoutTax ends up holding the tax-inclusive
                    ' price. An inclusive rate is kept as is and passed through GetRateExclusive
                    ' for the plain price. An exclusive rate of 100 at 18% gives 118.
                    If RateInclusive = 1 Then
                        ItemSaleValueWithoutTax = SalePrice
                        SalePrice = mdlMain.GetRateExclusive(Val(SalePrice), TaxPercentage, 0, 0, 0, 0)
                    Else
                        ItemSaleValueWithoutTax = SalePrice + ((SalePrice * TaxPercentage) / 100)
                    End If

                    ' The purchase side follows the same rule, driven by the tax class's
                    ' RateInclusivePurchase flag.
                    If RateInclusivePurchase = 1 Then
                        ItemPurchaseValueWithoutTax = PurchasePrice
                        PurchasePrice = mdlMain.GetRateExclusive(Val(PurchasePrice), TaxPercentage, 0, 0, 0, 0)
                    Else
                        ItemPurchaseValueWithoutTax = PurchasePrice + ((PurchasePrice * TaxPercentage) / 100)
                    End If

                End If

                ''Without Tax Details
                txtItemCostValue.Text = Format(Val(PurchasePrice * Val(txtQty.Text)), mdlMain.DCSApp.GBizAmt)
                ' The profit figures are re-read from the formatted text, so they use the rounded
                ' displayed values. For example, a cost of 200 and a sale of 250 give a profit of
                ' 50 and 25%.
                txtItemSaleValue.Text = Format(SalePrice * Val(txtQty.Text), mdlMain.DCSApp.GBizAmt)
                txtprofitAmount.Text = Format(Val(txtItemSaleValue.Text) - Val(txtItemCostValue.Text), mdlMain.DCSApp.GBizAmt)
                ' A zero cost shows 0% instead of dividing by zero.
                txtprofitPercentage.Text = Format(If(Val(txtItemCostValue.Text) = 0, 0, Val(txtprofitAmount.Text) / Val(txtItemCostValue.Text) * 100), mdlMain.DCSApp.GBizAmt)


                ''With Tax Details
                txtItemCostValueWithTax.Text = Format(Val(ItemPurchaseValueWithoutTax * Val(txtQty.Text)), mdlMain.DCSApp.GBizAmt)
                ' The same quantity is applied to the tax-inclusive unit values worked out above.
                txtItemSaleValueWithTax.Text = Format(ItemSaleValueWithoutTax * Val(txtQty.Text), mdlMain.DCSApp.GBizAmt)
                txtprofitAmountWithTax.Text = Format(Val(txtItemSaleValueWithTax.Text) - Val(txtItemCostValueWithTax.Text), mdlMain.DCSApp.GBizAmt)
                txtprofitPercentageWithtax.Text = Format(If(Val(txtItemCostValueWithTax.Text) = 0, 0, Val(txtprofitAmountWithTax.Text) / Val(txtItemCostValueWithTax.Text) * 100), mdlMain.DCSApp.GBizAmt)


            ElseIf IntFromItemPartyBill012 = 1 Then
                ''Purchase and Sales
                Dim strsql As String = "SELECT        dbo.tblPurchase.InvDate, dbo.tblPurchase.Party, dbo.tblPurchaseItem.Qty, dbo.tblPurchaseItem.Free, dbo.tblPurchaseItem.Prate, dbo.tblPurchaseItem.CRate, dbo.tblPurchaseItem.BatchUnique, " &
                                "dbo.tblPurchaseItem.Discount, dbo.tblPurchaseItem.ItemDiscount, dbo.tblPurchaseItem.Rate, dbo.tblPurchaseItem.MRP " &
                                "FROM       dbo.tblPurchase INNER JOIN                            " &
                                " dbo.tblPurchaseItem ON dbo.tblPurchase.InvId = dbo.tblPurchaseItem.InvID"

                ' Voucher types not matched here, or matched by an empty case, keep the unfiltered
                ' purchase query built above.
                Select Case mytrans.MParentVchTypeID
                    Case 2, 4, 90
                        ' Lists the ten most recent purchase rows for this stock line, with ties
                        ' on date ordered by CRate.
                        strsql = "SELECT TOP (10) [InvDate]      ,[Party]      ,[Qty]      ,[Free] ,[Prate] ,[CRate],[BatchUnique],[Discount]      ,[ItemDiscount]      ,[Rate]      ,[MRP] FROM [PurchaseRates] where ItemstockID= " & ItemStockID & " Order by InvDate desc,CRate "

                    Case 1, 3, 18
                        ' Same shape as the purchase query, but read from SaleRates.
                        strsql = "SELECT TOP (10) [InvDate]      ,[Party]      ,[Qty]      ,[Free] ,[Prate] ,[CRate],[BatchUnique],[Discount]      ,[ItemDiscount]      ,[Rate]      ,[MRP] FROM [SaleRates] where ItemstockID= " & ItemStockID & " Order by InvDate desc,CRate "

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

                ' The resulting rows are bound to the previous-rates grid by the shared loader.
                mdlMain.loadcontrol(dgvPreviousRates, strsql, False, False, True, False)


            ElseIf IntFromItemPartyBill012 = 2 Then

                calculateBillProfit()
            End If

        Catch ex As Exception
            ' Any failure in the calculation or the queries is reported, and the panel stays as it
            ' is.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Function

    Private Sub txtRateDiscPer_HideSelectionChanged(sender As Object, e As EventArgs) Handles txtRateDiscPer.HideSelectionChanged

    End Sub


    Private Sub txtRateDiscPer_KeyDown(sender As Object, e As KeyEventArgs) Handles txtRateDiscPer.KeyDown
        Try

            If e.KeyCode = Keys.Enter Then
                ' Only in Enter-key mode 5 does Enter here commit the line. SuppressNavigation
                ' stops the box's own move to the next field before the line is filled and the
                ' search box takes focus.
                If Me.mytrans.intEnterKeyBehavourMode = 5 Then
                    txtRateDiscPer.SuppressNavigation = True
                    btnFill_Click(sender, e)

                    Me.txtSearch.Focus()

                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub


    Private Sub txtRateDiscPer_TextChanged(sender As Object, e As EventArgs) Handles txtRateDiscPer.TextChanged
        On Error Resume Next
        ' Recalculates only while the user is typing in this box, so text set from code, such as
        ' when a row is loaded for editing, does not trigger it.
        If Me.ActiveControl.Name <> txtRateDiscPer.Name Then Exit Sub
        ' The returned total is not used here; the call is made for its effect on the line
        ' amounts.
        Dim NetTotal As Double = calcItemAmount()

    End Sub

    Private Sub txtItemDiscPer_KeyDown(sender As Object, e As KeyEventArgs) Handles txtItemDiscPer.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then

                ' Mirrors the rate-discount box but uses Enter-key mode 7.
                If Me.mytrans.intEnterKeyBehavourMode = 7 Then
                    txtItemDiscPer.SuppressNavigation = True
                    btnFill_Click(sender, e)

                    Me.txtSearch.Focus()

                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub



    Private Sub txtItemDiscPer_TextChanged(sender As Object, e As EventArgs) Handles txtItemDiscPer.TextChanged
        On Error Resume Next
        ' Same guard as the rate-discount box, so only user typing recalculates.
        If Me.ActiveControl.Name <> txtItemDiscPer.Name Then Exit Sub
        Dim NetTotal As Double = calcItemAmount()
    End Sub

    Private Sub DGVItem_CellContentDoubleClick(ByVal sender As Object, e As DataGridViewCellEventArgs) Handles DGVItem.CellContentDoubleClick
        Try
            ' Header clicks have a row index of -1 and are ignored.
            If e.RowIndex < 0 Then Exit Try
            Dim ItemID As Integer = Val(DGVItem.Item(cItemID, e.RowIndex).Value)
            Dim ItemStockid As Integer = Val(DGVItem.Item(CItemCode, e.RowIndex).Tag)

            ' Column 1 opens the item master, column 2 the item analysis, and column 3 the batch
            ' list, all for the row's ItemID.
            Select Case e.ColumnIndex
                Case 1

                    mdlMain.LoadForm("ItemMaster", True, ItemID, False, 0, 0, False, False, Nothing, False, Nothing, "")

                Case 2
                    Dim newfrm As New frmItemAnalysis
                    newfrm.Show()
                    newfrm.Focus()
                    'start of the month
                    newfrm.dtpFromDate.Value = New Date(Year(newfrm.dtpToDate.Value), Month(newfrm.dtpToDate.Value), 1)
                    newfrm.fillItemGrid(ItemID)
                    newfrm.Loadwindow(ItemID, "", 0, "", "", "")

                    newfrm.cboVchtype.Focus()

                Case 3
                    ' The batch window is loaded for this item and then shown modally, so the form
                    ' waits until it closes.
                    frmItemBatch.Loadwindow(True, 0, ItemID)

                    frmItemBatch.ShowDialog()
                    frmItemBatch.Focus()

                Case 4

            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub DGVItem_KeyDown(sender As Object, e As KeyEventArgs) Handles DGVItem.KeyDown
        Try
            ' Enter sends Up then Left, and the IME non-convert key sends Up then Right, moving
            ' the selection with SendKeys.
            If e.KeyCode = Keys.IMENonconvert Then
                SendKeys.Send("{up}")
                SendKeys.Send("{right}")
            ElseIf e.KeyCode = Keys.Enter Then
                SendKeys.Send("{up}")
                SendKeys.Send("{left}")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub DGVItem_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVItem.CellClick
        Try
            ' Clicks on the last grid row and on headers are ignored.
            If DGVItem.Rows.Count - 1 <= e.RowIndex Then Exit Sub
            If e.RowIndex < 0 Then Exit Sub
            If DGVItem.Item(CItemName, e.RowIndex).Value Is Nothing Then Exit Sub
            lblQoh.Text = 0
            lblQoh.BackColor = tlbgrid.BackColor
            If (Val(DGVItem.Rows.Count - 2) < e.RowIndex) Then
                If DGVItem.Item(CItemName, DGVItem.Rows.Count - 1).Value.ToString <> "" Then

                    AddRow(DGVItem)

                    Exit Sub
                End If
            End If
            Dim strval As String = ""


            ' A DBNull cell is set to 0 and then handled as an ordinary value cell.
            If Not IsDBNull(DGVItem.CurrentCell.Value) Then
                strval = DGVItem.CurrentCell.Value
            Else

                DGVItem.CurrentCell.Value = 0
            End If
            If strval = "Yes" Then
                MsgBox(DGVItem.CurrentCell.Tag)
            End If
            ' Removing a row needs confirmation, with No as the default. Totals are then
            ' recomputed, and in edit mode Delete and Cancel are disabled.
            If strval = "Delete" Then

                If MsgBox("Do you want to remove this item '" & DGVItem.Item(CItemCode, e.RowIndex).Value & "'", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then


                    DGVItem.Rows.RemoveAt(e.RowIndex)

                    Call CALCTOTAL()
                    If mytrans.BlnEditMode Then
                        btnDelete.Enabled = False
                        btnCancel.Enabled = False

                    End If

                End If
            ElseIf strval = "Edit" Then
                ' Copies the row back into the entry boxes. Barcode, tax percentage and expiry go
                ' into fixed rows 2, 11 and 3 of column 1 in dgvItemMaster.
                txtItemName.Text = DGVItem.Item(CItemName, e.RowIndex).Value.ToString
                txtQty.Text = DGVItem.Item(cQty, e.RowIndex).Value.ToString
                txtFree.Text = DGVItem.Item(cFree, e.RowIndex).Value.ToString
                txtrate.Text = DGVItem.Item(cRate, e.RowIndex).Value.ToString
                txtRateDiscPer.Text = DGVItem.Item(cRateDiscPer, e.RowIndex).Value.ToString

                txtItemDiscPer.Text = DGVItem.Item(cDiscPer, e.RowIndex).Value.ToString
                txtNetAmount.Text = DGVItem.Item(cNetAmount, e.RowIndex).Value.ToString
                dgvItemMaster.Item(1, 2).Value = DGVItem.Item(cBarCode, e.RowIndex).Value.ToString


                txtNetAmount.Text = DGVItem.Item(cNetAmount, e.RowIndex).Value.ToString
                dgvItemMaster.Item(1, 11).Value = DGVItem.Item(ctaxPer, e.RowIndex).Value.ToString
                dgvItemMaster.Item(1, 3).Value = DGVItem.Item(CExpiry, e.RowIndex).Value.ToString
                Call CALCTOTAL()

            Else

                ' Clicking any other cell reloads details for the stock line whose ID is kept in
                ' the item-code cell's Tag.
                If e.RowIndex >= 0 Then RefilDGVItem(Val(DGVItem.Item(CItemCode, e.RowIndex).Tag))

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Builds an empty row in which object-typed cells hold "" and boolean cells hold False, so
    ''' later reads such as Value.ToString do not meet Nothing.
    ''' </summary>
    Private Sub AddRow(ByVal dgvitem As DataGridView)


        ' Errors are ignored so that a cell whose type cannot be set does not stop the row from
        ' being added.
        On Error Resume Next

        Dim newrow As New DataGridViewRow
        newrow.CreateCells(dgvitem)
        Dim I As Integer
        For I = 0 To newrow.Cells.Count - 1

            If newrow.Cells(I).ValueType.ToString = "System.Object" Then
                newrow.Cells(I).Value = ""
                newrow.Cells(I).Tag = ""
            ElseIf newrow.Cells(I).ValueType.ToString = "System.Boolean" Then
                newrow.Cells(I).Value = False
                newrow.Cells(I).Tag = ""
            End If
        Next

        dgvitem.Rows.Add(newrow)

    End Sub


    ''' <summary>
    ''' Returns a batch code that is not yet used and passes back its numeric ID through
    ''' BatchIDforReturnValue. On error it returns "" and leaves that argument unchanged.
    ''' </summary>
    Private Function GetBatchCode(ByVal ItemID As Long, ByRef BatchIDforReturnValue As Long) As String
        Dim BatchID As Long = 0, StrBatchCode As String = ""

        Try
            Dim oDr As sqlControl = New sqlControl
            ' The next ID is one more than the highest stored. On an empty table the result is
            ' null, so Val gives 0 and the loop below supplies a start.
            oDr.Open("Select Max(BatchID) + 1 as BatchID From tblItemStock ")


            If Not oDr.eof() Then
                BatchID = Val(oDr("BatchID").ToString)
            End If

            ' When batch codes are off, the ID falls back to 1. Otherwise the user is asked for a
            ' start until a positive number is entered; a cancelled prompt gives 0 and asks again.
            Do While BatchID <= 0

                If mdlMain.DCSApp.blnBatchCode = False Then
                    BatchID = 1
                Else
                    BatchID = Val(InputBox("Please enter starting batch id.", "Batch Code", "1"))

                    If BatchID <= 0 Then Continue Do
                End If

            Loop

            If BatchID > 0 Then
                If mdlMain.DCSApp.blnBatchCode = False Then
                    ' When batch codes are off, the code is always "BATCH" plus the item ID. For
                    ' example, item 57 gives "BATCH57", so it is not checked for clashes.
                    StrBatchCode = "BATCH" & Val(ItemID).ToString
                Else
Retry:
                    StrBatchCode = GenerateBatchCode(BatchID)
                    oDr.Close()

                    ' If a non-empty matching code already exists, the ID is increased and the
                    ' code generated again. A prefix "P" at ID 41 tries "P41", then "P42", and so
                    ' on.
                    oDr.Open("Select top 1 isnull(batchcode,'') as batchcode from tblItemStock where batchcode='" & StrBatchCode.Replace("'", "''") & "' ")
                    If oDr.eof Or oDr.RecordCount <= 0 Then

                    ElseIf oDr("batchcode") = "" Then

                    Else
                        BatchID += 1

                        GoTo Retry


                    End If
                End If
            End If
            BatchIDforReturnValue = BatchID
            Return StrBatchCode
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Joins a prefix and the batch ID with surrounding spaces trimmed. The suffix is always empty.
    ''' For example, prefix "ST" with ID 7 gives "ST7".
    ''' </summary>
    Public Function GenerateBatchCode(ByVal BatchID As String) As String
        On Error GoTo L1

        Dim strprefix As String = ""
        ' An empty or "<YEARMONTH>" setting builds a letter from the last two digits of the
        ' current year, then the two-digit month of AppDate. Any other setting is used in upper
        ' case as it stands.
        Select Case mdlMain.DCSApp.StrbatchcodePrefix.ToUpper
            Case "<YEARMONTH>", ""
                Dim convalue As String
                ' Mod binds tighter than +, so the letter is 'A' plus (two-digit year mod 26), and
                ' it wraps back to 'A' every 26 years.
                convalue = 65 + Val(Mid(Now.Year.ToString, Len(Now.Year.ToString) - 1, 2)) Mod 26

                strprefix = Chr(convalue) & Format(Month(mdlMain.DCSApp.AppDate), "00")
            Case Else
                strprefix = mdlMain.DCSApp.StrbatchcodePrefix.ToUpper
        End Select

        Dim suffix As String = ""

        Return Trim(strprefix) & Trim(BatchID) & Trim(suffix)


' Reached on any error, which is shown before "" is returned.
L1:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Return ""

    End Function
    ''' <summary>
    ''' Builds the batch key used to tell stock lines apart for the given batch mode. It returns "0"
    ''' when the MRP or expiry is rejected, and "" for modes not listed.
    ''' </summary>
    Private Function getbatchunique(ByVal batchcode As String, ByVal MRP As Double, ByVal expiry As Date, ByVal BatchMode As String) As String
        Try

            Dim StrBatchUnique As String = ""


            batchcode = mdlMain.GetbatchCodefrombatchMRP(batchcode)
            Select Case BatchMode
                ' Single-barcode modes use the bare batch code with quotes removed.
                Case "Normal Item Single Barcode", "Batch With Single MRP", "BoardRate Product Single Barcode"

                    StrBatchUnique = Replace(batchcode, "'", "")

                Case "Batch With Multi MRP"

                    If MRP = 0 Then
                        MessageBox.Show("Enter MRP", My.Settings.MainProductName, Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return 0
                    End If

                    StrBatchUnique = batchcode.Replace("'", "''") & "@" & Format(MRP, "#0.000")

                Case "Batch With Multi MRP & Expiry"
                    If MRP = 0 Then
                        MessageBox.Show("Enter MRP", My.Settings.MainProductName, Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return 0
                    End If

                    ' An expiry before now is rejected. The date picker is focused if it can take
                    ' focus, and the caller gets "0".
                    If expiry < Now Then
                        MessageBox.Show("Enter a  valid Expiry", My.Settings.MainProductName, Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        If dtpexpiry.Enabled And dtpexpiry.Visible Then dtpexpiry.Focus()
                        expiry = DateAdd(DateInterval.Year, 1, Now)

                        Return 0
                    End If
                    StrBatchUnique = batchcode.Replace("'", "''") & "@" & Format(MRP, "#0.000") & "@" & Date.Parse(expiry).ToString("ddMMyy")

            End Select

            Return StrBatchUnique

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
            Return "0"
        End Try

    End Function

    ''' <summary>
    ''' Returns True with a reason in StrItemName when the code clashes. Any query error also
    ''' returns True, so a failed check blocks the batch rather than letting it through.
    ''' </summary>
    Private Function isDuplicateBatchExists(ByVal strBatchCode As String, ByRef StrItemName As String, ByRef MblnBatchEditMode As Boolean, ByVal ItemID As Integer, ByVal Itemstockgroupid As Long) As Boolean
        Try
            Dim ors As New sqlControl
            isDuplicateBatchExists = False
            StrItemName = ""
            Dim batchCodeFrombatchMRP As String = mdlMain.GetbatchCodefrombatchMRP(strBatchCode)
            ' First check: the batch code, after passing through GetbatchCodefrombatchMRP, used by
            ' any other item.
            ors.Open("Select ItemName from tblitemmaster , tblitemStock where tblitemStock.ItemId =tblitemmaster.ItemId  and  tblitemStock.ItemID <> " & Val(ItemID) & " and tblitemStock.BatchCode = " & "'" & batchCodeFrombatchMRP.Replace("'", "''") & "'")
            If Not ors.eof Then
                StrItemName = ors.fields("ItemName").ToString
                isDuplicateBatchExists = True
                Exit Try
            End If
            Dim str As String = ""
            ' In batch edit mode, the second check skips the current stock group and rows with no
            ' group. Outside edit mode, any row with this exact code counts, including rows of the
            ' same item.
            If MblnBatchEditMode = True Then
                str = " Itemstockgroupid>0 and " & " Itemstockgroupid<>" & Val(Itemstockgroupid) & " and "

            End If
            ors.Open("Select ItemName from tblitemmaster , tblitemStock where tblitemStock.ItemId =tblitemmaster.ItemId  and  " & str & " tblitemStock.BatchCode = " & "'" & strBatchCode.Replace("'", "''") & "'")
            If Not ors.eof Then
                StrItemName = ors.fields("ItemName").ToString & " in another stockgroup "
                isDuplicateBatchExists = True
                Exit Try
            End If
            isDuplicateBatchExists = False
            Exit Try

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            StrItemName = "Some error occurrred on validating batchcode."
            isDuplicateBatchExists = True

        End Try
    End Function

End Class
