' Prepares the repacking voucher form for either a new entry or a stored voucher, all through one
' call to LoadWindow. The method resets the buttons and stores the voucher type identifiers and
' the edit flag in form fields. It then sets up the item grid columns for the parent voucher type
' and sets the allowed voucher date range. In edit mode it reads the header row by InvId from
' StrMastertableName, writes the totals into dgv by position, and fills DGVItem from
' StrDetailTableName; for parent type 20 it also fills the raw and scrap grids, then recalculates
' all three totals. The Boolean result tells the caller whether the window loaded, and it ends
' False in edit mode when the parent type held on mytrans is 41 or 1005.
Imports System.Data.SqlClient
Imports Microsoft
Imports Microsoft.Reporting
Partial Public Class frmRepacking
    Inherits Form

    ''' <summary>
    ''' Returns True when a new voucher is ready or a stored voucher with InvId refID was found and
    ''' shown. The result is set through the function name loadWindow, which VB matches without
    ''' regard to case. Parameters AdnlRefNO and ItemID are not read in this method.
    ''' </summary>
    Function LoadWindow(ByVal VchType As String, ByVal blnedit As Boolean, Optional ByVal refID As Long = -1, Optional ByVal AdnlRefNO As String = "", Optional ByVal blnSupressUserPermission As Boolean = False, Optional ByVal VchtypeID As Long = 1, Optional ByVal ParentVchTypeID As Long = 1, Optional ByVal ItemID As Integer = -1, Optional ByVal blnNoStartTrans As Boolean = False) As Boolean

        ' Every button starts enabled on each call, so state left over from a previous load does
        ' not carry into this one; any error here is ignored.
        Try
            btnSave.Enabled = True
            btnHold.Enabled = True
            btnPrint.Enabled = True
            btnDelete.Enabled = True
            btnCancel.Enabled = True
        Catch ex As Exception

        End Try

        ' This reads mytrans.MParentVchTypeID before the parameters are stored below, so it goes
        ' by the type already held on mytrans at entry. For 41 or 1005 in edit mode all five
        ' buttons are turned off, which makes the loaded voucher view-only.
        Try
            If blnedit Then
                Select Case mytrans.MParentVchTypeID
                    Case 41, 1005
                        btnSave.Enabled = False
                        btnHold.Enabled = False
                        btnPrint.Enabled = False
                        btnDelete.Enabled = False
                        btnCancel.Enabled = False
                End Select


            End If
        Catch ex As Exception

        End Try
        Try
            ' Spaces are removed from the voucher type name, so a name given with spaces is stored
            ' without them.
            MVchType = Replace(VchType, " ", "")


            MVchTypeID = VchtypeID
            MParentVchTypeID = ParentVchTypeID


            ' The edit flag is stored before clearControl runs, so that routine already sees the
            ' mode of this load.
            mblnEditMode = blnedit

            Dim Sql As sqlControl
            If blnSupressUserPermission = False Then

            End If

            ' Both filter combos are emptied and then given a single "<ALL>" entry, so a repeated
            ' load never stacks duplicate entries before the lookups for type 41 add their rows.
            clearControl()
            DirectCast(cmbFillType, ComboBox).SelectedIndex = 0
            DirectCast(cmbCategory, ComboBox).Items.Clear()
            cmbCategory.AddItem("<ALL>", 0, "", -1)
            DirectCast(cmbRack, ComboBox).Items.Clear()
            cmbRack.AddItem("<ALL>", 0, "", -1)
            Select Case MParentVchTypeID
                ' For parent type 41 the category and rack lists are filled and the physical stock
                ' panel is shown. The entered and stock quantity columns are shown only when the
                ' configured width at StrColWidth(7) is nonzero.
                Case 41


                    loadcontrol(cmbCategory, "Select CategoryID,Category From tblCategories order by Category ", False, True, True, False)
                    loadcontrol(cmbRack, "Select distinct 0 as id,Rack From tblItemMaster order by Rack ", False, True, True, False)
                    tlpPhysicalStock.Visible = True

                    If mytrans.StrColWidth(7) = 0 Then
                        DGVItem.Columns(cEnteredQty).Visible = False
                    Else
                        DGVItem.Columns(cEnteredQty).Width = Val(mytrans.StrColWidth(7))
                        DGVItem.Columns(cEnteredQty).Visible = True
                    End If
                    If mytrans.StrColWidth(7) = 0 Then
                        DGVItem.Columns(cStockQty).Visible = False
                    Else
                        DGVItem.Columns(cStockQty).Width = Val(mytrans.StrColWidth(7))
                        DGVItem.Columns(cStockQty).Visible = True
                    End If


                    ' Stock quantity, quantity, rate and MRP become read-only here, so in this
                    ' mode only the entered quantity column stays open for typing.
                    DGVItem.Columns(cStockQty).ReadOnly = True
                    DGVItem.Columns(cQty).ReadOnly = True
                    DGVItem.Columns(cRate).ReadOnly = True
                    DGVItem.Columns(cMRP).ReadOnly = True


                    ' The quantity column is relabelled and rebound to AdjustedQty, and its Name
                    ' changes too, so any later lookup by the old column name no longer finds it
                    ' for this type.
                    DGVItem.Columns(cQty).HeaderText = "AdjustedQty"
                    DGVItem.Columns(cQty).DataPropertyName = "AdjustedQty"
                    DGVItem.Columns(cQty).HeaderText = "AdjustedQty"
                    DGVItem.Columns(cQty).Name = "AdjustedQty"

                ' For every other parent type the physical stock panel and both stock columns are
                ' hidden.
                Case Else
                    tlpPhysicalStock.Visible = False
                    DGVItem.Columns(cEnteredQty).Visible = False
                    DGVItem.Columns(cStockQty).Visible = False
            End Select

            mblnNoStartTrans = blnNoStartTrans

            ' The result starts False, so any Exit Function before a successful read returns
            ' failure. Delete and Cancel stay off until a stored voucher is found.
            loadWindow = False
            btnDelete.Enabled = False
            btnCancel.Enabled = False
            panelHold.Visible = False
            panelsearch.Visible = False
            panelPrintSettings.Visible = False
            ' For voucher type 1005 the date is limited to the 365 days that end the day before
            ' the financial year starts, and it defaults to that last day. For example, with
            ' FyStartDate as day D, the allowed range is D-365 through D-1.
            If MVchTypeID = 1005 Then

                dtpVchDate.MaxDate = DCSApp.FyStartDate.AddDays(-1)
                dtpVchDate.MinDate = DCSApp.FyStartDate.AddDays(-365)
                dtpVchDate.Value = DCSApp.FyStartDate.AddDays(-1)
            Else

                ' Other types may pick from the financial year start through one day past its end.
                ' The upper bound is built as a "dd/MMM/yyyy" string and converted back to a date
                ' when it is assigned.
                dtpVchDate.MinDate = DCSApp.FyStartDate
                dtpVchDate.MaxDate = Format(DateAdd(DateInterval.Day, 1, DCSApp.FyEndDate), "dd/MMM/yyyy")
            End If

            Sql = New sqlControl()

            If blnedit = True Then
                mblnEditMode = blnedit
                mytrans.BlnEditMode = True
                btnDelete.Enabled = False
                ' Parent type 20 also reads the separate raw and scrap totals. Other types read
                ' IGSTTotal under the alias GSTTotal, so the code below reads one column name in
                ' both cases. refID is joined into the SQL text as a number.
                If MParentVchTypeID = 20 Then


                    Sql.Open("SELECT  BlnHold,ISNULL(S.Cancelled, 0) AS Cancelled, S.AutoNum, S.InvId, S.Prefix, S.PriceListID, S.CCID,  S.InvNo, S.InvDate, S.BillTime, S.MOP, S.TaxModeID, S.SalesManID, S.GrossAmt, S.TaxAmt, S.Taxable, S.NonTaxable, S.GSTTotal, S.RefNo, S.EffectiveDate, S.NetAmount, S.UserNarration  ,GrossAmtraw,Taxableraw,NonTaxableraw,GSTTotalraw,NetAmountraw,GrossAmtScrap,TaxableScrap,NonTaxableScrap,GSTTotalScrap,NetAmountScrap  FROM   " & StrMastertableName & " AS S  WHERE(S.InvId = " & refID & ") ")
                Else

                    Sql.Open("SELECT  BlnHold,ISNULL(S.Cancelled, 0) AS Cancelled, S.AutoNum, S.InvId, S.Prefix, S.PriceListID, S.CCID,  S.InvNo, S.InvDate, S.BillTime, S.MOP, S.TaxModeID, S.SalesManID, S.GrossAmt, S.TaxAmt, S.Taxable, S.NonTaxable, S.IGSTTotal AS GSTTotal, S.RefNo, S.EffectiveDate, S.NetAmount, S.UserNarration  FROM   " & StrMastertableName & " AS S  WHERE(S.InvId = " & refID & ") ")
                End If
                ' The header query is expected to return at most one row for the InvId, and an
                ' empty result goes to the "could not be opened" branch below.
                If Not Sql.eof Then
                    loadWindow = True
                    ' A loaded voucher can be deleted or cancelled (a row removed turns both off again).
                    btnDelete.Enabled = True
                    btnCancel.Enabled = True
                    mblnCancelled = False
                    ' The query wraps Cancelled in ISNULL, so the flag is 0 when the stored value
                    ' is null. A cancelled voucher shows a warning and loses only the Cancel
                    ' button; Delete stays enabled.
                    If IsDBNull(Sql("Cancelled")) = False Then
                        mblnCancelled = Sql("Cancelled")
                        If mblnCancelled = True Then
                            MsgBox("This is a cancelled voucher.", MsgBoxStyle.Exclamation)
                            btnCancel.Enabled = False
                        End If
                    End If
                    ' A held bill only raises a warning, and loading carries on as usual.
                    If Val((Sql("BlnHold"))) = 1 Then
                        MsgBox("This bill is on HOLD.", MsgBoxStyle.Exclamation)
                    End If

                    txtVchNo.Text = Sql("AutoNum")
                    ' The Tag keeps the voucher's InvID key, while the Text shows the AutoNum
                    ' number.
                    txtVchNo.Tag = Sql("InvID")

                    txtvchnoPrefix.Text = Sql("Prefix")
                    mblnCancelled = Sql("Cancelled")

                    dtpVchDate.Value = Sql("InvDate")
                    dtpVchTime.Value = Sql("BillTime")
                    cmbCostCentre.SelectItem(Val(Sql("CCID")))

                    cmbTaxMode.SelectItem(Sql("taxmodeID").ToString)

                    cmbStaff.SelectItem(Sql("SalesmanID").ToString)

                    txtRefNo.Text = Sql("RefNo")
                    ' Totals go into dgv by position, and a null database value becomes "0.00".
                    ' For type 20 the raw total sits one position after the main one and the scrap
                    ' total two after: gross uses 7, 8 and 9, and net uses 31, 32 and 33.
                    dgv.SetValue(7, IIf(IsDBNull(Sql("GrossAmt")) = True, "0.00", Sql("GrossAmt")))

                    dgv.SetValue(10, IIf(IsDBNull(Sql("Taxable")) = True, "0.00", Sql("Taxable")))
                    dgv.SetValue(13, IIf(IsDBNull(Sql("NonTaxable")) = True, "0.00", Sql("NonTaxable")))

                    dgv.SetValue(19, IIf(IsDBNull(Sql("GSTTotal")) = True, "0.00", Sql("GSTTotal")))
                    dgv.SetValue(31, IIf(IsDBNull(Sql("NetAmount")) = True, "0.00", Sql("NetAmount")))
                    If MParentVchTypeID = 20 Then
                        dgv.SetValue(8, IIf(IsDBNull(Sql("GrossAmtraw")) = True, "0.00", Sql("GrossAmtraw")))


                        dgv.SetValue(11, IIf(IsDBNull(Sql("Taxableraw")) = True, "0.00", Sql("Taxableraw")))
                        dgv.SetValue(14, IIf(IsDBNull(Sql("NonTaxableraw")) = True, "0.00", Sql("NonTaxableraw")))

                        dgv.SetValue(20, IIf(IsDBNull(Sql("GSTTotalraw")) = True, "0.00", Sql("GSTTotalraw")))

                        dgv.SetValue(32, IIf(IsDBNull(Sql("NetAmountraw")) = True, "0.00", Sql("NetAmountraw")))

                        dgv.SetValue(9, IIf(IsDBNull(Sql("GrossAmtScrap")) = True, "0.00", Sql("GrossAmtScrap")))


                        dgv.SetValue(12, IIf(IsDBNull(Sql("TaxableScrap")) = True, "0.00", Sql("TaxableScrap")))
                        dgv.SetValue(15, IIf(IsDBNull(Sql("NonTaxableScrap")) = True, "0.00", Sql("NonTaxableScrap")))

                        dgv.SetValue(21, IIf(IsDBNull(Sql("GSTTotalScrap")) = True, "0.00", Sql("GSTTotalScrap")))

                        dgv.SetValue(33, IIf(IsDBNull(Sql("NetAmountScrap")) = True, "0.00", Sql("NetAmountScrap")))
                    End If
                    txtNarration.Text = Sql("UserNarration")

                    ' The balance label shows the stored net amount until the totals are
                    ' recalculated at the end of the edit branch.
                    lblBalance.Text = Sql("NetAmount")


                    ' A fresh sqlControl is opened for the detail rows, so the header reader is
                    ' released first.
                    Sql = Nothing
                    Sql = New sqlControl
                    ' For type 20 only rows with intItemType 0 go into the main grid, because raw
                    ' and scrap rows are read separately below. Other types read every detail row
                    ' and also get the entered and stock quantities.
                    If MParentVchTypeID = 20 Then
                        Sql.Open("Select InvID,i.ItemName,i.ItemCode,SlNo,BatchUnique,Expiry,s.BaseCRate,s.GroupItemID,s.ItemStockID,s.UnitId,S.Unit,SerialNos,S.Qty,Rate,s.MRP,ITaxableAmount,TaxPer,TaxAmount,GSTTaxPer,GSTTaxAmt,INetAmount,INonTaxableAmount,s.ItemId,RateInclusive,CRate,s.Prate,s.IcessPercent, s.IcessAmt, s.IQtyCompCessPer, s.IQtyCompCessAmt, s.ID from " & StrDetailTableName & " as  s inner join tblItemMaster i on s.ItemID=i.ItemID where InvID=" & refID & " and intItemType=0 order by slno")
                    Else
                        Sql.Open("Select InvID,i.ItemName,i.ItemCode,SlNo,BatchUnique,Expiry,EnteredQty,StockQty,s.BaseCRate,s.ItemStockID,s.UnitId,S.Unit,SerialNos,S.Qty,Rate,s.MRP,ITaxableAmount,TaxPer,TaxAmount,IGSTTaxPer as GSTTaxPer,IGSTTaxAmt as GSTTaxAmt,INetAmount,INonTaxableAmount,s.ItemId,RateInclusive,CRate,s.Prate,s.IcessPercent, s.IcessAmt, s.IQtyCompCessPer, s.IQtyCompCessAmt, s.ID from " & StrDetailTableName & " as  s inner join tblItemMaster i on s.ItemID=i.ItemID where InvID=" & refID & " order by slno")

                    End If
                    Dim dg As DataGridView
                    dg = DGVItem
                    ' Existing rows are cleared, so the grid holds exactly the detail rows of this
                    ' voucher plus one blank row at the end.
                    DGVItem.Rows.Clear()

                    Do While Not Sql.eof
                        dg.Rows.Add()

                        ' The column indexes here are fixed positions in DGVItem. Item code and
                        ' name both carry ItemStockID as their Tag, batch carries BatchUnique, and
                        ' unit carries UnitId.
                        dg.Item(0, dg.RowCount - 1).Value = Sql("SlNo")
                        dg.Item(1, dg.RowCount - 1).Value = Sql("ItemCode")
                        dg.Item(1, dg.RowCount - 1).Tag = Sql("ItemStockID")
                        dg.Item(2, dg.RowCount - 1).Value = Sql("ItemName")
                        dg.Item(2, dg.RowCount - 1).Tag = Sql("ItemStockID")
                        dg.Item(3, dg.RowCount - 1).Tag = Sql("BatchUnique")

                        dg.Item(3, dg.RowCount - 1).Value = Sql("BatchUnique")
                        dg.Item(4, dg.RowCount - 1).Value = Sql("Expiry")
                        dg.Item(5, dg.RowCount - 1).Tag = Sql("UnitId")


                        dg.Item(5, dg.RowCount - 1).Value = Sql("Unit")
                        dg.Item(6, dg.RowCount - 1).Value = Sql("SerialNos")

                        ' Quantity is formatted with the GBizQty pattern, and the same text goes
                        ' into the cell's Tag as well as its Value.
                        dg.Item(9, dg.RowCount - 1).Value = Format(Val(Sql("Qty")), DCSApp.GBizQty)
                        dg.Item(9, dg.RowCount - 1).Tag = Format(Val(Sql("Qty")), DCSApp.GBizQty)

                        If Not MParentVchTypeID = 20 Then
                            ' Appending "" turns a database null into an empty string, which Val
                            ' reads as 0. So a null EnteredQty shows as zero in the GBizQty format
                            ' instead of raising an error.
                            dg.Item(8, dg.RowCount - 1).Value = Format(Val((Sql("EnteredQty") & "")), DCSApp.GBizQty)
                            dg.Item(8, dg.RowCount - 1).Tag = Format(Val((Sql("EnteredQty") & "")), DCSApp.GBizQty)
                            dg.Item(7, dg.RowCount - 1).Value = Format(Val((Sql("StockQty") & "")), DCSApp.GBizQty)
                            dg.Item(7, dg.RowCount - 1).Tag = Format(Val((Sql("StockQty") & "")), DCSApp.GBizQty)
                        End If
                        ' MRP is written to both column 11 and column 26. Amounts are formatted to
                        ' the Gdecimal number of places.
                        dg.Item(10, dg.RowCount - 1).Value = FormatAmt(Val(Sql("Rate")), DCSApp.Gdecimal)
                        dg.Item(11, dg.RowCount - 1).Value = FormatAmt(Val(Sql("MRP")), DCSApp.Gdecimal)
                        dg.Item(26, dg.RowCount - 1).Value = FormatAmt(Val(Sql("MRP")), DCSApp.Gdecimal)
                        dg.Item(13, dg.RowCount - 1).Value = FormatAmt(Val(Sql("ITaxableAmount")), DCSApp.Gdecimal)
                        dg.Item(23, dg.RowCount - 1).Value = FormatAmt(Val(Sql("INonTaxableAmount")), DCSApp.Gdecimal)
                        dg.Item(14, dg.RowCount - 1).Value = FormatAmt(Val(Sql("TaxPer")), DCSApp.Gdecimal)
                        dg.Item(15, dg.RowCount - 1).Value = FormatAmt(Val(Sql("TaxAmount")), DCSApp.Gdecimal)
                        ' Column 16 holds the GST amount in its Value and the GST percent in its
                        ' Tag.
                        dg.Item(16, dg.RowCount - 1).Value = FormatAmt(Val(Sql("GSTTaxAmt")), DCSApp.Gdecimal)
                        dg.Item(16, dg.RowCount - 1).Tag = FormatAmt(Val(Sql("GSTTaxPer")), DCSApp.Gdecimal)
                        dg.Item(17, dg.RowCount - 1).Value = FormatAmt(Val(Sql("INetAmount")), DCSApp.Gdecimal)
                        dg.Item(18, dg.RowCount - 1).Value = Sql("ItemID")
                        ' Column 18 holds the item ID as its Value and the detail row's own ID as
                        ' its Tag.
                        dg.Item(18, dg.RowCount - 1).Tag = Sql("ID")
                        dg.Item(19, dg.RowCount - 1).Value = Sql("RateInclusive")
                        dg.Item(21, dg.RowCount - 1).Value = Sql("BaseCRate")
                        dg.Item(20, dg.RowCount - 1).Value = Sql("Prate")
                        dg.Item(24, dg.RowCount - 1).Value = Sql("IcessPercent")
                        dg.Item(24, dg.RowCount - 1).Tag = Sql("IcessAmt")
                        dg.Item(25, dg.RowCount - 1).Value = Sql("IQtyCompCessPer")

                        ' Only type 20 rows carry a GroupItemID, and other types store 0 in column
                        ' 28.
                        If MParentVchTypeID = 20 Then
                            dg.Item(28, dg.RowCount - 1).Value = Sql("GroupItemID")
                        Else
                            dg.Item(28, dg.RowCount - 1).Value = 0
                        End If

                        Sql.MoveNext()
                    Loop
                    ' A blank row is added after the loaded rows, so one is there even when the
                    ' voucher has no detail rows.
                    dg.Rows.Add()
                    dg = Nothing
                    If MParentVchTypeID = 20 Then
                        Sql = Nothing
                        Sql = New sqlControl
                        ' Raw rows are those with intItemType 1. They use a shorter column layout
                        ' than DGVItem: quantity at 7, rate at 8, and MRP at both 9 and 24.
                        Sql.Open("Select s.FinishedItemID,s.FinishedItemStockID,s.GroupItemID,s.ID,InvID,i.ItemName,i.ItemCode,SlNo,BatchUnique,Expiry,s.BaseCRate,s.ItemStockID,s.UnitId,S.Unit,SerialNos,S.Qty,Rate,s.MRP,ITaxableAmount,TaxPer,TaxAmount,GSTTaxPer,GSTTaxAmt,INetAmount,INonTaxableAmount,s.ItemId,RateInclusive,CRate,s.Prate,s.IcessPercent, s.IcessAmt, s.IQtyCompCessPer, s.IQtyCompCessAmt from " & StrDetailTableName & " as  s inner join tblItemMaster i on s.ItemID=i.ItemID where InvID=" & refID & " and intItemType=1 order by slno")
                        dg = dgvItemRaw

                        dgvItemRaw.Rows.Clear()

                        Do While Not Sql.eof

                            dg.Rows.Add()

                            dg.Item(0, dg.RowCount - 1).Value = Sql("SlNo")
                            dg.Item(1, dg.RowCount - 1).Value = Sql("ItemCode")
                            dg.Item(1, dg.RowCount - 1).Tag = Sql("ItemStockID")
                            dg.Item(2, dg.RowCount - 1).Value = Sql("ItemName")
                            dg.Item(2, dg.RowCount - 1).Tag = Sql("ItemStockID")
                            dg.Item(3, dg.RowCount - 1).Tag = Sql("BatchUnique")

                            dg.Item(3, dg.RowCount - 1).Value = Sql("BatchUnique")
                            dg.Item(4, dg.RowCount - 1).Value = Sql("Expiry")
                            dg.Item(5, dg.RowCount - 1).Tag = Sql("UnitId")


                            dg.Item(5, dg.RowCount - 1).Value = Sql("Unit")
                            dg.Item(6, dg.RowCount - 1).Value = Sql("SerialNos")

                            ' As in the main grid, the Tag of the quantity cell receives the same
                            ' formatted quantity as the Value.
                            dg.Item(7, dg.RowCount - 1).Value = Format(Val(Sql("Qty")), DCSApp.GBizQty)
                            dg.Item(7, dg.RowCount - 1).Tag = Format(Val(Sql("Qty")), DCSApp.GBizQty)

                            dg.Item(8, dg.RowCount - 1).Value = FormatAmt(Val(Sql("Rate")), DCSApp.Gdecimal)

                            dg.Item(9, dg.RowCount - 1).Value = FormatAmt(Val(Sql("MRP")), DCSApp.Gdecimal)
                            dg.Item(24, dg.RowCount - 1).Value = FormatAmt(Val(Sql("MRP")), DCSApp.Gdecimal)
                            dg.Item(11, dg.RowCount - 1).Value = FormatAmt(Val(Sql("ITaxableAmount")), DCSApp.Gdecimal)
                            dg.Item(21, dg.RowCount - 1).Value = FormatAmt(Val(Sql("INonTaxableAmount")), DCSApp.Gdecimal)
                            dg.Item(12, dg.RowCount - 1).Value = FormatAmt(Val(Sql("TaxPer")), DCSApp.Gdecimal)
                            dg.Item(13, dg.RowCount - 1).Value = FormatAmt(Val(Sql("TaxAmount")), DCSApp.Gdecimal)
                            dg.Item(14, dg.RowCount - 1).Value = FormatAmt(Val(Sql("GSTTaxAmt")), DCSApp.Gdecimal)
                            dg.Item(14, dg.RowCount - 1).Tag = FormatAmt(Val(Sql("GSTTaxPer")), DCSApp.Gdecimal)
                            dg.Item(15, dg.RowCount - 1).Value = FormatAmt(Val(Sql("INetAmount")), DCSApp.Gdecimal)
                            dg.Item(16, dg.RowCount - 1).Value = Sql("ItemID")
                            dg.Item(16, dg.RowCount - 1).Tag = Sql("ID")
                            dg.Item(17, dg.RowCount - 1).Value = Sql("RateInclusive")
                            dg.Item(19, dg.RowCount - 1).Value = Sql("BaseCRate")
                            dg.Item(18, dg.RowCount - 1).Value = Sql("Prate")
                            dg.Item(22, dg.RowCount - 1).Value = Sql("IcessPercent")
                            dg.Item(22, dg.RowCount - 1).Tag = Sql("IcessAmt")
                            dg.Item(23, dg.RowCount - 1).Value = Sql("IQtyCompCessPer")
                            ' Columns 26 to 28 store FinishedItemStockID, FinishedItemID and
                            ' GroupItemID, which tie each raw row to the finished item rows held
                            ' in DGVItem column 28.
                            dg.Item(27, dg.RowCount - 1).Value = Sql("FinishedItemID")
                            dg.Item(26, dg.RowCount - 1).Value = Sql("FinishedItemStockID")
                            dg.Item(28, dg.RowCount - 1).Value = Sql("GroupItemID")

                            Sql.MoveNext()

                        Loop
                        ' A blank row is added to the raw grid as well. The reader is recreated
                        ' whether or not scrap is shown.
                        dg.Rows.Add()
                        dg = Nothing
                        Sql = Nothing
                        Sql = New sqlControl

                        ' Scrap rows have intItemType 2 and are loaded only when
                        ' mytrans.blnshowscrap is set; otherwise dgvItemScrap is left as it was.
                        ' They use the raw grid layout without the finished item and group
                        ' columns.
                        If mytrans.blnshowscrap Then
                            Sql.Open("Select s.id,InvID,i.ItemName,i.ItemCode,SlNo,BatchUnique,Expiry,s.BaseCRate,s.ItemStockID,s.UnitId,S.Unit,SerialNos,S.Qty,Rate,s.MRP,ITaxableAmount,TaxPer,TaxAmount,GSTTaxPer,GSTTaxAmt,INetAmount,INonTaxableAmount,s.ItemId,RateInclusive,CRate,s.Prate,s.IcessPercent, s.IcessAmt, s.IQtyCompCessPer, s.IQtyCompCessAmt from " & StrDetailTableName & " as  s inner join tblItemMaster i on s.ItemID=i.ItemID where InvID=" & refID & " and intItemType=2 order by slno")
                            dg = dgvItemScrap

                            dgvItemScrap.Rows.Clear()

                            Do While Not Sql.eof

                                dg.Rows.Add()

                                dg.Item(0, dg.RowCount - 1).Value = Sql("SlNo")
                                dg.Item(1, dg.RowCount - 1).Value = Sql("ItemCode")
                                dg.Item(1, dg.RowCount - 1).Tag = Sql("ItemStockID")
                                dg.Item(2, dg.RowCount - 1).Value = Sql("ItemName")
                                dg.Item(2, dg.RowCount - 1).Tag = Sql("ItemStockID")
                                dg.Item(3, dg.RowCount - 1).Tag = Sql("BatchUnique")

                                dg.Item(3, dg.RowCount - 1).Value = Sql("BatchUnique")
                                dg.Item(4, dg.RowCount - 1).Value = Sql("Expiry")
                                dg.Item(5, dg.RowCount - 1).Tag = Sql("UnitId")


                                dg.Item(5, dg.RowCount - 1).Value = Sql("Unit")
                                dg.Item(6, dg.RowCount - 1).Value = Sql("SerialNos")

                                dg.Item(7, dg.RowCount - 1).Value = Format(Val(Sql("Qty")), DCSApp.GBizQty)
                                dg.Item(7, dg.RowCount - 1).Tag = Format(Val(Sql("Qty")), DCSApp.GBizQty)

                                dg.Item(8, dg.RowCount - 1).Value = FormatAmt(Val(Sql("Rate")), DCSApp.Gdecimal)

                                dg.Item(9, dg.RowCount - 1).Value = FormatAmt(Val(Sql("MRP")), DCSApp.Gdecimal)
                                dg.Item(24, dg.RowCount - 1).Value = FormatAmt(Val(Sql("MRP")), DCSApp.Gdecimal)
                                dg.Item(11, dg.RowCount - 1).Value = FormatAmt(Val(Sql("ITaxableAmount")), DCSApp.Gdecimal)
                                dg.Item(21, dg.RowCount - 1).Value = FormatAmt(Val(Sql("INonTaxableAmount")), DCSApp.Gdecimal)
                                dg.Item(12, dg.RowCount - 1).Value = FormatAmt(Val(Sql("TaxPer")), DCSApp.Gdecimal)
                                dg.Item(13, dg.RowCount - 1).Value = FormatAmt(Val(Sql("TaxAmount")), DCSApp.Gdecimal)
                                dg.Item(14, dg.RowCount - 1).Value = FormatAmt(Val(Sql("GSTTaxAmt")), DCSApp.Gdecimal)
                                dg.Item(14, dg.RowCount - 1).Tag = FormatAmt(Val(Sql("GSTTaxPer")), DCSApp.Gdecimal)
                                dg.Item(15, dg.RowCount - 1).Value = FormatAmt(Val(Sql("INetAmount")), DCSApp.Gdecimal)
                                dg.Item(16, dg.RowCount - 1).Value = Sql("ItemID")
                                dg.Item(16, dg.RowCount - 1).Tag = Sql("ID")
                                dg.Item(17, dg.RowCount - 1).Value = Sql("RateInclusive")
                                dg.Item(19, dg.RowCount - 1).Value = Sql("BaseCRate")
                                dg.Item(18, dg.RowCount - 1).Value = Sql("Prate")
                                dg.Item(22, dg.RowCount - 1).Value = Sql("IcessPercent")
                                dg.Item(22, dg.RowCount - 1).Tag = Sql("IcessAmt")
                                dg.Item(23, dg.RowCount - 1).Value = Sql("IQtyCompCessPer")

                                Sql.MoveNext()

                            Loop
                            ' A blank row is added to the scrap grid as well.
                            dg.Rows.Add()
                            dg = Nothing
                        End If
                    End If

                Else
                    ' When no header row matches, the method returns False and leaves Delete and
                    ' Cancel disabled.
                    MsgBox("Specified SalesDetails Could not be Opened.", MsgBoxStyle.Information)
                    Exit Function
                End If
                ' Focus is given only when the voucher number box can take it.
                If txtVchNo.Enabled = True And txtVchNo.Visible = True Then txtVchNo.Focus()

                ' All three totals are recalculated from the grids after loading, so values typed
                ' into dgv above may change. All three run even when only DGVItem was filled.
                CALCTOTAL()
                CALCTOTALRaw()
                CALCTOTALScrap()
            Else
                ' New-entry mode always succeeds. The controls are cleared again after the grid
                ' setup above, and mytrans is set out of edit mode.
                loadWindow = True

                clearControl()
                mytrans.BlnEditMode = False

            End If
            Sql = Nothing
            ' In edit mode, when mytrans holds parent type 41 or 1005, False is returned even
            ' after a successful load; the buttons were already disabled at the start of the
            ' method.
            If mytrans.BlnEditMode Then
                Select Case mytrans.MParentVchTypeID
                    Case 41, 1005
                        loadWindow = False
                        Exit Function
                End Select
            End If

        Catch ex As Exception
            ' Any error shows its message and returns False. Controls filled before the error keep
            ' their values.
            MsgBox(ex.Message.ToString, MsgBoxStyle.Information)
            loadWindow = False
        End Try
    End Function


End Class
