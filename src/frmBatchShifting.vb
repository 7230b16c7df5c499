' Holds the batch-shifting form's controls and the lookup that loads one item stock row into the
' item detail grid. FillItem picks a query from the first key that is set, in the order stock ID,
' item ID, item code, batch code. It runs that query on the shared recordset rs and copies the
' first row into dgvItemMaster, txtSearch, the old-batch fields and txtItemName. The rate rows
' depend on the parent voucher type, and board-rate batches take their prices from the latest
' VWBOARDRATE row. When an item code or batch code matches several rows, control passes to
' fillBatchSubWindow and the grid is not filled.
Imports System.Data.SqlClient
Imports System.IO.Compression
Imports Newtonsoft.Json

Partial Public Class frmBatchShifting
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets handlers in the rest of the partial class bind to these controls with
    ''' Handles. FillItem writes to lblbatchMode and to txtBatchCode.Tag.
    ''' </summary>
    Friend WithEvents txtBatchCode As DCSCustomControls.TextBoxDCS
    Friend WithEvents cmbUnit As DCSCustomControls.ComboBoxDCS
    Friend WithEvents lblConversion As DCSCustomControls.LabelDCS
    Friend WithEvents txtConversion As DCSCustomControls.TextBoxDCS
    Friend WithEvents panelExistingBatch As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents lblbatchMode As DCSCustomControls.LabelDCS
    Friend WithEvents txtOldSRate5 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtOldSRate4 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtOldSRate3 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtOldSRate2 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtOldSRate1 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtOldMRP As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtOldCrate As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtOldPrate As DCSCustomControls.TextBoxDCS
    Friend WithEvents LabelDCS1 As DCSCustomControls.LabelDCS
    Friend WithEvents dtpOldExpiry As System.Windows.Forms.DateTimePicker
    Friend WithEvents DCS As DCSCustomControls.LabelDCS
    Friend WithEvents lblExistingBatchCode As DCSCustomControls.LabelDCS
    Friend WithEvents TableLayoutPanelDCS1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents LabelDCS4 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS6 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS7 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS8 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS10 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS11 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS12 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS13 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS14 As DCSCustomControls.LabelDCS
    Friend WithEvents lblNewBatchCode As DCSCustomControls.LabelDCS
    Friend WithEvents tlpButton As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblNarration As DCSCustomControls.LabelDCS
    Friend WithEvents txtNarration As DCSCustomControls.TextBoxDCS
    Friend WithEvents dtpExpiryDate As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents LabelDCS2 As DCSCustomControls.LabelDCS
    Friend WithEvents txtMRP As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblNewBatchHelp As DCSCustomControls.LabelDCS

    ''' <summary>
    ''' Returns True only when a matching active stock row is found and the grid is filled. It
    ''' returns False when every key is empty, when no row matches, when a code or batch search
    ''' matches more than one row, or when an exception is caught. Once an earlier key is set, later
    ''' keys are ignored: ItemID 5 with batch 'B1' searches by ItemID only.
    ''' </summary>
    Private Function FillItem(ByVal SearchStringItemCode As String, ByVal ItemID As Integer, ByVal Itemstockid As Integer, ByVal BatchCode As String) As Boolean
        Try
            Dim strBatch As String = BatchCode

            Dim dblPRate As Double = 0
            Dim dblCRate As Double = 0
            Dim lngItemStockGroupid As Long = 1000
            Dim blnBankForIcici As Boolean = False



            ' This is cleared on every call before any key is checked, so a value left by an
            ' earlier barcode read does not carry into this lookup.
            mytrans.StrBarCodeWeighingMachineValue = ""

            ' With no key at all, nothing is queried and the function falls through to return
            ' False. IDs of zero or less count as absent.
            If (Itemstockid <= 0 And ItemID <= 0 And SearchStringItemCode.Trim = "" And strBatch.Trim = "") Then
            Else


                ' Numeric IDs are concatenated straight into the SQL. The text keys below double
                ' their single quotes, so O'Neil becomes O''Neil inside the literal. All four
                ' queries keep only rows whose item and stock are both active.
                If (Itemstockid > 0) Then
                    rs.Open("Select v.*,i.ItemStockGroupId,i.BatchID from vwstockQty as v, tblItemStock as i where i.itemstockid=v.itemstockid and v.activestatus =1 and v.StockActiveStatus=1 and v.ItemstockID=" & Itemstockid & "")
                ElseIf (ItemID > 0) Then
                    rs.Open("Select v.*,i.ItemStockGroupId,i.BatchID from vwstockQty as v, tblItemStock as i where i.itemstockid=v.itemstockid and v.activestatus =1 and v.StockActiveStatus=1 and v.ItemID=" & ItemID & "")

                ElseIf (SearchStringItemCode.Trim <> "") Then
                    rs.Open("Select v.*,i.ItemStockGroupId,i.BatchID from vwstockQty  as v, tblItemStock as i where i.itemstockid=v.itemstockid and v.activestatus =1 and v.StockActiveStatus=1 and v.ItemCode='" & SearchStringItemCode.ToString.Replace("'", "''") & "'")
                    ' With the local flag left False, an item code that matches two or more stock
                    ' rows stops here and the sub window picks the batch. One or zero rows
                    ' continue to the fill below.
                    If rs.RecordCount > 1 And Not blnBankForIcici Then
                        fillBatchSubWindow("", SearchStringItemCode.ToString)
                        Return False
                    Else
                    End If

                ElseIf (strBatch.Trim <> "") Then
                    ' The search box shows the batch code first. On a single match it is
                    ' overwritten with the item code at the fill step.
                    txtSearch.Text = strBatch.ToString
                    rs.Open("Select v.*,i.ItemStockGroupId,i.BatchID from vwstockQty as v, tblItemStock as i where i.itemstockid=v.itemstockid and v.activestatus =1 and v.StockActiveStatus=1 and v.BatchCode='" & strBatch.ToString.Replace("'", "''") & "'")

                    If rs.RecordCount > 1 And Not blnBankForIcici Then
                        fillBatchSubWindow(strBatch.ToString, "")
                        Return False
                    End If
                End If

                ' The grid is cleared even when no row comes back, so a failed lookup leaves it
                ' empty instead of showing the previous item.
                dgvItemMaster.Rows.Clear()
                Dim recMRP As New sqlControl

                ' Only the first record is used. The ItemID query is not checked for multiple
                ' rows, so when there are several batches the first one returned is taken.
                If Not rs.eof Then
                    txtSearch.Text = rs("Itemcode")
                    txtSearch.Tag = rs("itemstockID")
                    dgvItemMaster.Rows.Add(New Object() {rs("ItemName"), rs("ItemName")})
                    dgvItemMaster.Rows.Add(New Object() {rs("Itemcode"), rs("Itemcode")})
                    dgvItemMaster.Rows.Add(New Object() {rs("BatchUnique"), rs("BatchUnique")})
                    lblbatchMode.Text = rs.fields("BatchMode")
                    ' Tags carry the keys of the loaded stock row: txtSearch.Tag holds the stock
                    ' ID, lblOldBarcode.Tag the batch unique, txtOldBarcode.Tag the stock group
                    ' and txtBatchCode.Tag the batch ID.
                    lblOldBarcode.Tag = rs("BatchUnique")
                    txtOldBarcode.Text = rs("Batchcode")

                    txtOldBarcode.Tag = rs("ItemStockGroupId")
                    txtBatchCode.Tag = rs("BatchID")
                    ' The expiry row comes from the record only when BlnExpiry is 1 and ExpiryDate
                    ' parses as a date. Otherwise a fixed text row is added, so the rows after it
                    ' keep their positions.
                    If Val(rs("BlnExpiry")) = 1 And IsDate(rs("ExpiryDate")) Then
                        dgvItemMaster.Rows.Add(New Object() {"Expiry" & FormatDateTime(rs("ExpiryDate"), DateFormat.ShortDate), FormatDateTime(rs("ExpiryDate"), DateFormat.ShortDate)})
                    Else
                        dgvItemMaster.Rows.Add(New Object() {"20-Jun-2025", "20-Jun-2025"})
                    End If
                    Dim blnPriceQuery As Boolean
                    ' MRP starts from the stock row. It is replaced only for a board-rate batch
                    ' that finds a board-rate record.
                    Dim varMRP As Double = rs("MRP")
                    ' Sale voucher types add a selling rate row and purchase types add a purchase
                    ' rate row. Any other type adds neither, so the row positions after this point
                    ' can shift by one.
                    Select Case MParentVchTypeID
                        Case 1, 3, 5, 14, vchtype.SalesInvoiceFC
                            ' For a board-rate single-barcode batch, the stock row's Srate1 is not
                            ' shown. If the board-rate query returns nothing, no rate row is
                            ' added.
                            If rs("batchmode") <> "BoardRate Product Single Barcode" Then
                                dgvItemMaster.Rows.Add(New Object() {"SRate" & FormatAmt(Val(rs("Srate1")), DCSApp.Gdecimal), Val(rs("Srate1"))})
                            ElseIf rs("batchmode") = "BoardRate Product Single Barcode" Then
                                blnPriceQuery = True
                                ' Each price column is the latest VWBOARDRATE value by invdate for
                                ' this batch unique with CCId 1, and it defaults to 0 when no such
                                ' row exists. The query is limited to active items whose batch
                                ' mode starts with BoardRate Product and to the current
                                ' ItemStockID.
                                recMRP.Open(" Select tblitemmaster.ItemID,ItemCode,ItemName, tblItemStock.BATCHUNIQUE,PluNo as UPAC , isnull((Select top 1 mrp from VWBOARDRATE as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate desc ),0) as MRP," _
                                    & " isnull( (Select top 1 Srate1 from VWBOARDRATE as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate desc ),0) as SRATE1, " _
                                    & " isnull((Select top 1 Srate2 from VWBOARDRATE as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate desc ),0) as SRATE2, " _
                                    & "  isnull((Select top 1 Srate3 from VWBOARDRATE as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE   and pit.CCId = 1 order by pit.invdate desc ),0) as SRATE3, " _
                                  & " isnull((Select top 1 SRATE4 from VWBOARDRATE as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate desc ),0) as SRATE4," _
                                   & " isnull((Select top 1 SRATE5 from VWBOARDRATE as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate desc),0) as SRATE5" _
                                    & " from tblitemmaster inner join tblitemstock on tblitemstock.ItemId =tblitemmaster.ItemId  where tblitemmaster.ActiveStatus = 1 " _
                                    & " and tblItemMaster.BatchMode like 'BoardRate Product%' AND tblItemStock.ItemStockID = " & rs("ItemStockID"))
                                If Not recMRP.eof Then

                                    ' For example, a stock MRP of 120 and a latest board MRP of
                                    ' 110 give an MRP row of 110 further down.
                                    varMRP = recMRP("MRP") : dgvItemMaster.Rows.Add(New Object() {"SRate" & FormatAmt(Val(recMRP("Srate1")), DCSApp.Gdecimal), Val(recMRP("Srate1"))})
                                End If

                            End If
                        Case 2, 4, 6, 15, vchtype.PurchaseInvoiceFC
                            dgvItemMaster.Rows.Add(New Object() {"Prate" & FormatAmt(Val(rs("Prate")), DCSApp.Gdecimal), Val(rs("Prate"))})
                    End Select

                    dgvItemMaster.Rows.Add(New Object() {"MRP" & FormatAmt(Val(varMRP), DCSApp.Gdecimal), Val(varMRP)})
                    dgvItemMaster.Rows.Add(New Object() {"Unit " & rs("Unit1"), rs("Unit1")})
                    dgvItemMaster.Rows.Add(New Object() {"TaxPer", 0})

                    ' Sale types show the selling inclusive rate. Purchase types, and every type
                    ' outside the sale list, show the purchase inclusive rate.
                    Select Case mytrans.MParentVchTypeID
                        Case 1, 3, 5, 14, vchtype.SalesInvoiceFC
                            dgvItemMaster.Rows.Add(New Object() {"SRI:" & FormatAmt(Val(Val(rs("RateInclusive"))), DCSApp.Gdecimal), rs("RateInclusive")})
                        Case 2, 4, 6, 15, vchtype.PurchaseInvoiceFC
                            dgvItemMaster.Rows.Add(New Object() {"PRI:" & FormatAmt(Val(Val(rs("RateInclusivePurchase"))), DCSApp.Gdecimal), rs("RateInclusivePurchase")})
                        Case Else
                            dgvItemMaster.Rows.Add(New Object() {"PRI:" & FormatAmt(Val(Val(rs("RateInclusivePurchase"))), DCSApp.Gdecimal), rs("RateInclusivePurchase")})
                    End Select

                    ' Rows.Add returns the index of the new row. That index anchors the three
                    ' hidden rows below, whether or not a rate row was added.
                    Dim intCRateRow As Integer = dgvItemMaster.Rows.Add(New Object() {"CRATE" & FormatAmt(Val(rs("CRate")), DCSApp.Gdecimal), rs("CRate")})
                    dgvItemMaster.Rows.Add(New Object() {"PRATE" & FormatAmt(Val(rs("PRate")), DCSApp.Gdecimal), rs("PRate")})
                    dgvItemMaster.Rows.Add(New Object() {"UnitID" & FormatAmt(Val(rs("UNITID")), DCSApp.Gdecimal), rs("UNITID")})

                    dgvItemMaster.Rows.Add(New Object() {"CessPer", 0})
                    dgvItemMaster.Rows.Add(New Object() {"CompCessPer", 0})
                    ' Rows are hidden relative to the CRATE row, so the rate row may be absent. Example with it: 0
                    ' name, 1 code, 2 batch unique, 3 expiry, 4 rate, 5 MRP, 6 unit, 7 TaxPer, 8
                    ' inclusive, 9 CRATE, 10 PRATE, 11 UnitID. Without it, CRATE, PRATE and
                    ' UnitID are rows 8 to 10.
                    dgvItemMaster.Rows.Item(intCRateRow + 2).Visible = False
                    dgvItemMaster.Rows.Item(intCRateRow + 1).Visible = False
                    dgvItemMaster.Rows.Item(intCRateRow).Visible = False
                    ' The item ID and name go to txtItemName only after all grid rows exist.
                    txtItemName.Tag = rs("ItemID")
                    txtItemName.Text = rs("ItemName")

                    ' Returning here skips the final False. Reaching the end without an exception
                    ' means the recordset was empty.
                    Return True

                End If
            End If
        Catch ex As Exception
            ' Any error, whether from a query or from a field conversion such as a null MRP into
            ' Double, is shown as a message and the function then returns False.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
        Return False
    End Function


End Class
