' Loads an item picked on the repacking form into its entry fields, choosing the loader by the
' selected tab of tabItems. FillItem routes to FillItemMain, FillItemRaw or FillItemScrap;
' FillItemMain queries vwstockQty through the form's shared rs recordset by the first identifier
' given, then fills dgvItemMaster with a fixed sequence of label/value rows and copies item, rate,
' tax and quantity into the text boxes. When a barcode weighing machine is enabled, the scanned
' code first becomes a batch code plus gross and net weights, which later override quantity and
' rate. Ambiguous code or batch lookups hand off to fillBatchSubWindow instead, and a completed
' fill ends by calling calcItemAmount.
Partial Public Class frmRepacking
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns True once a loader has been called, whatever that loader itself returned, since the
    ''' loaders' Boolean results are ignored here.
    ''' </summary>
    Private Function FillItem(SearchStringItemCode As String, ItemID As Integer, Itemstockid As Integer, BatchCode As String) As Boolean
        Try
            If tabItems.SelectedTab Is tpgFinishedProduct Then
                FillItemMain(SearchStringItemCode, ItemID, Itemstockid, BatchCode)
                Return True
            ElseIf tabItems.SelectedTab Is tpgRawMaterials Then
                FillItemRaw(SearchStringItemCode, ItemID, Itemstockid, BatchCode)
                Return True
            ElseIf mytrans.blnshowscrap Then
                If tabItems.SelectedTab Is tpgScrap Then
                    FillItemScrap(SearchStringItemCode, ItemID, Itemstockid, BatchCode)
                    Return True
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            ' Any exception from a loader is shown to the user and reported as False rather than
            ' propagated.
            MsgBox(ex.Message, MsgBoxStyle.Information)
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Returns True only after a stock row was found and the form filled; every other path,
    ''' including a hand-off to the batch picker or an exception, ends at the False assignment at
    ''' the bottom.
    ''' </summary>
    Private Function FillItemMain(SearchStringItemCode As String, ItemID As Integer, Itemstockid As Integer, BatchCode As String) As Boolean
        Try
            Dim NewBatchCode = BatchCode
            Dim BatchGrossWeight As Double = 0
            Dim BatchNetWeight As Double = 0
            Dim CheckLength As Long = 1000
            Dim blnGrossWeightAssigned As Boolean = False
            ' With the weighing machine disabled the stored machine value is cleared, so no weight
            ' parsing can apply to this lookup.
            If mytrans.BLNEnableBarCodeWeighingMachine = False Then
                mytrans.StrBarCodeWeighingMachineValue = ""
            Else
                'check  value 2 digit is 02 or not
                If myleft(Trim(BatchCode), 2) = myleft("", 2) Then
                    'pass case
                Else
                    ' The scanned text is split into a batch code and weights; a positive gross
                    ' weight afterwards marks the scan as weighed, which later bypasses the
                    ' multiple-match picker.
                    NewBatchCode = getBatchCodeFromWeighingMachine(Trim(BatchCode), BatchGrossWeight, BatchNetWeight, mytrans.StrBarCodeWeighingMachineValue, CheckLength)
                    If BatchGrossWeight > 0 Then blnGrossWeightAssigned = True
                End If
            End If
            ''pass condition when 2 digit not match
            'base on setting parameter
            txtTaxPer.Tag = ""
            ' With no identifier of any kind there is nothing to query, so the lookup fails at
            ' once.
            If Itemstockid <= 0 And ItemID <= 0 And SearchStringItemCode.Trim = "" And NewBatchCode.Trim = "" Then
                Return False
            Else
                ' Identifiers are tried in a fixed priority: stock ID, then item ID, then item
                ' code, then batch code; only the first one present is used.
                If Itemstockid > 0 Then
                    rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemstockID=" & Itemstockid & "")
                ElseIf ItemID > 0 Then
                    rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemID=" & ItemID & "")
                ElseIf SearchStringItemCode.Trim <> "" Then
                    rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemCode='" & Replace(SearchStringItemCode.ToString, "'", "''") & "'")
                    ' Several stock rows for one item code normally need the user to choose a
                    ' batch, so the picker opens and this call stops; a weighed scan skips this
                    ' and takes the first row.
                    If rs.RecordCount > 1 And blnGrossWeightAssigned = False Then
                        Call fillBatchSubWindow("", SearchStringItemCode.ToString)
                        Return False
                    End If
                ElseIf NewBatchCode.Trim <> "" Then
                    ' The batch code is placed in the search box before querying, so it stays
                    ' visible if the picker is shown; a successful fill later replaces it with the
                    ' item code.
                    txtSearch.Text = NewBatchCode.ToString
                    rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and BatchCode='" & Replace(NewBatchCode.ToString, "'", "''") & "'")
                    If rs.RecordCount > 1 And blnGrossWeightAssigned = False Then
                        Call fillBatchSubWindow(NewBatchCode.ToString, "")
                        Return False
                    End If
                Else

                End If
                ' The grid is rebuilt from scratch each time, so its row positions are fixed by
                ' the order of the Add calls below.
                dgvItemMaster.Rows.Clear()
                Dim Rs2 As New sqlControl
                Dim blnLrPrior As Boolean = False
                If Not rs.eof() Then
                    ' A null quantity shows as 0 on-hand.
                    lblQoh.Text = IIf(IsDBNull(rs("Qty")) = True, 0, rs("Qty"))
                    dgvItemMaster.Rows.Add(rs("ItemName"), rs("ItemName"))
                    dgvItemMaster.Rows.Add(rs("Itemcode"), rs("Itemcode"))
                    dgvItemMaster.Rows.Add(rs("BatchUnique"), rs("BatchUnique"))

                    If Val(rs("BlnExpiry")) = 1 And IsDate(rs("ExpiryDate")) Then
                        dgvItemMaster.Rows.Add("Expiry" & FormatDateTime(rs("ExpiryDate"), DateFormat.ShortDate), FormatDateTime(rs("ExpiryDate"), DateFormat.ShortDate))
                    Else
                        dgvItemMaster.Rows.Add("ExpiryNA", "20-Jun-2025")
                    End If
                    Dim MRP As Double = rs("MRP")
                    ' Only voucher types 20 and 41 add the Prate row and load txtrate from it,
                    ' which shifts every later grid row down by one.
                    Select Case MParentVchTypeID
                        Case Is = 20, 41 'Purchase Invoice or purchase return
                            txtrate.Text = FormatAmt(Val(rs("Prate").ToString), "")
                            dgvItemMaster.Rows.Add("Prate" & FormatAmt(Val(rs("Prate")), DCSApp.Gdecimal), Val(rs("Prate")))
                    End Select

                    dgvItemMaster.Rows.Add("MRP" & FormatAmt(Val(MRP), DCSApp.Gdecimal), Val(MRP))
                    dgvItemMaster.Rows.Add("Unit " & rs("Unit1"), rs("Unit1"))
                    Dim Rs3 As sqlControl
                    ' The tax mode's item data selects the source of the tax rate: 0 means no tax,
                    ' 1 takes the VAT column, 2 takes IGSTTaxPer, and anything else falls to no
                    ' tax.
                    If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 0 Then
                        txtTaxPer.Text = 0
                        dgvItemMaster.Rows.Add("Tax%NA", 0)
                    ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 1 Then
                        txtTaxPer.Text = FormatAmt(Val(Val(rs("VAT"))), DCSApp.Gdecimal)
                        dgvItemMaster.Rows.Add("Tax%" & FormatAmt(Val(txtTaxPer.Text), DCSApp.Gdecimal), Val(txtTaxPer.Text))
                    ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then
                        ' Items with more than one tax class get their rate from dbo.GetTaxPer for
                        ' the voucher date, falling back to the view's IGSTTaxPer if that query
                        ' returns no row.
                        If Val(rs("NoofTaxClass")) > 1 Then
                            Rs3 = New sqlControl
                            Rs3.Open("Select itemID ,dbo.GetTaxPer(" & Val(rs("ItemID")) & ",'" & Format(dtpVchDate.Value, "dd/MMM/yyy") & "') as IGSTTaxPer from tblitemmaster where ItemID=" & rs("ItemID"))
                            If Rs3.eof() = False Then
                                txtTaxPer.Text = FormatAmt(Val(Val(Rs3("IGSTTaxPer"))), DCSApp.Gdecimal)
                            Else
                                txtTaxPer.Text = FormatAmt(Val(Val(rs("IGSTTaxPer"))), DCSApp.Gdecimal)
                            End If
                        Else
                            txtTaxPer.Text = FormatAmt(Val(Val(rs("IGSTTaxPer"))), DCSApp.Gdecimal)

                        End If
                        ' Slab-taxed items keep the slab string in txtTaxPer.Tag and derive the
                        ' percentage from it using the current value of txtrate, which at this
                        ' point is not yet the weighing-machine net weight.
                        If Val(rs("blnSlabSystem")) > 0 Then
                            txtTaxPer.Tag = rs("slabtaxString")
                            If Val(rs("NoofTaxClass")) > 1 Then
                                Dim RsS As New sqlControl
                                RsS.Open("Select itemID ,dbo.GetTaxPerSlab(" & Val(rs("ItemID")) & ",'" & Format(dtpVchDate.Value, "dd/MMM/yyy") & "') as slabtaxString from tblitemmaster where ItemID=" & rs("ItemID"))
                                If RsS.eof() = False Then
                                    txtTaxPer.Tag = (RsS("slabtaxString"))
                                    txtTaxPer.Text = Val(getSlabbasedTaxRate(RsS("slabtaxString"), Val(txtrate.Text)))
                                End If
                            Else
                                txtTaxPer.Tag = (rs("slabtaxString"))
                                txtTaxPer.Text = Val(getSlabbasedTaxRate(rs("slabtaxString"), Val(txtrate.Text)))
                            End If
                        End If
                        dgvItemMaster.Rows.Add("Tax%" & FormatAmt(Val(txtTaxPer.Text), DCSApp.Gdecimal), Val(txtTaxPer.Text))
                    Else
                        dgvItemMaster.Rows.Add("Tax%NA", 0)
                        txtTaxPer.Text = 0
                    End If
                    Select Case mytrans.MParentVchTypeID
                        Case Is = 20 'Purchase Invoice

                            dgvItemMaster.Rows.Add("PRI:" & FormatAmt(Val(Val(rs("RateInclusivePurchase"))), DCSApp.Gdecimal), rs("RateInclusivePurchase"))
                        Case Else
                            dgvItemMaster.Rows.Add("PRI:" & FormatAmt(Val(Val(rs("RateInclusivePurchase"))), DCSApp.Gdecimal), rs("RateInclusivePurchase"))
                    End Select

                    dgvItemMaster.Rows.Add("CRATE" & FormatAmt(Val(rs("CRate")), DCSApp.Gdecimal), rs("CRate"))
                    dgvItemMaster.Rows.Add("PRATE" & FormatAmt(Val(rs("PRate")), DCSApp.Gdecimal), rs("PRate"))
                    dgvItemMaster.Rows.Add("UnitID" & FormatAmt(Val(rs("UNITID")), DCSApp.Gdecimal), rs("UNITID"))
                    ' Cess rows carry real values only in tax mode 2; other modes add zero
                    ' placeholders so the row count stays the same.
                    If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then

                        dgvItemMaster.Rows.Add("CessPer" & FormatAmt(Val(rs("CessPer")), DCSApp.Gdecimal), rs("CessPer"))
                        dgvItemMaster.Rows.Add("ComCessQty" & FormatAmt(Val(rs("CompCessQty")), DCSApp.Gdecimal), rs("CompCessQty"))
                    Else
                        dgvItemMaster.Rows.Add("CessPer:00", 0)
                        dgvItemMaster.Rows.Add("ComCessQty:00", 0)

                    End If
                    dgvItemMaster.Rows.Add("AgentCom:" & FormatAmt(Val(rs("agentCommPer")), DCSApp.Gdecimal), rs("agentCommPer"))
                    dgvItemMaster.Rows.Add("Coolie:" & FormatAmt(Val(rs("Coolie")), DCSApp.Gdecimal), rs("Coolie"))
                    ' These indices are positional: without the Prate row, rows 9 to 11 are PRATE,
                    ' UnitID and CessPer; with the Prate row for types 20 or 41 they are CRATE,
                    ' PRATE and UnitID.
                    dgvItemMaster.Rows(11).Visible = False
                    dgvItemMaster.Rows(10).Visible = False
                    dgvItemMaster.Rows(9).Visible = False
                    ' The item and stock IDs are kept in the Tag properties of the text boxes, and
                    ' the MRP in txtrate.Tag, for code that reads the entry later.
                    txtSearch.Text = rs("Itemcode")
                    txtItemName.Tag = rs("ItemID")
                    txtSearch.Tag = (rs("itemstockID"))
                    txtrate.Tag = (MRP)
                    txtQty.Text = 1
                    txtItemName.Text = rs("ItemName")
                    ' Weights from a weighed scan override the defaults: a net weight of, say, 2.5
                    ' replaces the rate and a gross weight replaces the quantity of 1.
                    If BatchNetWeight <> 0 Then
                        txtrate.Text = (BatchNetWeight)

                    End If
                    If BatchGrossWeight <> 0 Then
                        txtQty.Text = BatchGrossWeight
                    End If
                    ' The result is set before calcItemAmount runs so the amount is recalculated
                    ' from the freshly filled rate, quantity and tax.
                    FillItemMain = True
                    Call calcItemAmount()
                    Exit Function
                Else

                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
        ' Reached when no row matched or an exception was caught.
        FillItemMain = False
    End Function

End Class
