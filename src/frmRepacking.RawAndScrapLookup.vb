' Looks up one stock row and loads it into either the raw-material side or the scrap side of the
' repacking form. The two functions follow the same steps. They may first turn a weighing-machine
' barcode into a batch code, quantity and rate. They then query vwstockQty through the shared rs
' recordset and fill that side's detail grid, tags and entry boxes. They take the tax percentage
' from cmbTaxMode, dtpVchDate and the item's slab settings, and finish by calling that side's
' amount calculation. When an item code or batch code matches several rows, they hand off to
' fillBatchSubWindow and return False instead of loading anything.
Partial Public Class frmRepacking
    Inherits System.Windows.Forms.Form

#Region "Codes for item search and fill raw material"
    ''' <summary>
    ''' Returns True only after a row has been loaded. Every other path returns False: no usable
    ''' key, no matching row, several matches sent to the batch window, or an exception reported by
    ''' message box. Callers pass zero or blank for the keys they don't use, because the first key
    ''' that applies wins.
    ''' </summary>
    Private Function FillItemRaw(ByVal SearchStringItemCode As String, ByVal ItemID As Integer, ByVal Itemstockid As Integer, ByVal BatchCode As String) As Boolean
        Try
            Dim bacode As String = BatchCode
            Dim barcodeQty As Double = 0
            Dim rate As Double = 0
            Dim barcodeWeighingMachineIdetifier As Long = 1000
            Dim slectSingleRow As Boolean = False
            ' With the weighing-machine option off, the shared barcode value is cleared and
            ' BatchCode is used as given. barcodeQty and rate then stay 0, so the rate and
            ' quantity overrides near the end never fire.
            If Not mytrans.BLNEnableBarCodeWeighingMachine Then
                mytrans.StrBarCodeWeighingMachineValue = ""
            Else
                If (myleft(Trim(BatchCode), 2)) = myleft("", 2) Then

                Else
                    ' The batch code can be replaced by what getBatchCodeFromWeighingMachine
                    ' returns. When the call leaves barcodeQty above zero, slectSingleRow is set,
                    ' so a code or batch matching several rows loads the first row instead of
                    ' opening the batch window.
                    bacode = getBatchCodeFromWeighingMachine(Trim(BatchCode), barcodeQty, rate, mytrans.StrBarCodeWeighingMachineValue, barcodeWeighingMachineIdetifier)
                    If barcodeQty > 0 Then
                        slectSingleRow = True
                    End If
                End If

            End If


            ' Cleared on every call so a slab tax string from an earlier item never lingers. Only
            ' the tax mode 2 slab branch sets it again.
            txtTaxPerRaw.Tag = ""
            ' The key order below decides what is looked up.
            If Itemstockid > 0 Or ItemID > 0 Or SearchStringItemCode.Trim <> "" Or bacode.Trim <> "" Then


                ' Only the first key that applies is used: stock id, then item id, then item code,
                ' then batch code.
                If Itemstockid > 0 Then
                    ' The stock-id and item-id lookups have no multi-row check. If several rows
                    ' come back, the first one is loaded.
                    rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemstockID=" & Itemstockid & "")
                ElseIf ItemID > 0 Then
                    rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemID=" & ItemID & "")
                ElseIf SearchStringItemCode.Trim <> "" Then
                    ' Single quotes are doubled, so a code such as AB'1 is sent as AB''1 and stays
                    ' inside the SQL string literal.
                    rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemCode='" & Replace(SearchStringItemCode.ToString, "'", "''") & "'")
                    ' For example, three stock rows for one item code with no barcode quantity go
                    ' to the batch window. The grid and boxes keep showing the previous item.
                    If rs.RecordCount > 1 And Not slectSingleRow Then
                        Call fillBatchSubWindow("", SearchStringItemCode.ToString)
                        Return False
                    End If
                ElseIf bacode.Trim <> "" Then
                    ' The search box shows the batch code at once. If a row is found it is
                    ' overwritten with the item code below; if not, it keeps the batch code.
                    txtSearchRaw.Text = (bacode.ToString)
                    rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and BatchCode='" & Replace(bacode.ToString, "'", "''") & "'")
                    If rs.RecordCount > 1 And Not slectSingleRow Then
                        Call fillBatchSubWindow(bacode.ToString, "")
                        Return False
                    End If
                End If

                ' Cleared only after the multi-row checks, so when no row matches the grid is left
                ' empty while the text boxes keep their earlier values.
                dgvItemMasterRaw.Rows.Clear()
                Dim rs1 As New sqlControl
                If Not rs.eof Then
                    ' A NULL quantity on hand is shown as 0 rather than raising an error.
                    Me.lblQOHRaw.Text = IIf((IsDBNull(rs.fields("Qty"))), 0, rs.fields("Qty"))
                    ' Grid rows for voucher type 20 are: 0 name, 1 code, 2 batch, 3 expiry, 4
                    ' Prate, 5 MRP, 6 unit, 7 tax, 8 PRI, 9 CRATE, 10 PRATE, 11 UnitID, 12 cess,
                    ' 13 comp cess, 14 agent commission, 15 coolie. Without type 20, every row
                    ' from MRP on sits one index lower.
                    dgvItemMasterRaw.Rows.Add(rs.fields("ItemName"), rs.fields("ItemName"))
                    dgvItemMasterRaw.Rows.Add(rs.fields("Itemcode"), rs.fields("Itemcode"))
                    dgvItemMasterRaw.Rows.Add(rs.fields("BatchUnique"), rs.fields("BatchUnique"))
                    ' Items without a valid expiry still get a placeholder ExpiryNA row. This
                    ' keeps the row count the same, so the positions of the later rows don't
                    ' shift.
                    If Val(rs.fields("BlnExpiry")) = 1 And (IsDate(rs.fields("ExpiryDate"))) Then
                        dgvItemMasterRaw.Rows.Add("Expiry" & FormatDateTime(CDate(rs.fields("ExpiryDate")), DateFormat.ShortDate), FormatDateTime(CDate(rs.fields("ExpiryDate")), DateFormat.ShortDate))
                    Else
                        dgvItemMasterRaw.Rows.Add("ExpiryNA", "20-Jun-2025")
                    End If
                    Dim mrp As Double
                    mrp = rs.fields("MRP")
                    ' Only voucher type 20 loads the purchase rate into txtRateRaw and adds the
                    ' Prate row. For other types txtRateRaw keeps its earlier text, which the slab
                    ' calculation below reads.
                    Select Case MParentVchTypeID
                        Case 20
                            txtRateRaw.Text = FormatAmt(Val(rs.fields("Prate").ToString), "")
                            dgvItemMasterRaw.Rows.Add("Prate" & FormatAmt(Val(rs.fields("Prate")), DCSApp.Gdecimal), Val(rs.fields("Prate")))
                    End Select
                    dgvItemMasterRaw.Rows.Add("MRP" & FormatAmt(Val(mrp), DCSApp.Gdecimal), Val(mrp))
                    dgvItemMasterRaw.Rows.Add("Unit " & rs.fields("Unit1"), rs.fields("Unit1"))
                    ' The tax mode value chooses the source: 0 gives no tax, 1 takes the VAT
                    ' column, and 2 takes IGSTTaxPer with the slab rules. Any other value adds
                    ' Tax%NA with 0. Each branch adds exactly one tax row, which the
                    ' position-based hiding below depends on.
                    If CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 0 Then
                        Me.txtTaxPerRaw.Text = 0
                        dgvItemMasterRaw.Rows.Add("Tax%NA", 0)
                    ElseIf CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 1 Then
                        Me.txtTaxPerRaw.Text = FormatAmt(Val(Val(rs.fields("VAT"))), DCSApp.Gdecimal)
                        dgvItemMasterRaw.Rows.Add("Tax%" & FormatAmt(Val(Me.txtTaxPerRaw.Text), DCSApp.Gdecimal), Val(txtTaxPerRaw.Text))
                    ElseIf CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 2 Then
                        If Val(rs.fields("NoofTaxClass")) > 1 Then
                            Dim rsTaxPer As New sqlControl
                            ' Items with more than one tax class get their rate from dbo.GetTaxPer
                            ' for the voucher date. If that query returns no row, the view's
                            ' IGSTTaxPer is used instead.
                            rsTaxPer.Open("Select itemID ,dbo.GetTaxPer(" & Val(rs.fields("ItemID")) & ",'" & Format(dtpVchDate.Value, "dd/MMM/yyy") & "') as IGSTTaxPer from tblitemmaster where ItemID=" & rs.fields("ItemID"))
                            If rsTaxPer.eof = False Then
                                Me.txtTaxPerRaw.Text = FormatAmt(Val(Val(rsTaxPer.fields("IGSTTaxPer"))), DCSApp.Gdecimal)
                            Else
                                Me.txtTaxPerRaw.Text = FormatAmt(Val(Val(rs.fields("IGSTTaxPer"))), DCSApp.Gdecimal)
                            End If
                        Else
                            Me.txtTaxPerRaw.Text = FormatAmt(Val(Val(rs.fields("IGSTTaxPer"))), DCSApp.Gdecimal)
                        End If

                        '##SLAB SYSTEM
                        If Val(rs.fields("blnSlabSystem")) > 0 Then
                            ' For slab items the Tag keeps the slab string, and the text is
                            ' recomputed by getSlabbasedTaxRate from that string and the current
                            ' rate box. If the dated slab query returns no row, the Tag holds the
                            ' view's string but the text keeps the IGST percentage found above.
                            txtTaxPerRaw.Tag = rs.fields("slabtaxString")
                            If Val(rs.fields("NoofTaxClass")) > 1 Then
                                Dim rsTaxSlab As New sqlControl
                                rsTaxSlab.Open("Select itemID ,dbo.GetTaxPerSlab(" & Val(rs.fields("ItemID")) & ",'" & Format(dtpVchDate.Value, "dd/MMM/yyy") & "') as slabtaxString from tblitemmaster where ItemID=" & rs.fields("ItemID"))
                                If Not rsTaxSlab.eof Then
                                    txtTaxPerRaw.Tag = rsTaxSlab.fields("slabtaxString")
                                    Me.txtTaxPerRaw.Text = Val(getSlabbasedTaxRate(rsTaxSlab.fields("slabtaxString"), Val(txtRateRaw.Text)))
                                End If

                            Else
                                txtTaxPerRaw.Tag = rs.fields("slabtaxString")
                                Me.txtTaxPerRaw.Text = Val(getSlabbasedTaxRate(rs.fields("slabtaxString"), Val(txtRateRaw.Text)))
                            End If

                        End If
                        '##END OF SLAB SYSTEM
                        dgvItemMasterRaw.Rows.Add("Tax%" & FormatAmt(Val(Me.txtTaxPerRaw.Text), DCSApp.Gdecimal), Val(txtTaxPerRaw.Text))
                    Else

                        dgvItemMasterRaw.Rows.Add("Tax%NA", 0)
                        Me.txtTaxPerRaw.Text = 0
                    End If
                    ' Both branches add the same PRI row, so exactly one PRI row is added for any
                    ' voucher type.
                    Select Case mytrans.MParentVchTypeID
                        Case 20
                            dgvItemMasterRaw.Rows.Add("PRI:" & FormatAmt(Val(Val(rs.fields("RateInclusivePurchase"))), DCSApp.Gdecimal), rs.fields("RateInclusivePurchase"))
                        Case Else
                            dgvItemMasterRaw.Rows.Add("PRI:" & FormatAmt(Val(Val(rs.fields("RateInclusivePurchase"))), DCSApp.Gdecimal), rs.fields("RateInclusivePurchase"))
                    End Select
                    dgvItemMasterRaw.Rows.Add("CRATE" & FormatAmt(Val(rs.fields("CRate")), DCSApp.Gdecimal), rs.fields("CRate"))
                    dgvItemMasterRaw.Rows.Add("PRATE" & FormatAmt(Val(rs.fields("PRate")), DCSApp.Gdecimal), rs.fields("PRate"))
                    dgvItemMasterRaw.Rows.Add("UnitID" & FormatAmt(Val(rs.fields("UNITID")), DCSApp.Gdecimal), rs.fields("UNITID"))

                    ' Cess values come from the item only in tax mode 2. Other modes still add two
                    ' zero rows, so the positions of the rows after them don't change.
                    If CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 2 Then
                        dgvItemMasterRaw.Rows.Add("CessPer" & FormatAmt(Val(rs.fields("CessPer")), DCSApp.Gdecimal), rs.fields("CessPer"))
                        dgvItemMasterRaw.Rows.Add("ComCessQty" & FormatAmt(Val(rs.fields("CompCessQty")), DCSApp.Gdecimal), rs.fields("CompCessQty"))
                    Else
                        dgvItemMasterRaw.Rows.Add("CessPer" & ":00", 0)
                        dgvItemMasterRaw.Rows.Add("ComCessQty" & ":00", 0)
                    End If



                    dgvItemMasterRaw.Rows.Add("AgentCom" & ":" & FormatAmt(Val(rs.fields("agentCommPer")), DCSApp.Gdecimal), rs.fields("agentCommPer"))
                    dgvItemMasterRaw.Rows.Add("Coolie" & ":" & FormatAmt(Val(rs.fields("Coolie")), DCSApp.Gdecimal), rs.fields("Coolie"))

                    ' The CRATE, PRATE and UnitID rows are hidden by position. With voucher type
                    ' 20 the Prate row exists, and they are rows 9 to 11. Without it, every later
                    ' row moves up one, and they are rows 8 to 10. Adding or removing any earlier
                    ' row changes which rows are hidden.
                    Dim hideFromRaw As Integer = 9
                    If MParentVchTypeID <> 20 Then hideFromRaw = 8
                    ' Hidden rows stay in the grid with their values; only their visibility
                    ' changes.
                    dgvItemMasterRaw.Rows(hideFromRaw + 2).Visible = False
                    dgvItemMasterRaw.Rows(hideFromRaw + 1).Visible = False
                    dgvItemMasterRaw.Rows(hideFromRaw).Visible = False

                    ' The tags carry the item's identity: txtItemNameRaw.Tag holds the item id,
                    ' txtSearchRaw.Tag the stock id and txtRateRaw.Tag the MRP.
                    txtSearchRaw.Text = rs.fields("Itemcode")

                    txtItemNameRaw.Tag = rs.fields("ItemID")

                    txtSearchRaw.Tag = rs.fields("itemstockID")
                    txtRateRaw.Tag = mrp
                    ' Quantity defaults to 1. A barcode rate or quantity replaces the default only
                    ' when it is nonzero; for example, a scale reading of 0.75 with rate 0 gives
                    ' quantity 0.75 and leaves the rate as set above.
                    txtQtyRaw.Text = 1
                    txtItemNameRaw.Text = rs.fields("ItemName")

                    If Not rate = 0 Then
                        txtRateRaw.Text = rate
                    End If
                    If Not barcodeQty = 0 Then
                        txtQtyRaw.Text = barcodeQty
                    End If

                    ' The result is set before calcItemAmountRaw runs. If the calculation throws,
                    ' the Catch block reports it and the function still returns False.
                    FillItemRaw = True
                    calcItemAmountRaw()
                    Exit Function
                End If

            End If

        Catch ex As Exception
            ' Exceptions are reported and not rethrown, so a caller sees only the False result.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
        Return False
    End Function
#End Region
#Region "Codes for item search and fill scrap"
    ''' <summary>
    ''' Mirrors FillItemRaw step for step on the scrap controls. It loads dgvItemMasterScrap,
    ''' txtSearchScrap, txtRateScrap, txtTaxPerScrap and lblQoh, and ends with calcItemAmountScrap.
    ''' It opens the same shared rs, so each call replaces the recordset the other function last
    ''' read.
    ''' </summary>
    Private Function FillItemScrap(ByVal SearchStringItemCode As String, ByVal ItemID As Integer, ByVal Itemstockid As Integer, ByVal BatchCode As String) As Boolean
        Try
            Dim bacode As String = BatchCode
            Dim barcodeQty As Double = 0
            Dim rate As Double = 0
            Dim barcodeWeighingMachineIdetifier As Long = 1000
            Dim slectSingleRow As Boolean = False
            If Not mytrans.BLNEnableBarCodeWeighingMachine Then
                mytrans.StrBarCodeWeighingMachineValue = ""
            Else
                If (myleft(Trim(BatchCode), 2)) = myleft("", 2) Then

                Else
                    ' As on the raw side, a barcode quantity above zero sets slectSingleRow, and
                    ' the first of several matching rows is then loaded without the batch window.
                    bacode = getBatchCodeFromWeighingMachine(Trim(BatchCode), barcodeQty, rate, mytrans.StrBarCodeWeighingMachineValue, barcodeWeighingMachineIdetifier)
                    If barcodeQty > 0 Then
                        slectSingleRow = True
                    End If
                End If

            End If


            ' Reset each call so the scrap tax box never carries an earlier item's slab string.
            txtTaxPerScrap.Tag = ""
            If Itemstockid > 0 Or ItemID > 0 Or SearchStringItemCode.Trim <> "" Or bacode.Trim <> "" Then


                If Itemstockid > 0 Then
                    rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemstockID=" & Itemstockid & "")
                ElseIf ItemID > 0 Then
                    rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemID=" & ItemID & "")
                ElseIf SearchStringItemCode.Trim <> "" Then
                    rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemCode='" & Replace(SearchStringItemCode.ToString, "'", "''") & "'")
                    ' Several matches open the batch window and return False, leaving the scrap
                    ' grid and boxes showing the previous item.
                    If rs.RecordCount > 1 And Not slectSingleRow Then
                        Call fillBatchSubWindow("", SearchStringItemCode.ToString)
                        Return False
                    End If
                ElseIf bacode.Trim <> "" Then
                    txtSearchScrap.Text = (bacode.ToString)
                    rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and BatchCode='" & Replace(bacode.ToString, "'", "''") & "'")
                    If rs.RecordCount > 1 And Not slectSingleRow Then
                        Call fillBatchSubWindow(bacode.ToString, "")
                        Return False
                    End If
                End If

                ' Cleared only once a single row is to be loaded, or when no row matches at all.
                dgvItemMasterScrap.Rows.Clear()
                Dim rs1 As New sqlControl
                If Not rs.eof Then
                    Me.lblQoh.Text = IIf((IsDBNull(rs.fields("Qty"))), 0, rs.fields("Qty"))
                    dgvItemMasterScrap.Rows.Add(rs.fields("ItemName"), rs.fields("ItemName"))
                    dgvItemMasterScrap.Rows.Add(rs.fields("Itemcode"), rs.fields("Itemcode"))
                    dgvItemMasterScrap.Rows.Add(rs.fields("BatchUnique"), rs.fields("BatchUnique"))
                    If Val(rs.fields("BlnExpiry")) = 1 And (IsDate(rs.fields("ExpiryDate"))) Then
                        dgvItemMasterScrap.Rows.Add("Expiry" & FormatDateTime(CDate(rs.fields("ExpiryDate")), DateFormat.ShortDate), FormatDateTime(CDate(rs.fields("ExpiryDate")), DateFormat.ShortDate))
                    Else
                        ' The placeholder row keeps the scrap grid's positions aligned with the
                        ' raw grid's.
                        dgvItemMasterScrap.Rows.Add("ExpiryNA", "20-Jun-2025")
                    End If
                    Dim mrp As Double
                    mrp = rs.fields("MRP")
                    ' Without voucher type 20 no Prate row is added, and txtRateScrap keeps its
                    ' earlier text for the slab calculation.
                    Select Case MParentVchTypeID
                        Case 20
                            txtRateScrap.Text = FormatAmt(Val(rs.fields("Prate").ToString), "")
                            dgvItemMasterScrap.Rows.Add("Prate" & FormatAmt(Val(rs.fields("Prate")), DCSApp.Gdecimal), Val(rs.fields("Prate")))
                    End Select
                    dgvItemMasterScrap.Rows.Add("MRP" & FormatAmt(Val(mrp), DCSApp.Gdecimal), Val(mrp))
                    dgvItemMasterScrap.Rows.Add("Unit " & rs.fields("Unit1"), rs.fields("Unit1"))
                    ' The same tax mode choice as the raw side, read from the one shared
                    ' cmbTaxMode. Each branch adds exactly one tax row.
                    If CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 0 Then
                        Me.txtTaxPerScrap.Text = 0
                        dgvItemMasterScrap.Rows.Add("Tax%NA", 0)
                    ElseIf CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 1 Then
                        Me.txtTaxPerScrap.Text = FormatAmt(Val(Val(rs.fields("VAT"))), DCSApp.Gdecimal)
                        dgvItemMasterScrap.Rows.Add("Tax%" & FormatAmt(Val(Me.txtTaxPerScrap.Text), DCSApp.Gdecimal), Val(txtTaxPerScrap.Text))
                    ElseIf CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 2 Then
                        If Val(rs.fields("NoofTaxClass")) > 1 Then
                            Dim rsTaxPer As New sqlControl
                            rsTaxPer.Open("Select itemID ,dbo.GetTaxPer(" & Val(rs.fields("ItemID")) & ",'" & Format(dtpVchDate.Value, "dd/MMM/yyy") & "') as IGSTTaxPer from tblitemmaster where ItemID=" & rs.fields("ItemID"))
                            If rsTaxPer.eof = False Then
                                Me.txtTaxPerScrap.Text = FormatAmt(Val(Val(rsTaxPer.fields("IGSTTaxPer"))), DCSApp.Gdecimal)
                            Else
                                Me.txtTaxPerScrap.Text = FormatAmt(Val(Val(rs.fields("IGSTTaxPer"))), DCSApp.Gdecimal)
                            End If
                        Else
                            Me.txtTaxPerScrap.Text = FormatAmt(Val(Val(rs.fields("IGSTTaxPer"))), DCSApp.Gdecimal)
                        End If

                        '##SLAB SYSTEM
                        If Val(rs.fields("blnSlabSystem")) > 0 Then
                            txtTaxPerScrap.Tag = rs.fields("slabtaxString")
                            ' Items with several tax classes use the dated dbo.GetTaxPerSlab
                            ' result. When that query returns nothing, the Tag keeps the view's
                            ' slab string and the text keeps the IGST figure.
                            If Val(rs.fields("NoofTaxClass")) > 1 Then
                                Dim rsTaxSlab As New sqlControl
                                rsTaxSlab.Open("Select itemID ,dbo.GetTaxPerSlab(" & Val(rs.fields("ItemID")) & ",'" & Format(dtpVchDate.Value, "dd/MMM/yyy") & "') as slabtaxString from tblitemmaster where ItemID=" & rs.fields("ItemID"))
                                If Not rsTaxSlab.eof Then
                                    txtTaxPerScrap.Tag = rsTaxSlab.fields("slabtaxString")
                                    Me.txtTaxPerScrap.Text = Val(getSlabbasedTaxRate(rsTaxSlab.fields("slabtaxString"), Val(txtRateScrap.Text)))
                                End If

                            Else
                                txtTaxPerScrap.Tag = rs.fields("slabtaxString")
                                Me.txtTaxPerScrap.Text = Val(getSlabbasedTaxRate(rs.fields("slabtaxString"), Val(txtRateScrap.Text)))
                            End If

                        End If
                        '##END OF SLAB SYSTEM
                        dgvItemMasterScrap.Rows.Add("Tax%" & FormatAmt(Val(Me.txtTaxPerScrap.Text), DCSApp.Gdecimal), Val(txtTaxPerScrap.Text))
                    Else

                        dgvItemMasterScrap.Rows.Add("Tax%NA", 0)
                        Me.txtTaxPerScrap.Text = 0
                    End If
                    ' Both branches add the same PRI row.
                    Select Case mytrans.MParentVchTypeID
                        Case 20
                            dgvItemMasterScrap.Rows.Add("PRI:" & FormatAmt(Val(Val(rs.fields("RateInclusivePurchase"))), DCSApp.Gdecimal), rs.fields("RateInclusivePurchase"))
                        Case Else
                            dgvItemMasterScrap.Rows.Add("PRI:" & FormatAmt(Val(Val(rs.fields("RateInclusivePurchase"))), DCSApp.Gdecimal), rs.fields("RateInclusivePurchase"))
                    End Select
                    dgvItemMasterScrap.Rows.Add("CRATE" & FormatAmt(Val(rs.fields("CRate")), DCSApp.Gdecimal), rs.fields("CRate"))
                    dgvItemMasterScrap.Rows.Add("PRATE" & FormatAmt(Val(rs.fields("PRate")), DCSApp.Gdecimal), rs.fields("PRate"))
                    dgvItemMasterScrap.Rows.Add("UnitID" & FormatAmt(Val(rs.fields("UNITID")), DCSApp.Gdecimal), rs.fields("UNITID"))

                    If CDbl(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 2 Then
                        dgvItemMasterScrap.Rows.Add("CessPer" & FormatAmt(Val(rs.fields("CessPer")), DCSApp.Gdecimal), rs.fields("CessPer"))
                        dgvItemMasterScrap.Rows.Add("ComCessQty" & FormatAmt(Val(rs.fields("CompCessQty")), DCSApp.Gdecimal), rs.fields("CompCessQty"))
                    Else
                        dgvItemMasterScrap.Rows.Add("CessPer" & ":00", 0)
                        dgvItemMasterScrap.Rows.Add("ComCessQty" & ":00", 0)
                    End If



                    dgvItemMasterScrap.Rows.Add("AgentCom" & ":" & FormatAmt(Val(rs.fields("agentCommPer")), DCSApp.Gdecimal), rs.fields("agentCommPer"))
                    dgvItemMasterScrap.Rows.Add("Coolie" & ":" & FormatAmt(Val(rs.fields("Coolie")), DCSApp.Gdecimal), rs.fields("Coolie"))

                    ' These are hidden by position, following the raw grid: rows 9 to 11, or 8 to
                    ' 10 when the Prate row is absent.
                    Dim hideFromScrap As Integer = 9
                    ' For example, with a non-20 voucher type hideFromScrap is 8, so scrap rows 8,
                    ' 9 and 10 are hidden.
                    If MParentVchTypeID <> 20 Then hideFromScrap = 8
                    dgvItemMasterScrap.Rows(hideFromScrap + 2).Visible = False
                    dgvItemMasterScrap.Rows(hideFromScrap + 1).Visible = False
                    dgvItemMasterScrap.Rows(hideFromScrap).Visible = False

                    txtSearchScrap.Text = rs.fields("Itemcode")

                    txtItemNameScrap.Tag = rs.fields("ItemID")

                    txtSearchScrap.Tag = rs.fields("itemstockID")
                    ' The scrap tags mirror the raw ones: item id on the name box, stock id on the
                    ' search box and MRP on the rate box.
                    txtRateScrap.Tag = mrp
                    txtQtyScrap.Text = 1
                    txtItemNameScrap.Text = rs.fields("ItemName")

                    If Not rate = 0 Then
                        txtRateScrap.Text = rate
                    End If
                    If Not barcodeQty = 0 Then
                        txtQtyScrap.Text = barcodeQty
                    End If

                    ' The True result stands only if calcItemAmountScrap completes; an exception
                    ' there goes to the Catch block and the function returns False.
                    FillItemScrap = True
                    calcItemAmountScrap()
                    Exit Function
                End If

            End If

        Catch ex As Exception
            ' The message is shown and the error is not rethrown.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
        Return False
    End Function
#End Region
End Class
