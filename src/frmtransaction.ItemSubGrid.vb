' Fills the transaction form's small item-detail grid and its batch picker from stock views.
' RefilDGVItem reads one stock row by ItemStockID into the form-level recordset rs. It then writes
' label/value pairs into rows 0 to 18 of dgvItemMaster through AddToSubGrid, picking rates, tax
' and cess by voucher type, tax mode and party details. fillBatchSubWindow binds the matching
' stock batches to DGVBatch, adds an Enter button column once, and shows the batch panel centred
' on the form. Both rely on form state: voucher type fields, the tax-mode combo and the grids'
' existing rows.
Imports System.Windows.Forms
Imports System.Drawing
#Disable Warning IDE1006 ' Naming Styles

Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form
#Enable Warning IDE1006 ' Naming Styles

    ''' <summary>
    ''' Added to DGVItem's width when fillBatchSubWindow sizes the batch panel.
    ''' </summary>
    Private Const cIGST As Integer = 20
    Private Const cRateinclusive As Integer = 25

    ''' <summary>
    ''' Column 0 holds the display label and column 1 the raw value. An empty label leaves column 0
    ''' as it was, while column 1 is always overwritten. Any failure, such as a row index the grid
    ''' lacks, is swallowed and only shown as a message box.
    ''' </summary>
    Private Function AddToSubGrid(ByVal RowIndex As Integer, ByVal FirstValue As String, ByVal SecondValue As String)
        Try
            If FirstValue <> "" Then
                Me.dgvItemMaster.Item(0, RowIndex).Value = FirstValue
            End If
            Me.dgvItemMaster.Item(1, RowIndex).Value = SecondValue
        Catch ex As Exception
            MsgBox("Item not added to sub grid.", , "AddToSubGrid")
        End Try

    End Function

    ''' <summary>
    ''' Returns False on every path, so callers learn nothing from the result. Its work is the side
    ''' effect on dgvItemMaster and lblQoh. The quantity label is reset to 0 with the toolbar colour
    ''' first, so it never keeps the last item's quantity.
    ''' </summary>
    Private Function RefilDGVItem(ByVal Itemstockid As Integer) As Boolean

        Try

            Dim Srate1, taxPerc As Double
            Srate1 = 0
            taxPerc = 0
            Dim BoardRate As Long = 1000
            lblQoh.BackColor = tlbgrid.BackColor
            lblQoh.Text = 0
            ' The stock query runs only for a positive Itemstockid. Otherwise the eof check below
            ' reads rs as it stands.
            If Itemstockid > 0 Then
                rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemstockID=" & Itemstockid & "")
            End If

            InitSmallGrid()
            Dim rs1 As sqlControl = New sqlControl

            If Not rs.eof Then
                AddToSubGrid(0, rs.Item("ItemName"), rs.Item("ItemName"))


                ' Quantity on hand is shown only when productTYpeID is 0 and Qty is not null. A
                ' negative value turns the label pale violet red.
                If Val(rs.Item("productTYpeID")) = 0 AndAlso IsDBNull(rs.Item("Qty")) = False Then
                    lblQoh.Text = Val(rs.Item("Qty"))
                End If
                If Val(lblQoh.Text) < 0 Then
                    lblQoh.BackColor = Color.PaleVioletRed
                Else
                    lblQoh.BackColor = tlbgrid.BackColor
                End If
                AddToSubGrid(1, rs.Item("Itemcode"), rs.Item("Itemcode"))
                AddToSubGrid(2, rs.Item("BatchUnique"), rs.Item("BatchUnique"))
                ' Row 3 always gets an "Expiry" label, with the short date appended whenever
                ' ExpiryDate parses as a date. The value column falls back to a fixed literal when
                ' there is no date.
                If Val(rs.Item("BlnExpiry")) = 1 And IsDate(rs.Item("ExpiryDate")) Then
                    AddToSubGrid(3, "Expiry" & FormatDateTime(CDate(rs.Item("ExpiryDate")), DateFormat.ShortDate), FormatDateTime(CDate(rs.Item("ExpiryDate")), DateFormat.ShortDate))
                Else
                    AddToSubGrid(3, "Expiry" & If(IsDate(rs.Item("ExpiryDate")), FormatDateTime(rs.Item("ExpiryDate"), DateFormat.ShortDate), ""), If(IsDate(rs.Item("ExpiryDate")), FormatDateTime(rs.Item("ExpiryDate"), DateFormat.ShortDate), "20-Jun-2025"))

                End If
                ' Kept as a variable because a board-rate product can replace it with the newest
                ' board-rate MRP before row 6 is written.
                Dim Mrp As Double = rs.Item("MRP")
                ' Row 4 gets the sale rate for the listed voucher types and the purchase rate for
                ' type 90. Any other type leaves row 4 untouched.
                Select Case MParentVchTypeID
                    Case 1 To 6, 14 To 16, 18, 1005
                        ' Only batch mode "BoardRate Product Single Barcode" reads rates from the
                        ' board-rate query. Every other mode uses the stock row's Srate1.
                        If rs.Item("batchmode") <> "BoardRate Product Single Barcode" Then
                            AddToSubGrid(4, "SRate" & FormatAmt(Val(rs.Item("Srate1")), mdlMain.DCSApp.Gdecimal), Val(rs.Item("Srate1")))
                        Else
                            If rs.Item("batchmode") = "BoardRate Product Single Barcode" Then
                                Dim blnBoardRatereco As Boolean = True
                                ' Takes the newest board-rate entry for this batch at CCId 1,
                                ' ordered by invdate and then invid, with isnull giving the stock
                                ' row's own MRP and sale rate when there is none. If the query
                                ' returns no row, row 4 is not written and Mrp keeps the stock value.
                                rs1.Open(" Select tblitemmaster.ItemID,ItemCode,ItemName, tblItemStock.BATCHUNIQUE,PluNo as UPAC , " &
                                    " isnull((Select top 1 mrp from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate desc, pit.invid desc  ),tblItemStock.MRP) as MRP, " &
                                    " isnull( (Select top 1 Srate1 from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate desc, pit.invid desc ),tblItemStock.Srate1) as SRATE1, " &
                                    " isnull((Select top 1 Srate2 from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate desc, pit.invid desc  ),0) as SRATE2,  " &
                                    "  isnull((Select top 1 Srate3 from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE   and pit.CCId = 1 order by pit.invdate desc, pit.invid desc  ),0) as SRATE3, " &
                                    " isnull((Select top 1 SRATE4 from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate desc, pit.invid desc  ),0) as SRATE4, " &
                                    " isnull((Select top 1 SRATE5 from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate desc, pit.invid desc  ),0) as SRATE5 from " &
                                    " tblitemmaster inner join tblitemstock on tblitemstock.ItemId =tblitemmaster.ItemId  where tblitemmaster.ActiveStatus = 1  and tblItemMaster.BatchMode like 'BoardRate Product%' AND tblItemStock.ItemStockID = " & rs.Item("ItemStockID"))
                                If Not rs1.eof Then
                                    Mrp = rs1("MRP")
                                    AddToSubGrid(4, "SRate" & FormatAmt(Val(rs1.Item("Srate1")), mdlMain.DCSApp.Gdecimal), Val(rs1.Item("Srate1")))
                                End If

                            End If

                        End If
                    Case 90
                        AddToSubGrid(4, "Prate" & FormatAmt(Val(rs.Item("Prate")), mdlMain.DCSApp.Gdecimal), Val(rs.Item("Prate")))

                End Select
                ' ARATE shows PRate as is when the purchase rate already includes tax. Otherwise
                ' tax is added on top: PRate 100 with igsttaxper 18 gives 100 + 100*18/100 = 118.
                If Val(rs.Item("rateinclusivepurchase") & "") = 1 Then
                    AddToSubGrid(5, "ARATE" & FormatAmt(Val(rs.Item("PRate")), mdlMain.DCSApp.Gdecimal), FormatAmt(Val(rs.Item("PRate")), mdlMain.DCSApp.Gdecimal))
                Else
                    AddToSubGrid(5, "ARATE" & FormatAmt(Val(rs.Item("PRate")) + Val(rs.Item("PRate")) * Val(rs.Item("igsttaxper")) / 100, mdlMain.DCSApp.Gdecimal), FormatAmt(Val(rs.Item("PRate")) + Val(rs.Item("PRate")) * Val(rs.Item("igsttaxper")) / 100, mdlMain.DCSApp.Gdecimal))
                End If
                AddToSubGrid(6, "MRP" & FormatAmt(Val(Mrp), mdlMain.DCSApp.Gdecimal), Val(Mrp))

                AddToSubGrid(7, "Unit " & rs.Item("Unit1"), rs.Item("Unit1"))
                ' The tax mode comes from the combo's item data for the selected entry. Mode 0
                ' shows "Tax%NA", and mode 1 takes the rate typed in txtTaxPer.
                If CDbl(Me.cmbTaxMode.ItemDataString(Me.cmbTaxMode.SelectedIndex)) = 0 Then
                    AddToSubGrid(8, "Tax%NA", 0)

                ElseIf CDbl(Me.cmbTaxMode.ItemDataString(Me.cmbTaxMode.SelectedIndex)) = 1 Then
                    AddToSubGrid(8, "Tax%" & FormatAmt(Val(Me.txtTaxPer.Text), mdlMain.DCSApp.Gdecimal), Val(Me.txtTaxPer.Text))
                ElseIf CDbl(Me.cmbTaxMode.ItemDataString(Me.cmbTaxMode.SelectedIndex)) = 2 Then

                    ' Tax mode 2 uses the item's own rate. When NoofTaxClass is above 1, the rate
                    ' is computed by dbo.GetTaxPer for the voucher date, falling back to the stock
                    ' row's IGSTTaxPer if that query returns nothing.
                    Dim TaxPer As Double
                    If Val(rs.Item("NoofTaxClass")) > 1 Then

                        Dim rs2 As sqlControl = New sqlControl
                        rs2.Open("Select itemID ,dbo.GetTaxPer(" & Val(rs.Item("ItemID")) & ",'" & Format(Me.dtpVchDate.Value, "dd/MMM/yyy") & "') as IGSTTaxPer from tblitemmaster where ItemID=" & rs.Item("ItemID"))

                        If rs2.eof = False Then
                            TaxPer = FormatAmt(Val(Val(rs2.Item("IGSTTaxPer"))), mdlMain.DCSApp.Gdecimal)
                        Else
                            TaxPer = FormatAmt(Val(Val(rs.Item("IGSTTaxPer"))), mdlMain.DCSApp.Gdecimal)
                        End If
                    Else
                        TaxPer = FormatAmt(Val(Val(rs.Item("IGSTTaxPer"))), mdlMain.DCSApp.Gdecimal)
                    End If
                    AddToSubGrid(8, "Tax%" & FormatAmt(Val(TaxPer), mdlMain.DCSApp.Gdecimal), Val(TaxPer))
                Else
                    ' Any other tax mode shows "Tax%NA" and also clears txtTaxPer to 0.
                    AddToSubGrid(8, "Tax%NA", 0)
                    txtTaxPer.Text = 0
                End If

                ' Row 9 shows the sale-side inclusive flag (SRI) for sale-type vouchers. Every
                ' other type, listed or not, shows the purchase-side flag (PRI).
                Select Case mytrans.MParentVchTypeID
                    Case 1, 3, 5, 14, 18
                        AddToSubGrid(9, "SRI:" & FormatAmt(Val(Val(rs.Item("RateInclusive"))), mdlMain.DCSApp.Gdecimal), rs.Item("RateInclusive"))

                    Case 2, 4, 6, 15, 16, 90, 1005
                        AddToSubGrid(9, "PRI:" & FormatAmt(Val(Val(rs.Item("RateInclusivePurchase"))), mdlMain.DCSApp.Gdecimal), rs.Item("RateInclusivePurchase"))
                    Case Else
                        AddToSubGrid(9, "PRI:" & FormatAmt(Val(Val(rs.Item("RateInclusivePurchase"))), mdlMain.DCSApp.Gdecimal), rs.Item("RateInclusivePurchase"))

                End Select
                AddToSubGrid(10, "CRATE" & FormatAmt(Val(rs.Item("CRate")), mdlMain.DCSApp.Gdecimal), rs.Item("CRate"))
                AddToSubGrid(11, "PRATE" & FormatAmt(Val(rs.Item("PRate")), mdlMain.DCSApp.Gdecimal), rs.Item("PRate"))
                AddToSubGrid(12, "UnitID" & FormatAmt(Val(rs.Item("UNITID")), mdlMain.DCSApp.Gdecimal), rs.Item("UNITID"))
                ' Cess and compound cess quantity carry item values only under tax mode 2.
                ' Otherwise both rows hold 0.
                If CDbl(Me.cmbTaxMode.ItemDataString(Me.cmbTaxMode.SelectedIndex)) = 2 Then
                    AddToSubGrid(13, "CessPer" & FormatAmt(Val(rs.Item("CessPer")), mdlMain.DCSApp.Gdecimal), rs.Item("CessPer"))
                    AddToSubGrid(14, "ComCessQty" & FormatAmt(Val(rs.Item("CompCessQty")), mdlMain.DCSApp.Gdecimal), rs.Item("CompCessQty"))
                Else
                    AddToSubGrid(13, "CessPer:00", 0)
                    AddToSubGrid(14, "ComCessQty:00", 0)
                End If



                AddToSubGrid(15, "AgentCom:" & FormatAmt(Val(rs.Item("agentCommPer")), mdlMain.DCSApp.Gdecimal), rs.Item("agentCommPer"))
                AddToSubGrid(16, "Coolie:" & FormatAmt(Val(rs.Item("Coolie")), mdlMain.DCSApp.Gdecimal), rs.Item("Coolie"))
                ' Flood cess is filled only when all of these hold: parent voucher type 1 or 3, a
                ' GST number shorter than 5 characters, state code item data 32, and tax mode 2.
                ' Otherwise the row holds 0.
                If (mytrans.MParentVchTypeID = 1 Or mytrans.MParentVchTypeID = 3) And txtGSTNo.Text.Length < 5 And Val(cmbStateCode.ItemData(cmbStateCode.SelectedIndex)) = 32 And CDbl(Me.cmbTaxMode.ItemDataString(Me.cmbTaxMode.SelectedIndex)) = 2 Then
                    AddToSubGrid(17, "FloodCessPer:" & FormatAmt(Val(rs.Item("FloodCessPer")), mdlMain.DCSApp.Gdecimal), rs.Item("FloodCessPer"))


                Else
                    AddToSubGrid(17, "FloodCessPer:" & FormatAmt(Val(0), mdlMain.DCSApp.Gdecimal), 0)
                End If
                AddToSubGrid(18, "CategoryID:" & FormatAmt(Val(rs.Item("CategoryID")), mdlMain.DCSApp.Gdecimal), Val(rs.Item("CategoryID")))

                ' CRATE, PRATE and UnitID rows keep their values for later reads but are hidden
                ' from the user.
                Me.dgvItemMaster.Rows(12).Visible = False
                Me.dgvItemMaster.Rows(11).Visible = False
                Me.dgvItemMaster.Rows(10).Visible = False


            End If
        Catch EX As Exception
            MsgBox(EX.Message & "reFilDGVItem", MsgBoxStyle.Information)
        End Try
        Return False

    End Function


    ''' <summary>
    ''' BatchCode wins when both arguments are given. ItemCode is used only when BatchCode is empty.
    ''' </summary>
    Private Sub fillBatchSubWindow(ByVal BatchCode As String, Optional ItemCode As String = "")
        Dim rs As sqlControl = New sqlControl()
        Dim Query As String = ""
        Dim BlnHideZeroQty = ""

        ' With the hide-zero flag set, the filter keeps only batches with stock above zero.
        If mytrans.BlnHideZeroQtyFromVirtuaSearch = True Then
            BlnHideZeroQty = " and Qty>0 "
        End If

        If BatchCode <> "" Then


            ' ASRate is the sale rate with tax: inclusive rates pass through, otherwise tax is
            ' added. Srate1 100 with IGSTTaxPer 5 gives 105. The number format is built from
            ' DCSApp.GBizAmt: each "#" becomes N' to open the SQL Unicode literal that the
            ' trailing quote closes, and each "0" becomes "#". Single quotes in the code are
            ' doubled so the quoted literal stays intact.
            Query = " SELECT ItemStockID,ItemCode,ItemName,BatchCode,Unit1,ExpiryDate,Format(case when RateInclusive=1 then Srate1 else Srate1+(Srate1*IGSTTaxPer/100) end, " & Replace(Replace(DCSApp.GBizAmt, "#", "N'"), "0", "#") & "')  as ASRate, MRP,Qty " &
                    " FROM vwstockqty   where activestatus =1 and StockActiveStatus=1 and BatchCode='" & BatchCode.Replace("'", "''") & "'" & BlnHideZeroQty
        Else


            Query = " SELECT ItemStockID,ItemCode,ItemName,BatchCode,Unit1,ExpiryDate,Format(case when RateInclusive=1 then Srate1 else Srate1+(Srate1*IGSTTaxPer/100) end, " & Replace(Replace(DCSApp.GBizAmt, "#", "N'"), "0", "#") & "')  as ASRate, MRP,Qty " &
                " FROM vwstockqty   where activestatus =1 and StockActiveStatus=1 and ItemCode='" & ItemCode.Replace("'", "''") & "'" & BlnHideZeroQty
        End If
        rs.Open(Query)

        ' Result columns are ItemStockID, ItemCode, ItemName, BatchCode, Unit1, ExpiryDate,
        ' ASRate, MRP and Qty. Index 1 is ItemCode, which is hidden.
        Me.DGVBatch.DataSource = rs.bsData
        Me.DGVBatch.Columns(1).Visible = False
        Me.batchDisplay.Width = Me.DGVItem.Width + cIGST
        Me.batchDisplay.Height = Me.DGVItem.Height

        Dim dgvColEdit As DataGridViewButtonColumn
        dgvColEdit = New DataGridViewButtonColumn
        With dgvColEdit

            .HeaderText = "Enter"
            .Width = 48
            .Name = "ButtonColumn"

            .UseColumnTextForButtonValue = True
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            .FlatStyle = FlatStyle.Standard
            .CellTemplate.Style.BackColor = Drawing.Color.Red
            .Text = "Enter"

        End With
        ' The Tag marks that the button column was already added. Without it, each call would
        ' insert another "Enter" column. Inserting at index 8 places the button just before Qty.
        If Me.DGVBatch.Tag <> "1" Then
            Me.DGVBatch.Columns.Insert(8, dgvColEdit)
        End If
        Me.DGVBatch.Tag = "1"
        Me.DGVBatch.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
        Me.DGVBatch.Focus()

        With Me.DGVBatch.RowTemplate
            .MinimumHeight = 25
        End With
        ' Hidden again after the button insert and auto-resize, so ItemCode stays out of view.
        Me.DGVBatch.Columns(1).Visible = False

        Me.batchDisplay.BringToFront()

        ' Centres the panel on the form. A form 1000 wide with an 800-wide panel gives Left = 100.
        Me.batchDisplay.Left = (Me.Width - Me.batchDisplay.Width) / 2
        Me.batchDisplay.Top = (Me.Height - Me.batchDisplay.Height) / 2
        Me.batchDisplay.Visible = True

        Me.DGVBatch.Focus()

    End Sub

    Private Sub txtSearch_EnabledChanged(sender As Object, e As EventArgs) Handles txtSearch.EnabledChanged

    End Sub

    Private Sub txtSearch_GotFocus(sender As Object, e As EventArgs) Handles txtSearch.GotFocus
        Try
            ' Tags that are still Nothing are set to 0, so later code reading them finds a value.
            If IsNothing(Me.txtItemName.Tag) Then Me.txtItemName.Tag = 0
            If IsNothing(Me.txtSearch.Tag) Then Me.txtSearch.Tag = 0
            Me.ToolTip1.SetToolTip(Me.txtSearch, "Press any key to start searching or Press Down arrow to load Virtua Search")
            textboxgotfocus(Me.txtSearch)
        Catch myEx As Exception
            MsgBox(myEx.Message, MsgBoxStyle.Information)
        End Try

    End Sub


End Class
