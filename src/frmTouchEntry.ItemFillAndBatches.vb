' Looks up one stock batch and loads it into the entry screen: the item detail grid, the rate,
' quantity, discount and quantity-on-hand fields. The search can be by stock ID, item ID, item
' code or batch code. When a code matches more than one stock row, an overlay grid of matching
' batches opens instead, and nothing is loaded. The search box's key handler drives this: Enter
' runs the enter-button handler while the box is disabled, and the down arrow opens the item
' search. FillItem1 and fillBatchSubWindow both read the vwstockQty view. FillItem1 leaves the
' loaded item ID, stock ID and MRP in the Tag properties of txtItemName, txtSearch and txtRate,
' and the focus handler seeds those Tags with 0 when they are empty.
Partial Public Class frmTouchEntry
    Inherits System.Windows.Forms.Form

#Region "Declaration"
    Private Const cIGST As Integer = 20
    Private Const cRateinclusive As Integer = 25
    Private Const CCategoryID As Integer = 38
#End Region

    ''' <summary>
    ''' Only one search key is used, checked in this order: stock ID, then item ID, then item code,
    ''' then batch code. For example, ItemID=7 with Itemstockid=0 and code "A1" queries by ItemID
    ''' and ignores the code. Returns True only when a row is loaded. It returns False when the
    ''' batch picker opens, when nothing matches, or after an exception, which is shown in a message
    ''' box.
    ''' </summary>
    Private Function FillItem1(ByVal SearchStringItemCode As String, ByVal ItemID As Integer, ByVal Itemstockid As Integer, ByVal BatchCode As String) As Boolean
        Try
            If SearchStringItemCode + Itemstockid.ToString + ItemID.ToString + BatchCode.ToString <> "" Then
                Dim mtblitemstock As New sqlControl
                If Itemstockid > 0 Then
                    mtblitemstock.Open("Select * from vwstockQty where ItemstockID=" & Itemstockid & "")
                ElseIf ItemID > 0 Then
                    mtblitemstock.Open("Select * from vwstockQty where ItemID=" & ItemID & "")
                ElseIf SearchStringItemCode.Trim <> "" Then
                    ' Apostrophes in the code are doubled so they stay inside the quoted SQL
                    ' literal.
                    mtblitemstock.Open("Select * from vwstockQty where ItemCode='" & SearchStringItemCode.ToString.Replace("'", "''") & "'")
                    ' Several stock rows share this item code, so the user picks one in the batch
                    ' overlay. The method returns before the grid is cleared, so the previous
                    ' item's rows stay visible.
                    If mtblitemstock.RecordCount > 1 Then
                        fillBatchSubWindow("", SearchStringItemCode.ToString)
                        Return False
                    End If
                ElseIf BatchCode.Trim <> "" Then
                    ' A batch code containing "@" is matched against BatchUnique; any other code
                    ' is matched against the plain BatchCode column.
                    If InStr(BatchCode.ToString, "@") > 0 Then
                        mtblitemstock.Open("Select * from vwstockQty where BatchUnique='" & BatchCode.ToString.Replace("'", "''") & "'")
                    Else
                        mtblitemstock.Open("Select * from vwstockQty where BatchCode='" & BatchCode.ToString.Replace("'", "''") & "'")
                    End If
                    ' Duplicate batch codes open the picker filtered by batch code, with the item
                    ' code left empty.
                    If mtblitemstock.RecordCount > 1 Then
                        fillBatchSubWindow(BatchCode.ToString, "")
                        Return False
                    End If
                End If

                ' The grid is cleared only after the ambiguous-match returns above, so opening the
                ' picker never wipes the current item's details.
                dgvItemMaster.Rows.Clear()
                Dim cmdsrate As New sqlControl

                If Not mtblitemstock.eof Then
                    ' Each grid row holds display text in the first column and the raw value in
                    ' the second. The first three rows repeat name, code and batch unique in both
                    ' columns.
                    dgvItemMaster.Rows.Add(New Object() {mtblitemstock.Item("ItemName"), mtblitemstock.Item("ItemName")})
                    dgvItemMaster.Rows.Add(New Object() {mtblitemstock.Item("Itemcode"), mtblitemstock.Item("Itemcode")})
                    dgvItemMaster.Rows.Add(New Object() {mtblitemstock.Item("BatchUnique"), mtblitemstock.Item("BatchUnique")})

                    ' The expiry row is added only when BlnExpiry is 1 and ExpiryDate parses as a
                    ' date. Otherwise a fixed placeholder row is added, so the later rows keep
                    ' their positions.
                    If Val(mtblitemstock.Item("BlnExpiry")) = 1 And IsDate(mtblitemstock.Item("ExpiryDate")) Then
                        dgvItemMaster.Rows.Add(New Object() {"Expiry" & FormatDateTime(CDate(mtblitemstock.Item("ExpiryDate")), DateFormat.ShortDate), FormatDateTime(CDate(mtblitemstock.Item("ExpiryDate")), DateFormat.ShortDate)})
                    Else
                        dgvItemMaster.Rows.Add(New Object() {"20-Jun-2025", "20-Jun-2025"})
                    End If
                    ' Starts at the stock row's MRP and is replaced by the board-rate MRP in the
                    ' board-rate branch.
                    Dim dblRateForTag As Double = mtblitemstock.Item("MRP")
                    ' Voucher types 1, 3, 5, 14 and 18 add a sales-rate row; types 2, 4, 6 and 15
                    ' add a purchase-rate row; any other type adds no rate row.
                    Select Case MParentVchTypeID
                        Case 1, 3, 5, 14, 18
                            ' For items that are not single-barcode board-rate items, rates come
                            ' straight from the stock row.
                            If mtblitemstock.Item("batchmode") <> "BoardRate Product Single Barcode" Then
                                ' The selected price list's ItemData, 1 to 5, picks which Srate
                                ' column fills txtRate, but the grid row always shows Srate1. For
                                ' example, list 3 puts Srate3 in txtRate and Srate1 in the grid.
                                ' Any other value adds no rate row and leaves txtRate unchanged.
                                Select Case cmbPriceList.ItemData(cmbPriceList.SelectedIndex).ToString
                                    Case 1
                                        txtRate.Text = mtblitemstock.Item("Srate1").ToString
                                        dgvItemMaster.Rows.Add(New Object() {"SRate" & FormatAmt(Val(mtblitemstock.Item("Srate1")), DCSApp.Gdecimal), Val(mtblitemstock.Item("Srate1"))})
                                    Case 2
                                        txtRate.Text = mtblitemstock.Item("Srate2")
                                        dgvItemMaster.Rows.Add(New Object() {"SRate" & FormatAmt(Val(mtblitemstock.Item("Srate1")), DCSApp.Gdecimal), Val(mtblitemstock.Item("Srate1"))})
                                    Case 3
                                        txtRate.Text = mtblitemstock.Item("Srate3")
                                        dgvItemMaster.Rows.Add(New Object() {"SRate" & FormatAmt(Val(mtblitemstock.Item("Srate1")), DCSApp.Gdecimal), Val(mtblitemstock.Item("Srate1"))})
                                    Case 4
                                        txtRate.Text = mtblitemstock.Item("Srate4")
                                        dgvItemMaster.Rows.Add(New Object() {"SRate" & FormatAmt(Val(mtblitemstock.Item("Srate1")), DCSApp.Gdecimal), Val(mtblitemstock.Item("Srate1"))})
                                    Case 5
                                        txtRate.Text = mtblitemstock.Item("Srate5")
                                        dgvItemMaster.Rows.Add(New Object() {"SRate" & FormatAmt(Val(mtblitemstock.Item("Srate1")), DCSApp.Gdecimal), Val(mtblitemstock.Item("Srate1"))})
                                End Select
                            ElseIf mtblitemstock.Item("batchmode") = "BoardRate Product Single Barcode" Then
                                Dim BlnComputed As Boolean = True
                                ' For this stock row's batch, each rate is taken from the newest
                                ' vwboardratenew row for cost centre 1, ordered by invdate and
                                ' then invid, both descending. A missing rate becomes 0. Only
                                ' active items whose BatchMode starts with "BoardRate Product" are
                                ' returned.
                                cmdsrate.Open(" Select tblitemmaster.ItemID,ItemCode,ItemName, tblItemStock.BATCHUNIQUE,PluNo as UPAC , isnull((Select top 1 mrp from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate desc, pit.invid desc ),0) as MRP, isnull( (Select top 1 Srate1 from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate desc, pit.invid desc ),0) as SRATE1,  isnull((Select top 1 Srate2 from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate desc, pit.invid desc ),0) as SRATE2,   isnull((Select top 1 Srate3 from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE   and pit.CCId = 1 order by pit.invdate desc, pit.invid desc ),0) as SRATE3,  isnull((Select top 1 SRATE4 from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate desc, pit.invid desc ),0) as SRATE4,  isnull((Select top 1 SRATE5 from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate desc, pit.invid desc ),0) as SRATE5 from tblitemmaster inner join tblitemstock on tblitemstock.ItemId =tblitemmaster.ItemId  where tblitemmaster.ActiveStatus = 1  and tblItemMaster.BatchMode like 'BoardRate Product%' AND tblItemStock.ItemStockID = " & mtblitemstock.Item("ItemStockID"))

                                ' When the board-rate query returns no row, no rate row is added
                                ' and txtRate keeps its earlier text.
                                If Not cmdsrate.eof Then
                                    dblRateForTag = cmdsrate.Item("MRP")
                                    Select Case cmbPriceList.ItemData(cmbPriceList.SelectedIndex).ToString
                                        Case 1
                                            txtRate.Text = cmdsrate.Item("Srate1").ToString
                                            dgvItemMaster.Rows.Add(New Object() {"SRate" & FormatAmt(Val(cmdsrate.Item("Srate1")), DCSApp.Gdecimal), Val(cmdsrate.Item("Srate1"))})
                                        Case 2
                                            txtRate.Text = cmdsrate.Item("Srate2")
                                            dgvItemMaster.Rows.Add(New Object() {"SRate" & FormatAmt(Val(cmdsrate.Item("Srate1")), DCSApp.Gdecimal), Val(cmdsrate.Item("Srate1"))})
                                        Case 3
                                            txtRate.Text = cmdsrate.Item("Srate3")
                                            dgvItemMaster.Rows.Add(New Object() {"SRate" & FormatAmt(Val(cmdsrate.Item("Srate1")), DCSApp.Gdecimal), Val(cmdsrate.Item("Srate1"))})
                                        Case 4
                                            txtRate.Text = cmdsrate.Item("Srate4")
                                            dgvItemMaster.Rows.Add(New Object() {"SRate" & FormatAmt(Val(cmdsrate.Item("Srate1")), DCSApp.Gdecimal), Val(cmdsrate.Item("Srate1"))})
                                        Case 5
                                            txtRate.Text = cmdsrate.Item("Srate5")
                                            dgvItemMaster.Rows.Add(New Object() {"SRate" & FormatAmt(Val(cmdsrate.Item("Srate1")), DCSApp.Gdecimal), Val(cmdsrate.Item("Srate1"))})
                                    End Select
                                End If
                            End If

                        Case 2, 4, 6, 15
                            ' The text box rate uses an empty format argument, while the grid row
                            ' uses the application's decimal setting.
                            txtRate.Text = FormatAmt(Val(mtblitemstock.Item("Prate").ToString), "")
                            dgvItemMaster.Rows.Add(New Object() {"Prate" & FormatAmt(Val(mtblitemstock.Item("Prate")), DCSApp.Gdecimal), Val(mtblitemstock.Item("Prate"))})
                        Case Else
                    End Select

                    dgvItemMaster.Rows.Add(New Object() {"MRP" & FormatAmt(Val(mtblitemstock.Item("MRP")), DCSApp.Gdecimal), Val(mtblitemstock.Item("MRP"))})
                    dgvItemMaster.Rows.Add(New Object() {"Unit " & mtblitemstock.Item("Unit1"), mtblitemstock.Item("Unit1")})
                    ' Tax mode 0 shows zero tax, 1 shows the VAT column and 2 shows IGSTTaxPer.
                    ' Any other mode adds "Tax%NA" with a value of 0.
                    If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 0 Then
                        dgvItemMaster.Rows.Add(New Object() {"Tax%" & 0, 0})
                    ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 1 Then
                        dgvItemMaster.Rows.Add(New Object() {"Tax%" & FormatAmt(Val(Val(mtblitemstock.Item("VAT"))), DCSApp.Gdecimal), mtblitemstock.Item("VAT")})
                    ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then
                        dgvItemMaster.Rows.Add(New Object() {"Tax%" & FormatAmt(Val(Val(mtblitemstock.Item("IGSTTaxPer"))), DCSApp.Gdecimal), mtblitemstock.Item("IGSTTaxPer")})
                    Else
                        dgvItemMaster.Rows.Add(New Object() {"Tax%NA", 0})
                    End If
                    ' Sales-type vouchers, including type 44, show the sales rate-inclusive flag.
                    ' Every other type, whether listed or not, shows the purchase rate-inclusive
                    ' flag.
                    Select Case mytrans.MParentVchTypeID
                        Case 1, 3, 5, 14, 18, 44
                            dgvItemMaster.Rows.Add(New Object() {"SRI:" & FormatAmt(Val(Val(mtblitemstock.Item("RateInclusive"))), DCSApp.Gdecimal), mtblitemstock.Item("RateInclusive")})
                        Case 2, 4, 6, 15, 1005
                            dgvItemMaster.Rows.Add(New Object() {"PRI:" & FormatAmt(Val(Val(mtblitemstock.Item("RateInclusivePurchase"))), DCSApp.Gdecimal), mtblitemstock.Item("RateInclusivePurchase")})
                        Case Else
                            dgvItemMaster.Rows.Add(New Object() {"PRI:" & FormatAmt(Val(Val(mtblitemstock.Item("RateInclusivePurchase"))), DCSApp.Gdecimal), mtblitemstock.Item("RateInclusivePurchase")})

                    End Select
                    dgvItemMaster.Rows.Add(New Object() {"CRATE" & FormatAmt(Val(mtblitemstock.Item("CRate")), DCSApp.Gdecimal), mtblitemstock.Item("CRate")})
                    dgvItemMaster.Rows.Add(New Object() {"PRATE" & FormatAmt(Val(mtblitemstock.Item("PRate")), DCSApp.Gdecimal), mtblitemstock.Item("PRate")})
                    dgvItemMaster.Rows.Add(New Object() {"UnitID" & FormatAmt(Val(mtblitemstock.Item("UNITID")), DCSApp.Gdecimal), mtblitemstock.Item("UNITID")})
                    dgvItemMaster.Rows.Add(New Object() {"CessPer" & FormatAmt(Val(mtblitemstock.Item("CessPer")), DCSApp.Gdecimal), mtblitemstock.Item("CessPer")})
                    dgvItemMaster.Rows.Add(New Object() {"ComCessQty" & FormatAmt(Val(mtblitemstock.Item("CompCessQty")), DCSApp.Gdecimal), mtblitemstock.Item("CompCessQty")})
                    ' Rows are hidden by position. With a rate row present, indexes 9 to 11 are
                    ' CRATE, PRATE and UnitID. When no rate row was added, those indexes fall one
                    ' row earlier, on PRATE, UnitID and CessPer.
                    dgvItemMaster.Rows(11).Visible = False
                    dgvItemMaster.Rows(10).Visible = False
                    dgvItemMaster.Rows(9).Visible = False
                    ' The search box shows the batch unique code, and the Tags keep the loaded
                    ' item ID, stock ID and MRP for later steps.
                    txtSearch.Text = mtblitemstock.Item("BATCHUNIQUE")
                    txtItemName.Tag = mtblitemstock.Item("ItemID")
                    txtSearch.Tag = mtblitemstock.Item("itemstockID")
                    txtRate.Tag = mtblitemstock.Item("MRP")
                    ' IntFillItemDiscountNonePMC picks the discount source. 0 forces 0, and 1, 2
                    ' or 3 copy IPGDiscPer, ImanDiscPer or iCatDiscPer. A null column or any other
                    ' setting leaves the previous discount text in place.
                    If mytrans.IntFillItemDiscountNonePMC = 0 Then
                        txtItemDiscPer.Text = 0
                    ElseIf mytrans.IntFillItemDiscountNonePMC = 1 Then
                        If Not IsDBNull(mtblitemstock.Item("IPGDiscPer")) Then
                            txtItemDiscPer.Text = mtblitemstock.Item("IPGDiscPer")
                        End If
                    ElseIf mytrans.IntFillItemDiscountNonePMC = 2 Then
                        If Not IsDBNull(mtblitemstock.Item("ImanDiscPer")) Then
                            txtItemDiscPer.Text = mtblitemstock.Item("ImanDiscPer")
                        End If
                    ElseIf mytrans.IntFillItemDiscountNonePMC = 3 Then
                        If Not IsDBNull(mtblitemstock.Item("iCatDiscPer")) Then
                            txtItemDiscPer.Text = mtblitemstock.Item("iCatDiscPer")
                        End If
                    End If
                    ' Quantity defaults to 1 unless the weighing machine is enabled and has a
                    ' positive reading, which is then used.
                    If mytrans.WM_BlnWeighingMachineEnabled Then
                        If Me.MdblWeighingmachineValue > 0 Then
                            TXTqTY.Text = Me.MdblWeighingmachineValue
                        Else
                            TXTqTY.Text = 1
                        End If

                    Else
                        TXTqTY.Text = 1
                    End If

                    ' The label is first reset to "##" with Tag 0, so a new item never shows the
                    ' previous item's stock.
                    lblQoh.BackColor = Color.Black
                    lblQoh.ForeColor = Color.LightGoldenrodYellow
                    lblQoh.Text = "QOH :" & "##"
                    lblQoh.Tag = 0
                    If Not IsDBNull(mtblitemstock.Item("Qty")) Then
                        ' Product type 0 shows the formatted stock with its unit and stores the
                        ' same formatted number in Tag. Any other type keeps "##" as text and sets
                        ' Tag to 100000.
                        If Val(mtblitemstock.Item("productTYpeID")) = 0 Then
                            lblQoh.Text = "QOH : " & Format(Val(mtblitemstock.Item("Qty")), DCSApp.GBizQty) & " " & mtblitemstock.Item("UnitNAme")
                            lblQoh.Tag = Format(Val(mtblitemstock.Item("Qty")), DCSApp.GBizQty)
                        Else
                            lblQoh.Tag = 100000
                        End If

                    Else
                        ' When Qty is null, Tag holds the label text "QOH :##" rather than a
                        ' number.
                        lblQoh.Text = "QOH :" & "##"
                        lblQoh.Tag = lblQoh.Text
                    End If
                    ' With cost centres enabled, this block runs after the one above and overrides
                    ' its label values. For a product type other than 0, both text and Tag become
                    ' 1000000.
                    If DCSApp.BlnCostCentre Then
                        If Val(mtblitemstock.Item("productTYpeID")) = 0 Then
                            lblQoh.Text = getQtyCCIDwise(Val(Itemstockid), cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex))
                            lblQoh.Text = lblQoh.Tag

                        Else
                            lblQoh.Text = 1000000
                            lblQoh.Tag = 1000000
                        End If
                    End If
                    txtItemName.Text = mtblitemstock.Item("ItemName")
                    ' The return value is set before calcItemAmount runs, so the recalculation
                    ' sees the rate and quantity just loaded. Exit Function then skips the final
                    ' Return False.
                    FillItem1 = True
                    calcItemAmount()
                    Exit Function
                End If

            End If
        Catch ex As Exception
            ' Any error is shown as a message, and execution falls through to return False.
            MsgBox(ex.Message)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Lists active batches for a batch code or an item code, binds them to DGVBatch and shows
    ''' batchDisplay as an overlay at the form's top-left, sized from dgvItem. When a batch code is
    ''' given, it takes precedence over the item code.
    ''' </summary>
    Private Sub fillBatchSubWindow(ByVal BatchCode As String, Optional ByVal ItemCode As String = "")
        Try
            Dim dtb As New sqlControl
            Dim Qrytxt As String = ""
            Dim ZeroQty As String = ""
            ' When the setting is on, the " and Qty>0 " filter is appended to either query, so
            ' out-of-stock batches are left out.
            If mytrans.BlnHideZeroQtyFromVirtuaSearch = True Then
                ZeroQty = " and Qty>0 "
            End If

            If BatchCode <> "" Then
                Qrytxt = " SELECT ItemStockID,ItemCode,ItemName,BatchCode,Unit1,ExpiryDate,MRP,Qty FROM vwstockqty  " &
                         "where activestatus =1 and StockActiveStatus=1 and BatchCode='" & BatchCode.Replace("'", "''") & "'" & ZeroQty

            Else
                Qrytxt = " SELECT ItemStockID,ItemCode,ItemName,BatchCode,Unit1,ExpiryDate,MRP,Qty FROM vwstockqty  " &
                           " where activestatus =1 and StockActiveStatus=1 and ItemCode='" & ItemCode.Replace("'", "''") & "'" & ZeroQty
            End If
            dtb.Open(Qrytxt)

            ' Following the SELECT order, column 0 is ItemStockID and column 1, ItemCode, is
            ' hidden. Inserting at index 8 puts the button column after Qty.
            DGVBatch.DataSource = dtb.bsData
            DGVBatch.Columns(1).Visible = False
            batchDisplay.Width = dgvItem.Width + 20
            batchDisplay.Height = dgvItem.Height
            ' A new button column is built on each call, but it is inserted only while
            ' DGVBatch.Tag is not "1". Setting the Tag to "1" afterwards keeps repeated calls from
            ' adding a second Enter column.
            Dim Enter As New DataGridViewButtonColumn
            Enter.HeaderText = "Enter"
            Enter.Width = 48
            Enter.Name = "ButtonColumn"
            Enter.UseColumnTextForButtonValue = True
            Enter.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Enter.FlatStyle = System.Windows.Forms.FlatStyle.Standard
            Enter.CellTemplate.Style.BackColor = Color.Red
            Enter.Text = "Enter"

            ' A Tag of Nothing compares as unequal to "1" here, so the first call always inserts
            ' the column.
            If DGVBatch.Tag <> "1" Then
                DGVBatch.Columns.Insert(8, Enter)
            End If

            DGVBatch.Tag = "1"
            DGVBatch.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
            DGVBatch.Focus()
            With DGVBatch.RowTemplate
                .MinimumHeight = 25
            End With
            DGVBatch.Columns(1).Visible = False
            batchDisplay.Left = 0
            batchDisplay.Top = 0
            batchDisplay.Visible = True
            batchDisplay.BringToFront()

            DGVBatch.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Makes both Tags hold 0 instead of Nothing before entry starts, so later reads of them find a
    ''' value.
    ''' </summary>
    Private Sub txtSearch_GotFocus(sender As Object, e As EventArgs) Handles txtSearch.GotFocus
        Try
            If txtItemName.Tag Is Nothing Then
                txtItemName.Tag = 0
            End If
            If txtSearch.Tag Is Nothing Then
                txtSearch.Tag = 0
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' F3 starts a new entry. The down arrow opens the item search, except when a QR code string is
    ''' configured and the search text already contains its split character.
    ''' </summary>
    Public Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.F3 Then
            btnNew_Click(sender, e)
        ElseIf e.KeyCode = Keys.Down Then
            If mytrans.QRCodeString = "" Then
                btnItemSearch_Click(Nothing, Nothing)
            Else
                If InStr(txtSearch.Text, mytrans.QRCodeSplitChar) = 0 Then
                    btnItemSearch_Click(Nothing, Nothing)
                End If
            End If
        End If
        ' Enter is handled only when the active search mode is BATCHCODE or ITEMCODE, compared
        ' case-insensitively. The up and down arrows (38 and Down) are ignored in this block.
        Select Case lblActiveSearh.Text.ToUpper
            Case "BATCHCODE", "ITEMCODE"
                If e.KeyValue = Keys.Down Or e.KeyValue = 38 Then

                ElseIf e.KeyCode = Keys.Enter Then
                    ' The box stays disabled while Enter_Click runs, and DoEvents lets that
                    ' disabled state take effect first. Afterwards the on-screen keyboard is
                    ' hidden, the box is re-enabled and focus returns to it for the next scan.
                    txtSearch.Enabled = False
                    Application.DoEvents()
                    Enter_Click(btnEnter, e)
                    hideOSK()
                    txtSearch.Enabled = True
                    Application.DoEvents()
                    txtSearch.Focus()
                    Application.DoEvents()
                End If

            Case Else
                Exit Select
        End Select

    End Sub
End Class
