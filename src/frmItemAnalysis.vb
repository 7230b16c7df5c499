' Shows an analysis of one stock item in several tabs: a two-column particulars grid of master
' data and quantity totals, a stock ledger for the picked date range that starts with calculated
' opening rows, charts of sales against purchases, supplier purchase rates, profit percentage and
' daily sales quantity, and a weighted-average cost flow grid. An item is chosen either through
' Loadwindow or by typing its code in txtsearch, where FillItem resolves the code into
' txtsearch.Tag and mItemID. fillItemGrid then writes the code back to txtsearch, and
' fnStockListing filters on that code, so the two must run in that order. The voucher type, cost
' centre and batch combos use the text "<All>" to mean no filter. Every query reads these combos
' together with the two date pickers. Tab selection and chart-style changes pass a tilde-separated
' chart spec to GraphGenerated.
Imports System.Windows.Forms.DataVisualization.Charting
Imports DCSCustomControls
Imports System.Data
Public Class frmItemAnalysis

    ''' <summary>
    ''' One query object shared by fillItemGrid, fnStockListing, fnWcrateFlow and FillItem, each of
    ''' which issues its own query on this same instance.
    ''' </summary>
    Dim rs As New sqlControl
    ''' <summary>
    ''' Current item id, set by Loadwindow and by a successful FillItem; the Selected handler uses
    ''' it for the first tab and the cost-flow tab, while the charts use txtsearch.Tag instead.
    ''' </summary>
    Dim mItemID As Integer
    Public ControlPassed As DCSCustomControls.TextBoxDCS
    Public ControlPassed1 As TextBox

    ''' <summary>
    ''' Does nothing when ItemID is 0. Otherwise it fills the batch combo, picks a tab, then loads
    ''' the particulars grid and the ledger; any exception is shown in a message box and not
    ''' rethrown.
    ''' </summary>
    Sub Loadwindow(ByVal ItemID As Integer, Optional Batch As String = "", Optional vchID As Integer = 0, Optional Fromdate As String = "", Optional ToDate As String = "", Optional tabindex As String = "")
        Try

            If ItemID <> 0 Then
                ' Fills the batch combo with the item's active batches; fillItemGrid reloads the
                ' same combo shortly after with ItemID as the value column and adds the "<All>"
                ' entry.
                loadcontrol(cboBatch, "select ItemStockID,BatchUnique from tblItemStock where ActiveStatus=1 and ItemID=" & ItemID, False, False, True, False)
                mItemID = Val(ItemID)
                ' An empty tabindex and "0" both pick the first tab, and "1", "3" and "4" pick
                ' those pages; any other value, such as "2" or "5", leaves the current tab as it
                ' is. A change of SelectedIndex raises TabControl1.Selected, so that tab's chart
                ' is built from txtsearch.Tag as it stands before fillItemGrid sets it.
                If tabindex = "" Then
                    Me.TabControl1.SelectedIndex = 0
                End If
                If tabindex = "0" Then
                    Me.TabControl1.SelectedIndex = 0
                ElseIf tabindex = "1" Then
                    Me.TabControl1.SelectedIndex = 1
                ElseIf tabindex = "3" Then
                    Me.TabControl1.SelectedIndex = 3
                ElseIf tabindex = "4" Then
                    Me.TabControl1.SelectedIndex = 4
                End If

                ' fillItemGrid sets txtsearch.Text to the item code, and fnStockListing filters by
                ' that text, so this order is required.
                fillItemGrid(ItemID)
                fnStockListing()

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Fills dvgCostValue with every MyStockHistory movement of the item, ordered by voucher date.
    ''' A CCID of 0 means all cost centres, and a Batch of "" or "&lt;All&gt;" means all batches;
    ''' single quotes in the batch are doubled before it is put into the SQL text.
    ''' </summary>
    Sub fnWcrateFlow(ByVal ItemID As Integer, CCID As Integer, ByVal Batch As String)
        Try
            ' Starts as Nothing, which VB concatenation treats as an empty string, so when neither
            ' filter applies nothing is appended to the query.
            Dim mCCfilter As String

            If CCID <> 0 Then
                mCCfilter = " and CCID =  " & CCID
            End If

            If Batch <> "" And Batch <> "<All>" Then
                mCCfilter = mCCfilter & " and MyStockHistory.BatchUnique =  '" & Replace(Batch, "'", "''") & "'"
            End If

            ' Joins each history row to its tblitemstock row on both item and batch. Null
            ' quantities become 0, a null unit becomes '', and the rates are rounded to two
            ' decimals.
            rs.bind(" select id,VCHDATE,MyStockHistory.BATCHUNIQUE,isnull(QTYIN,0) as QTYIN  ,isnull(QTYOUT,0) as QTYOUT,Isnull(Unit1,'') as Unit,Round(isnull(MyStockHistory.PRATE,0),2) as PRATE,Round(Isnull(MyStockHistory.SRATE,0),2) as SRATE,round(Isnull(MyStockHistory.BaseWACrate,0),2) as BaseWACrate from MyStockHistory,tblitemstock  where tblitemstock.itemID =MyStockHistory.Itemid and MyStockHistory.Batchunique =tblitemstock.BatchUnique    and MyStockHistory.ItemID=" & ItemID & mCCfilter & " Order by Vchdate ", dvgCostValue)
            ' Hides the id key column, which is the first column in the select list.
            dvgCostValue.Columns(0).Visible = False
            dvgCostValue.Columns(5).ToolTipText = "WA CRate = Sum of Total CRate for Input / Total Qty In"
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' Loads one summary row for the item, taken from its highest ItemStockID, and shows it as
    ''' Particulars/Value pairs. The subqueries count only non-cancelled history on active batches.
    ''' PurQty sums piece quantity in for voucher types whose ParentID is 2, and SalQty sums piece
    ''' quantity out for ParentID 1. AdjQty is the net of in minus out over every other parent, and
    ''' QOH is the net over all of them. The inner join to tblitemhistory means an item with no
    ''' history returns no row at all.
    ''' </summary>
    Sub fillItemGrid(ByVal ItemID As Integer)
        Try
            rs.Open("select  PLUNo,tblItemMaster.ItemID,ItemCode , ItemName, tblTaxClass.IGSTTAXPER,VAT,HSNCODE,(select sum(TotalPieceQtyIn ) - sum(TotalPieceQtyOut ) from tblItemHistory , tblitemstock  where tblItemHistory.batchunique=tblitemstock.batchunique and isnull(tblitemstock.activestatus,1)=1 and tblItemHistory.ItemID=" & ItemID & "  and tblItemHistory.Blncancel = 0 ) as QOH,(select sum(TotalPieceQtyIn ) from tblItemHistory inner join   tblitemstock on tblitemhistory.batchunique = tblitemstock.batchunique    AND Isnull(tblitemstock.activestatus, 1) = 1 inner join tblvchtype on tblItemHistory.VchTypeID = tblvchtype.VchTypeID  where tblitemhistory.ItemID=" & ItemID & " and ParentID=2 and Blncancel = 0  )as PurQty,(select sum(TotalPieceQtyIn)-sum(TotalPieceQtyOut) from tblItemHistory INNER JOIN tblItemStock on tblItemHistory.BatchUnique=tblItemStock.BatchUnique AND Isnull(tblitemstock.activestatus, 1) = 1  inner join tblvchtype on tblItemHistory.VchTypeID = tblvchtype.VchTypeID  where tblItemHistory.ItemID=" & ItemID & " and (ParentID<>2 and ParentID<>1 )and Blncancel = 0  )as AdjQty,(select sum(TotalPieceQtyOut ) from tblItemHistory INNER JOIN tblItemStock on tblItemHistory.BatchUnique=tblItemStock.BatchUnique AND Isnull(tblitemstock.activestatus, 1) = 1  inner join tblvchtype on tblItemHistory.VchTypeID = tblvchtype.VchTypeID  where tblItemHistory.ItemID=" & ItemID & " and ParentID=1 and Blncancel = 0)as SalQty,(select max(InvDate) from tblPurchase p inner join tblPurchaseItem i on p.InvID=i.InvID where i.ItemID=" & ItemID & ")as LPurDate,(select max(InvDate) from tblSales p inner join tblSalesItem i on p.InvID=i.InvID where i.ItemID=" & ItemID & ")as LSalDate,(SELECT   top 1  l.LName FROM tblLedger l INNER JOIN tblPurchase p ON l.LID = p.LedgerId INNER JOIN tblPurchaseItem pui ON p.InvId = pui.InvID INNER JOIN tblItemMaster i ON pui.ItemId = i.ItemID where i.ItemID=" & ItemID & ") as Supplier, tblItemStock.Prate ,tblItemStock.Srate1 ,tblItemStock.Srate2 ,tblItemStock.Srate3 , tblItemStock.Mrp, '' As CrDate , '' MdiDate , (select SUM(PROFIT)/(CASE WHEN SUM(PURCHASEVALUE) = 0 THEN SUM(PROFIT) ELSE SUM(PURCHASEVALUE) END )*100 AS PROFITPER from profitstatement P  where   P.ItemID=" & ItemID & ") as Profit , 1 as PartNo  from tblitemmaster inner join tblitemstock on tblitemstock.ItemId = tblitemmaster.ItemId inner join tblitemhistory on tblitemhistory.ItemId = tblitemmaster.ItemId and isnull(tblItemMaster.activestatus,1)=1 left outer join tblHSNCODE on tblHSNCODE.hsnid = tblitemmaster.HSNID  left outer join tblTaxClass on tblHSNCode.TaxClassID=TblTaxClass.TaxClassID where  tblItemStock.ItemStockID=(select max(tblItemStock.ItemStockID) from tblItemStock where ItemID=" & ItemID & ") group by tblItemMaster.ItemCode,tblItemmaster.ItemName,tblTaxClass.IGSTTAxPER,tblTaxClass.VAT,tblHSNCODE.HSNCODE,tblITEMMAster.QTy,tblITEMSTOCK.Prate,tblITEMSTOCK.SRATE1,tblITEMSTOCK.SRATE2,tblITEMSTOCK.SRATE3,tblITEMSTOCK.MRP,tblItemMaster.ItemID,tblItemMaster.PLUno")

            ' No row, for example a new item with no movements or an inactive master, falls
            ' through to the zero placeholder grid.
            If rs.RecordCount > 0 Then

                Dim mNoofBatches As Long
                ' Counts every tblitemstock row of the item that has a non-null batchcode, with no
                ' active-status filter. The batch combo, by contrast, lists only active batches.
                mNoofBatches = GetTableValue("tblitemstock", "Count(batchcode)", "where itemid = " & rs("itemid"))

                Dim mydatatable As New DataTable
                Dim results As New DataColumn("Particulars", GetType(System.String))
                Dim results2 As New DataColumn("Value", GetType(System.String))
                Dim TaxRec As String
                mydatatable.Columns.Add(results)
                mydatatable.Columns.Add(results2)
                ' Each pass appends the whole block of particulars rows for the current record of
                ' rs.
                For index As Long = 0 To rs.RecordCount - 1
                    mydatatable.Rows.Add("ItemID", rs("ItemID"))
                    mydatatable.Rows.Add("ItemCode", rs("ItemCode"))
                    mydatatable.Rows.Add("ItemName", rs("ItemName"))
                    mydatatable.Rows.Add("HSNCODE", rs("HSNCODE"))
                    ' Tax mode 2 shows the IGST percentage and mode 1 the VAT column, while mode 0
                    ' shows "0". Any other mode leaves TaxRec as Nothing, so the row's value is
                    ' empty.
                    If DCSApp.IntTaxmodeNONEVATGST = 2 Then
                        TaxRec = rs("IGSTTAXPER")
                    ElseIf DCSApp.IntTaxmodeNONEVATGST = 1 Then
                        TaxRec = rs("VAT")
                    ElseIf DCSApp.IntTaxmodeNONEVATGST = 0 Then
                        TaxRec = "0"
                    End If
                    ' Writing the resolved code and id into the search box is what fnStockListing
                    ' and the chart handlers read later. TextChanged only resets when the text is
                    ' empty, so this does not clear the grid.
                    txtsearch.Text = rs("ItemCode")
                    txtsearch.Tag = rs("ItemId")
                    mydatatable.Rows.Add("TaxPercentage", TaxRec)
                    mydatatable.Rows.Add("QtyOnHand", rs("qOH"))
                    mydatatable.Rows.Add("TotalPurchaseQty", rs("PurQty"))
                    mydatatable.Rows.Add("TotalAdjQty", rs("AdjQty"))
                    mydatatable.Rows.Add("TotalSalesQty", rs("SalQty"))
                    mydatatable.Rows.Add("Supplier", rs("Supplier"))
                    mydatatable.Rows.Add("LastPurchaseDate", rs("LPurDate"))
                    mydatatable.Rows.Add("LastSaleDate", rs("LSalDate"))
                    mydatatable.Rows.Add("PRate", rs("Prate"))
                    mydatatable.Rows.Add("SRate1", rs("Srate1"))
                    mydatatable.Rows.Add("SRate2", rs("Srate2"))
                    mydatatable.Rows.Add("SRate3", rs("Srate3"))
                    mydatatable.Rows.Add("MRP", rs("MRP"))
                    mydatatable.Rows.Add("No Of Batches", mNoofBatches)
                    mydatatable.Rows.Add("ItemCreation Date", "20-May-2017")
                    mydatatable.Rows.Add("ItemModified Date", "20-May-2017")
                    mydatatable.Rows.Add("Part No", rs("PLUNO"))
                Next
                DGVItemanalysis.DataSource = mydatatable
                ' After binding, each of the two columns takes half the grid width.
                Me.DGVItemanalysis.Columns(0).Width = DGVItemanalysis.Width / 2
                Me.DGVItemanalysis.Columns(1).Width = DGVItemanalysis.Width / 2
                ' Reloads the batch combo and then appends "<All>" and selects it, so the next
                ' fnStockListing runs without a batch filter.
                loadcontrol(cboBatch, "Select ItemID,BatchUnique from tblitemstock where ActiveStatus=1 and itemid =" & rs("itemid"), False, False, True, True)
                ' Lets queued window messages, including any raised by the combo updates, run
                ' before the next step.
                Application.DoEvents()
                cboBatch.AddItem("<All>", 0, "", -1)
                Application.DoEvents()
                cboBatch.Text = "<All>"
                Application.DoEvents()
            Else
                filldefaultgrid()
            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds dgvStockDetails as a ledger for the item code in txtsearch, then fills the three
    ''' total labels. The first half of the UNION gives one "Calculated Opening" row per stock id,
    ''' voucher type, batch and unit, summing all movements dated before the From date. The second
    ''' half lists every movement from the From date through the To date. Both halves use the same
    ''' voucher type, cost centre and batch filters, skip cancelled rows and ignore inactive
    ''' batches.
    ''' </summary>
    Function fnStockListing()
        Try

            ' Clears the old columns so that a grid which held filldefaultgrid's placeholder
            ' layout is rebuilt from the new query's columns.
            dgvStockDetails.Columns.Clear()
            Dim cmdStr As String = ""
            Dim cmdStr2 As String = String.Empty
            Dim cmdStr3 As String = String.Empty

            ' A filter is added only when the combo does not show "<All>" and an entry is really
            ' selected; typed text that matches no entry leaves SelectedIndex at -1 and adds no
            ' filter.
            If Trim(cboVchtype.Text) <> "<All>" Then
                If cboVchtype.SelectedIndex >= 0 Then
                    cmdStr = " and tblitemHISTORY.vchtypeid =" & Trim(cboVchtype.ItemData(cboVchtype.SelectedIndex))
                End If
            End If

            If Trim(cmbCostCentre.Text) <> "<All>" Then
                If cmbCostCentre.SelectedIndex >= 0 Then
                    cmdStr2 = "and tblitemHISTORY.ccid=" & Trim(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex))
                End If
            End If

            If Trim(cboBatch.Text) <> "<All>" Then
                If cboBatch.SelectedIndex >= 0 Then
                    ' Single quotes in the batch text are doubled before it is put into the SQL
                    ' literal.
                    cmdStr3 = "and tblitemHISTORY.batchunique='" & Replace(Trim(cboBatch.SelectedItem.ToString), "'", "''") & "'"
                End If
            End If

            ' The opening rows carry a net movement in only one direction. For example, 30 in and
            ' 12 out before the From date give QTYIN 18 and QTYOUT 0, while 5 in and 9 out give
            ' QTYIN 0 and QTYOUT 4. The rates on an opening row are averages of the rounded rates.
            rs.bind("SELECT  0 as invid,  0 as Vchtypeid, 'Calculated Opening' as  vchtype ,'0' as invno , '' as VchDate, tblitemhistory.batchUnique, (case  when (Sum(isnull(QTYIN,0)) - Sum(isnull(QTYOUT,0))) < 0 then 0 else  Sum(isnull(QTYIN,0)) - Sum(isnull(QTYOUT,0)) end) as QTYIN , (case  when (Sum(isnull(QTYOUT,0)) - Sum(isnull(QTYIN,0))) < 0 then 0 else Sum(isnull(QTYOUT,0)) - Sum(isnull(QTYIN,0)) end) as QTYOUT ,Isnull(Unit1,'')  as Unit  ,(case  when (Sum(isnull(totalpieceQTYIN,0)) - Sum(isnull(totalpieceQTYOUT,0))) < 0 then 0 else  Sum(isnull(totalpieceQTYIN,0)) - Sum(isnull(totalpieceQTYOUT,0)) end) as BaseQTYIN , (case  when (Sum(isnull(totalpieceQTYOUT,0)) - Sum(isnull(totalpieceQTYIN,0))) < 0 then 0 else Sum(isnull(totalpieceQTYOUT,0)) - Sum(isnull(totalpieceQTYIN,0)) end) as BaseQTYOUT ,AVG( Round(tblitemhistory.Prate,2)) as Prate ,AVG(Round( tblitemhistory.Srate,2)) as Srate ,avg(Round(tblitemhistory.Crate,2) )as Crate,ItemStockID  from tblvchtype , tblitemmaster , tblitemhistory , VWitemAnalysis , tblitemstock        where  isnull(tblitemstock.ActiveStatus,1)=1 and VWitemAnalysis.Invid = tblitemhistory.Refid And tblitemhistory.Vchtypeid = tblvchtype.Vchtypeid And tblitemmaster.ItemId = tblitemhistory.ItemID And tblitemhistory.Vchtypeid = VWitemAnalysis.Vchtypeid  and tblitemstock.BatchUnique = tblitemhistory.BatchUnique and tblitemhistory.VCHDATE< '" & dtpFromDate.ValueFormatted & "' and  tblitemhistory.VCHDATE <> '" & dtpFromDate.ValueFormatted & "' " & cmdStr & " " & cmdStr2 & " " & cmdStr3 & " and isnull(tblitemhistory.blncancel,0) =0  and ItemCode='" & Replace(txtsearch.Text.ToString, "'", "''") & "'  group by   ItemStockID,VWitemAnalysis.vchtype,  tblitemhistory.batchUnique,Unit1   Union all  SELECT   invid,VWitemAnalysis.Vchtypeid,   tblvchtype.vchtype ,invno , VchDate , tblitemhistory.batchUnique, isnull(QTYIN,0) as QTYIN ,isnull(QTYOUT,0) as QTYOUT,Isnull(Unit1,'')  as Unit  , isnull(totalpieceQTYIN,0) as BaseQTYIN ,isnull(totalpieceQTYOUT,0) as BaseQTYOUT , Round(tblitemhistory.Prate,2) as Prate ,Round( tblitemhistory.Srate,2) as Srate ,Round(tblitemhistory.Crate,2) as Crate, ItemStockID  from tblvchtype , tblitemmaster , tblitemhistory , VWitemAnalysis , tblitemstock        where isnull(tblitemstock.ActiveStatus,1)=1 and VWitemAnalysis.Invid = tblitemhistory.Refid And tblitemhistory.Vchtypeid = tblvchtype.Vchtypeid And tblitemmaster.ItemId = tblitemhistory.ItemID And tblitemhistory.Vchtypeid = VWitemAnalysis.Vchtypeid  and tblitemstock.BatchUnique = tblitemhistory.BatchUnique AND tblitemhistory.VCHDATE >= '" & dtpFromDate.ValueFormatted & "' AND  tblitemhistory.VCHDATE < ='" & dtpToDate.ValueFormatted & "' " & cmdStr & " " & cmdStr2 & " " & cmdStr3 & " and isnull(tblitemhistory.blncancel,0) =0 and ItemCode='" & Replace(txtsearch.Text.ToString, "'", "''") & "' Order by VchDate", dgvStockDetails)


            ' The labels are reset first because GetQtyBatchWise handles its own errors and then
            ' leaves its outputs unchanged. The locals below start at 0, so a failed total shows
            ' 0.
            lblBalance.Text = 0
            lblQtyIn.Text = 0
            LblQtyout.Text = 0
            Dim mqtyin As Double, mqtyout As Double, mbalance As Double
            ' Passes the same three filter fragments, so the totals match the rows just listed,
            ' counted in base piece quantity.
            GetQtyBatchWise(cmdStr, cmdStr2, cmdStr3, mqtyin, mqtyout, mbalance)
            lblBalance.Text = mbalance
            lblQtyIn.Text = mqtyin
            LblQtyout.Text = mqtyout
            lblBalance.Font = New Font("Tahoma", 11, FontStyle.Bold)
            LblQtyout.Font = New Font("Tahoma", 11, FontStyle.Bold)
            lblQtyIn.Font = New Font("Tahoma", 11, FontStyle.Bold)
            ' Hides the invid and Vchtypeid key columns, which the double-click handler reads,
            ' plus the Crate and ItemStockID columns at the end.
            dgvStockDetails.Columns(0).Visible = False
            dgvStockDetails.Columns(1).Visible = False
            dgvStockDetails.Columns(13).Visible = False
            dgvStockDetails.Columns(14).Visible = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function
    ''' <summary>
    ''' Wraps the same two-part ledger query as a derived table M and returns through the ByRef
    ''' parameters the summed base quantity in, base quantity out and their difference. Here the
    ''' openings are grouped by batchcode rather than batchUnique. For example, an opening base in
    ''' of 18, period in of 10 and period out of 6 give QtyIn 28, QtyOut 6 and BalanceQty 22.
    ''' </summary>
    Private Function GetQtyBatchWise(ByVal SQLCon As String, ByVal ccid As String, ByVal batch As String, ByRef QtyIn As Double, ByRef QtyOut As Double, ByRef BalanceQty As Double)
        Try
            Dim rsTmp As New sqlControl
            rsTmp.Open("Select  Sum(isnull(M.baseQTYIN,0)) as QTYIN ,sum(isnull(m.BaseQTYOUT,0)) as QTYout ,  (Sum(isnull(M.BaseQTYIN,0)) -sum(isnull(m.BaseQTYOUT,0))) as BalanceQty from ( SELECT  0 as invid,  0 as Vchtypeid, 'Calculated Opening' as  vchtype ,'0' as invno , '' as VchDate, tblitemhistory.batchcode, (case  when (Sum(isnull(QTYIN,0)) - Sum(isnull(QTYOUT,0))) < 0 then 0 else  Sum(isnull(QTYIN,0)) - Sum(isnull(QTYOUT,0)) end) as QTYIN , (case  when (Sum(isnull(QTYOUT,0)) - Sum(isnull(QTYIN,0))) < 0 then 0 else Sum(isnull(QTYOUT,0)) - Sum(isnull(QTYIN,0)) end) as QTYOUT, (case  when (Sum(isnull(TotalPieceQTYIN,0)) - Sum(isnull(TotalPieceQTYOUT,0))) < 0 then 0 else  Sum(isnull(TotalPieceQTYIN,0)) - Sum(isnull(TotalPieceQTYOUT,0)) end) as BaseQTYIN , (case  when (Sum(isnull(TotalPieceQTYOUT,0)) - Sum(isnull(TotalPieceQTYIN,0))) < 0 then 0 else Sum(isnull(TotalPieceQTYOUT,0)) - Sum(isnull(TotalPieceQTYIN,0)) end) as BaseQTYOUT ,Isnull(Unit1,'')  as Unit  ,AVG( Round(tblitemhistory.Prate,2)) as Prate ,AVG(Round( tblitemhistory.Srate,2)) as Srate ,avg(Round(tblitemhistory.Crate,2) )as Crate  from tblvchtype , tblitemmaster , tblitemhistory , VWitemAnalysis , tblitemstock        where  tblitemhistory.batchunique = tblitemstock.batchunique    AND Isnull(tblitemstock.activestatus, 1) = 1 and VWitemAnalysis.Invid = tblitemhistory.Refid And tblitemhistory.Vchtypeid = tblvchtype.Vchtypeid And tblitemmaster.ItemId = tblitemhistory.ItemID And tblitemhistory.Vchtypeid = VWitemAnalysis.Vchtypeid  and tblitemstock.BatchUnique = tblitemhistory.BatchUnique and tblitemhistory.VCHDATE< '" & dtpFromDate.ValueFormatted & "' and  tblitemhistory.VCHDATE <> '" & dtpFromDate.ValueFormatted & "' " & SQLCon & " " & ccid & " " & batch & " and isnull(tblitemhistory.blncancel,0) =0  and ItemCode='" & Replace(txtsearch.Text.ToString, "'", "''") & "'  group by   VWitemAnalysis.vchtype,  tblitemhistory.batchcode,Unit1   Union all  SELECT   invid,VWitemAnalysis.Vchtypeid,   tblvchtype.vchtype ,invno , VchDate , tblitemhistory.batchcode, isnull(QTYIN,0) as QTYIN ,isnull(QTYOUT,0) as QTYOUT,isnull(TotalPieceQTYIN,0) as BaseQTYIN ,isnull(TotalpieceQTYOUT,0) as BaseQTYOUT ,Isnull(Unit1,'')  as Unit  , Round(tblitemhistory.Prate,2) as Prate ,Round( tblitemhistory.Srate,2) as Srate , Round(tblitemhistory.Crate,2) as Crate  from tblvchtype , tblitemmaster , tblitemhistory , VWitemAnalysis , tblitemstock        where tblitemhistory.batchunique = tblitemstock.batchunique    AND Isnull(tblitemstock.activestatus, 1) = 1 and VWitemAnalysis.Invid = tblitemhistory.Refid And tblitemhistory.Vchtypeid = tblvchtype.Vchtypeid And tblitemmaster.ItemId = tblitemhistory.ItemID And tblitemhistory.Vchtypeid = VWitemAnalysis.Vchtypeid  and tblitemstock.BatchUnique = tblitemhistory.BatchUnique AND tblitemhistory.VCHDATE >= '" & dtpFromDate.ValueFormatted & "' AND  tblitemhistory.VCHDATE < ='" & dtpToDate.ValueFormatted & "' " & SQLCon & " " & ccid & " " & batch & " and isnull(tblitemhistory.blncancel,0) =0 and ItemCode='" & Replace(txtsearch.Text.ToString, "'", "''") & "') M ")
            If rsTmp.RecordCount > 0 Then
                ' Each value is formatted with the application's amount format and then converted
                ' back to Double, so the result is rounded to that format's precision.
                QtyIn = Format(Val(rsTmp("QTYIN")), DCSApp.GBizAmt)
                QtyOut = Format(Val(rsTmp("QTYOUT")), DCSApp.GBizAmt)
                BalanceQty = Format(Val(rsTmp("BALANCEQTY")), DCSApp.GBizAmt)
            Else
                ' With no row, all three outputs are set to zero.
                QtyIn = 0
                QtyOut = 0
                BalanceQty = 0
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function
    ''' <summary>
    ''' Shows zero placeholders when no item is chosen or the chosen item has no summary row. Unlike
    ''' fillItemGrid, it adds Total QtyIn, Total QtyOut and Balance Qty rows and shows 1 for the
    ''' batch count. It also gives the ledger grid an empty fixed column layout.
    ''' </summary>
    Private Sub filldefaultgrid()
        Try
            DGVItemanalysis.Columns.Clear()
            Dim mytable As New DataTable
            Dim results As New DataColumn("Particulars", GetType(System.String))
            Dim results2 As New DataColumn("Value", GetType(System.String))
            mytable.Columns.Add(results)
            mytable.Columns.Add(results2)
            mytable.Rows.Add("ItemCode", 0)
            mytable.Rows.Add("ItemName", 0)
            mytable.Rows.Add("TaxPercentage", 0)
            mytable.Rows.Add("QtyOnHand", 0)
            mytable.Rows.Add("TotalPurchaseQty", 0)
            mytable.Rows.Add("TotalAdjQty", 0)
            mytable.Rows.Add("TotalSalesQty", 0)
            mytable.Rows.Add("Supplier", 0)
            mytable.Rows.Add("LastPurchaseDate", 0)
            mytable.Rows.Add("LastSaleDate", 0)
            mytable.Rows.Add("PRate", 0)
            mytable.Rows.Add("SRate1", 0)
            mytable.Rows.Add("SRate2", 0)
            mytable.Rows.Add("SRate3", 0)
            mytable.Rows.Add("MRP", 0)
            mytable.Rows.Add("No Of Batches", 1)
            mytable.Rows.Add("ItemCreation Date", "0")
            mytable.Rows.Add("ItemModified Date", "0")
            mytable.Rows.Add("Part No", 0)
            mytable.Rows.Add("Total QtyIn", 0)
            mytable.Rows.Add("Total QtyOut", 0)
            mytable.Rows.Add("Balance Qty", 0)
            DGVItemanalysis.DataSource = mytable
            Me.DGVItemanalysis.Columns(0).Width = DGVItemanalysis.Width / 2
            Me.DGVItemanalysis.Columns(1).Width = DGVItemanalysis.Width / 2
            ' Clears the ledger's existing columns so that the placeholder DataTable below defines
            ' them afresh.
            dgvStockDetails.Columns.Clear()

            Dim dt As New DataTable()
            dt.Columns.Add(New DataColumn("VoucherType", GetType(String)))
            dt.Columns.Add(New DataColumn("Inv Date", GetType(String)))
            dt.Columns.Add(New DataColumn("Supplier", GetType(String)))
            dt.Columns.Add(New DataColumn("Qty IN", GetType(String)))
            dt.Columns.Add(New DataColumn("Qty Out", GetType(String)))
            dt.Columns.Add(New DataColumn("PRATE", GetType(String)))
            dt.Columns.Add(New DataColumn("SRATE", GetType(String)))
            dt.Columns.Add(New DataColumn("CRATE", GetType(String)))
            dt.Columns.Add(New DataColumn("ItemStockID", GetType(String)))
            dgvStockDetails.DataSource = dt
            Dim mLinestyles As New WindowStyles
            ' Applies the shared grid style to the particulars grid after it is bound.
            mLinestyles.GridDefaultsStyle2(DGVItemanalysis)

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub txtsearch_FontChanged(sender As Object, e As EventArgs) Handles txtsearch.FontChanged

    End Sub

    Private Sub txtsearch_GotFocus(sender As Object, e As EventArgs) Handles txtsearch.GotFocus
        ' Calls the shared focus helper for the search box; its LostFocus partner is below.
        textboxgotfocus(txtsearch)
    End Sub

    ''' <summary>
    ''' Runs on every key press, using the text as it was before that key is applied. An exact
    ''' active code moves focus to the voucher-type combo. Otherwise it opens or shows the item sub
    ''' window and hands it this box and this form so a pick can be written back. Finally, when Tag
    ''' holds a nonzero id, it reloads the batches, the particulars grid and the ledger. That id can
    ''' still be the one from an earlier lookup if this search found nothing.
    ''' </summary>
    Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtsearch.KeyDown
        Try
            ' An empty box clears the item id and shows the placeholder grid before the lookup
            ' below, which then returns False for the empty string.
            If txtsearch.Text = "" Then
                txtsearch.Tag = 0
                Me.filldefaultgrid()
            End If
            If FillItem(txtsearch.Text.ToString) = True Then
                Me.cboVchtype.Focus()
            Else
                FRMITEMSUBWINDOW.MdiParent = frmMDIParent
                DockChildForm(FRMITEMSUBWINDOW, "")

                ' A sub window that has been closed and disposed is shown again and has its form
                ' type set; a live one is made visible and brought to the front.
                If FRMITEMSUBWINDOW.IsDisposed = True Then
                    FRMITEMSUBWINDOW.Show()
                    FRMITEMSUBWINDOW.SetFormType(frmMDIParent, "", "", 1)
                Else
                    FRMITEMSUBWINDOW.SuspendLayout()
                    FRMITEMSUBWINDOW.Visible = True
                    FRMITEMSUBWINDOW.ResumeLayout()
                    FRMITEMSUBWINDOW.BringToFront()
                End If

                FRMITEMSUBWINDOW.CONTROLPASSED = txtsearch
                FRMITEMSUBWINDOW.frmMyitemanalysis = Me


                FRMITEMSUBWINDOW.Focus()
            End If
            ' Val of 0, an empty Tag or Nothing is 0, so the reload below runs only when an item
            ' id is present.
            If Val(txtsearch.Tag) <> 0 Then
                loadcontrol(cboBatch, "select ItemStockID,BatchUnique from tblItemStock where ActiveStatus=1 and ItemID=" & txtsearch.Tag, False, False, True, False)
                fillItemGrid(Val(txtsearch.Tag))
                fnStockListing()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Looks up an exact item code in vwstockQty, limited to active items with active stock. On the
    ''' first match it stores the id in txtsearch.Tag and mItemID and returns True. An empty string,
    ''' no match or a query error returns False, and a query error is also shown in a message box.
    ''' </summary>
    Private Function FillItem(ByVal SearchString As String) As Boolean
        Try

            If SearchString <> "" Then
                rs.Open("Select * from vwstockQty Where activestatus=1 and StockActiveStatus=1 and ItemCode='" & SearchString.Replace("'", "''") & "' ")
                If Not rs.eof Then
                    txtsearch.Tag = rs("ItemID")
                    mItemID = Val(rs("ItemID"))
                    Return True
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return False
    End Function

    Private Sub frmItemAnalysis_HandleCreated(sender As Object, e As EventArgs) Handles Me.HandleCreated
        Try
            Dim objwindowstyles As New WindowStyles
            ' Applies the shared window colours as soon as the form's handle exists, which is
            ' before Load runs.
            objwindowstyles.changewindowColor(Me)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the form's starting state. It shows the placeholder grid, hides the chart-style picker
    ''' until a chart tab is opened, fills the voucher type and cost centre combos, and gives all
    ''' three filter combos a selected "&lt;All&gt;" entry.
    ''' </summary>
    Private Sub frmItemAnalysis_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.filldefaultgrid()
            Me.cboGraphStyle.Visible = False
            ' Offers only voucher types whose ParentID is in the listed set, ordered by id.
            loadcontrol(cboVchtype, " Select VCHTYPEid,vCHTYPE from tblVchType where   tblVchType.ParentID in(1,2,3,4,5,6,14,15,16,17,18,19,20,41,44,1005)   order  by VchTypeID", False, False, True, False)
            loadcontrol(cmbCostCentre, " Select CCID,CCname from tblcostCentre Order by CCname ", False, False, False, True)
            cboVchtype.AddItem("<All>", 0, "", -1)
            cboVchtype.Text = "<All>"
            cmbCostCentre.AddItem("<All>", 0, "", -1)
            cmbCostCentre.Text = "<All>"
            cboBatch.AddItem("<All>", 0, "", -1)
            cboBatch.Text = "<All>"

            ' Both dates are today from midnight, so the first listing shows only the calculated
            ' opening plus today's movements, and the charts today's bills.
            dtpFromDate.Value = Today
            dtpToDate.Value = Today
            ' Skipped when the style list is empty; setting the index raises
            ' cboGraphStyle_SelectedIndexChanged, which draws only for chart tabs.
            If cboGraphStyle.Items.Count > 0 Then cboGraphStyle.SelectedIndex = 7
            Dim MyLang As New mylanguage()
            ' Has its own handler, so a language-setting failure is reported as an information box
            ' rather than through the outer exclamation box.
            Try
                MyLang.SetLanguageinForm(Me)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Information)
            End Try
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Only the first tab is refreshed by this button, and the other tab branches are empty. Charts
    ''' are rebuilt when a tab is selected or the chart style changes. The cursor is restored on
    ''' both the normal and the error path.
    ''' </summary>
    Private Sub cmdShow_Click(sender As Object, e As EventArgs) Handles cmdShow.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If TabControl1.SelectedIndex = 0 Then
                fnStockListing()
            ElseIf TabControl1.SelectedIndex = 1 Then
            ElseIf TabControl1.SelectedIndex = 2 Then
            ElseIf TabControl1.SelectedIndex = 3 Then
            ElseIf TabControl1.SelectedIndex = 4 Then
            ElseIf TabControl1.SelectedIndex = 5 Then
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the filter fragments from the combos, then fills the newly selected tab. The first
    ''' tab reloads the particulars grid from mItemID. Tab 1 draws daily net sales and purchase
    ''' amounts, and tab 2 draws the average purchase rate per party. Tab 3 draws the profit
    ''' percentage, tab 4 the daily sales quantity, and tab 5 fills the cost-flow grid.
    ''' </summary>
    Private Sub TabControl1_Selected(sender As Object, e As TabControlEventArgs) Handles TabControl1.Selected
        Dim StrVchtype As String
        Dim StrBatch As String
        Dim StrCCID As String
        Dim StrItemSearch As String
        Dim StrItemSearchPurchase As String

        ' Without an item, the item fragments stay Nothing and concatenate as empty, so the sales
        ' and purchase charts cover all items.
        If Val(txtsearch.Tag) <> 0 Then
            StrItemSearch = " and tblsalesItem.ItemId =" & Val(txtsearch.Tag)
            StrItemSearchPurchase = " and tblPurchaseItem.ItemId =" & Val(txtsearch.Tag)
        End If
        If Trim(cboVchtype.Text) <> "<All>" Then
            If cboVchtype.SelectedIndex >= 0 Then
                StrVchtype = " and tblsales.vchtypeid =" & Trim(cboVchtype.ItemData(cboVchtype.SelectedIndex))
            End If
        End If
        If Trim(cmbCostCentre.Text) <> "<All>" Then
            If cmbCostCentre.SelectedIndex >= 0 Then
                StrCCID = "and tblsales.ccid=" & Trim(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex))
            End If
        End If
        If Trim(cboBatch.Text) <> "<All>" Then
            If cboBatch.SelectedIndex >= 0 Then
                StrBatch = "and tblsales.batchunique='" & Trim(cboBatch.SelectedItem.ToString) & "'"
            End If
        End If
        Try
            cboGraphStyle.Visible = False
            Dim qrystring As String = ""
            ' The first branch tests the control's SelectedIndex, while the others test the
            ' event's TabPageIndex.
            If TabControl1.SelectedIndex = 0 Then
                fillItemGrid(mItemID)
            ElseIf e.TabPageIndex = 1 Then
                cboGraphStyle.Visible = True
                ' The chart spec is six fields joined by "~": the query, the series name, the X
                ' column, the Y column, the display name and the chart type name. GraphGenerated
                ' splits on "~", so none of these fields may contain that character.
                qrystring = "select invdate ,sum(InetAmount)  as SalesAmt  from tblsales inner join tblsalesitem  on tblsales.invid = tblsalesItem.Invid  where InvDate between '" & dtpFromDate.Value & "' and '" & dtpToDate.Value & "' " & StrCCID & StrItemSearch & " group by Invdate " & "~" & "SalesAmt" & "~" & "Invdate" & "~" & "SalesAmt" & "~" & "Sales V Purchase" & "~" & cboGraphStyle.Text.ToString
                GraphGenerated(Graph1, qrystring)
                qrystring = "Select Invdate , Sum(InetAmount) as PurchaseAmt from tblPurchase inner join tblPurchaseitem  on tblPurchase.invid = tblPurchaseitem.Invid  where InvDate between '" & dtpFromDate.Value & "' and '" & dtpToDate.Value & "' " & StrCCID & StrItemSearchPurchase & " Group by Invdate" & "~" & "PurchaseAmt" & "~" & "Invdate" & "~" & "PurchaseAmt" & "~" & "Sales V Purchase" & "~" & cboGraphStyle.Text.ToString
                GraphGenerated(Graph2, qrystring)
            ElseIf e.TabPageIndex = 2 Then
                ' The supplier-rate chart filters on the item id from Tag, so it is drawn only
                ' when an item is chosen.
                If Val(txtsearch.Tag) <> 0 Then
                    cboGraphStyle.Visible = True
                    cboGraphStyle.Visible = True
                    qrystring = "select  Party , avg(Prate) as Prate from tblPurchase, TblPurchaseItem  where tblPurchase.InvId = tblPurchaseItem.Invid and  itemId =" & txtsearch.Tag & " and invdate between '" & dtpFromDate.Value & "' and '" & dtpToDate.Value & "'  group by Party " & "~" & "Prate" & "~" & "Party" & "~" & "Prate" & "~" & "Supplier Report" & "~" & cboGraphStyle.Text.ToString
                    GraphGenerated(Graph3, qrystring)
                End If
            ElseIf e.TabPageIndex = 3 Then
                cboGraphStyle.Visible = True
                ' The profit percentage is profit divided by purchase value times 100. When
                ' purchase value sums to 0, profit is divided by itself, giving 100 for any
                ' nonzero profit. For example, profit 50 on purchase value 200 gives 25.
                qrystring = "  Select  ItemName,Sum(profit)/(Case When Sum(PurchaseValue) = 0 Then Sum(Profit) Else Sum(PurchaseValue) End )*100 As profitPer from profitstatement where itemid =" & txtsearch.Tag & " And invdate between '" & Me.dtpFromDate.Value & "' and '" & Me.dtpToDate.Value & "'   group by ItemCode, ItemName order by ItemName " & "~" & "profitPer" & "~" & "ItemName" & "~" & "profitPer" & "~" & "Profit Report" & "~" & cboGraphStyle.Text.ToString
                GraphGenerated(Graph4, qrystring)
            ElseIf e.TabPageIndex = 4 Then
                If Val(txtsearch.Tag) <> 0 Then
                    cboGraphStyle.Visible = True
                    qrystring = "select  Invdate , sum(Qty) as Qty from tblsales, TblSAlesItem  where tblSAles.InvId = tblSAlesItem.Invid and  itemId =" & txtsearch.Tag & " and invdate between '" & dtpFromDate.Value & "' and '" & dtpToDate.Value & "'  group by Invdate " & "~" & "Qty" & "~" & "Invdate" & "~" & "Qty" & "~" & "Item movement Report" & "~" & cboGraphStyle.Text.ToString
                    GraphGenerated(Graph5, qrystring)
                End If
            ElseIf e.TabPageIndex = 5 Then
                ' Passes the cost centre id from the selected combo entry and the batch text;
                ' fnWcrateFlow treats a CCID of 0 and a batch of "<All>" as no filter.
                fnWcrateFlow(mItemID, Val(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex)), cboBatch.Text)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a query that unions daily sales and purchase bill totals, with each half putting 0 in
    ''' the other column. When s is 1 it uses the two date pickers. Otherwise it runs from the first
    ''' day of the current month, obtained by adding the month count since day 0 back to day 0, up
    ''' to the current time.
    ''' </summary>
    Private Sub bindsalechart(Optional s As Integer = 0)
        Try
            Dim SqlStr As String = ""
            If s = 1 Then
                SqlStr = "select  InvDate AS Monthname,isnull(sum(BillAmt),0) as SalesAmt , Sum( 0) as PurchaseAmt from tblSales where InvDate between '" & Me.dtpFromDate.Value & "' and '" & Me.dtpToDate.Value & "' " &
                      "Group by InvDate " &
                      "Union  " &
                      " select InvDate AS Monthname,Sum( 0) as SalesAmt , isnull(sum(BillAmt),0) as PurchaseAmt  from tblPurchase where InvDate between '" & Me.dtpFromDate.Value & "' and '" & Me.dtpToDate.Value & "' " &
                      "Group by InvDate"
            Else
                SqlStr = "select  InvDate AS Monthname,isnull(sum(BillAmt),0) as SalesAmt , Sum( 0) as PurchaseAmt from tblSales where InvDate between " &
                       "(SELECT DATEADD(m, DATEDIFF(m, 0, GETDATE()), 0))" &
                       " and " &
                       "(select getdate()) " &
                       "Group by InvDate " &
                       " Union  select InvDate AS Monthname,Sum( 0) as SalesAmt , isnull(sum(BillAmt),0) as PurchaseAmt   from tblpurchase where InvDate between " &
                       "(SELECT DATEADD(m, DATEDIFF(m, 0, GETDATE()), 0))" &
                       " and " &
                       "(select getdate()) Group by InvDate"
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub btnShow_Click(sender As Object, e As EventArgs)
        bindsalechart(1)
    End Sub
    Private Sub btnSupplierShow_Click(sender As Object, e As EventArgs)
    End Sub
    Private Sub bindProfitchart(Optional s As Integer = 0)
    End Sub
    Public Sub bindItemMovemnt(Optional s As Integer = 0)
    End Sub
    Private Sub txtsearch_LostFocus(sender As Object, e As EventArgs) Handles txtsearch.LostFocus
        ' Calls the shared lost-focus helper so the search box styling is undone.
        textboxlostfocus(txtsearch)
    End Sub

    ''' <summary>
    ''' Clearing the box resets Tag to 0 so the Val(Tag) checks in the chart and reload code see no
    ''' item, and it shows the placeholder grid.
    ''' </summary>
    Private Sub txtsearch_TextChanged(sender As Object, e As EventArgs) Handles txtsearch.TextChanged
        If txtsearch.Text = "" Then
            txtsearch.Tag = 0
            Me.filldefaultgrid()
        End If
    End Sub
    ''' <summary>
    ''' Opens the spec's query on a new query object, binds the chart to its DataTable and replaces
    ''' the chart's series with one built from the spec. Because each series is renamed to the
    ''' display name, the next call finds exactly one series and removes it. If the type name is not
    ''' a SeriesChartType name, Enum.Parse throws after the series is added and the error is shown.
    ''' </summary>
    Sub GraphGenerated(Gr As Chart, ByVal strgraphQry As String)
        Try

            Dim strTmp() As String = Split(strgraphQry, "~")

            Dim rsTmp As New sqlControl
            rsTmp.Open(strTmp(0))

            Gr.DataSource = rsTmp.sqlDT
            Gr.DataBind()

            Gr.BackColor = My.Settings.MyBGColor

            ' The old series is removed only when exactly one exists; with two or more, all of
            ' them stay and another is added.
            If Gr.series.count = 1 Then
                Gr.series.removeAt(0)
            End If
            Gr.series.add(strTmp(1))

            With Gr.Series(strTmp(1))
                .XValueMember = strTmp(2)
                ' The X type is chosen from the column name, ignoring case. For example, "Invdate"
                ' contains DATE and gives Date, while "Party" and "ItemName" give String.
                If (InStr(1, UCase(strTmp(2)), "DATE") > 0) Then
                    .XValueType = ChartValueType.Date
                ElseIf (InStr(1, UCase(strTmp(2)), "TIME") > 0) Then
                    .XValueType = ChartValueType.Time
                Else
                    .XValueType = ChartValueType.String
                End If
                .YValueMembers = strTmp(3)
                .YValueType = ChartValueType.Int32
                ' Expects a chart area named "ChartArea1" and a legend named "Legend1" on every
                ' chart passed in.
                Gr.ChartAreas("ChartArea1").BackColor = My.Settings.MyBGColor
                .ChartType = [Enum].Parse(GetType(SeriesChartType), strTmp(5), True)
                Gr.Legends("Legend1").BackColor = My.Settings.MyBGColor
                .Name = strTmp(4)

            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Redraws the chart on the current tab in the newly chosen style, using the same filters and
    ''' queries as the Selected handler. Unlike that handler, it also redraws tabs 2 and 4 when no
    ''' item is chosen, and it has no branch for tab 5.
    ''' </summary>
    Private Sub cboGraphStyle_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboGraphStyle.SelectedIndexChanged
        Dim StrVchtype As String
        Dim StrBatch As String
        Dim StrCCID As String
        Dim StrItemSearch As String
        Dim StrItemSearchPurchase As String

        If Val(txtsearch.Tag) <> 0 Then
            StrItemSearch = " and tblsalesItem.ItemId =" & Val(txtsearch.Tag)
            StrItemSearchPurchase = " and tblPurchaseItem.ItemId =" & Val(txtsearch.Tag)
        End If
        If Trim(cboVchtype.Text) <> "<All>" Then
            If cboVchtype.SelectedIndex >= 0 Then
                StrVchtype = " and tblsales.vchtypeid =" & Trim(cboVchtype.ItemData(cboVchtype.SelectedIndex))
            End If
        End If
        If Trim(cmbCostCentre.Text) <> "<All>" Then
            If cmbCostCentre.SelectedIndex >= 0 Then
                StrCCID = "and tblsales.ccid=" & Trim(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex))
            End If
        End If
        If Trim(cboBatch.Text) <> "<All>" Then
            If cboBatch.SelectedIndex >= 0 Then
                StrBatch = "and tblsales.batchunique='" & Trim(cboBatch.SelectedItem.ToString) & "'"
            End If
        End If
        Try
            Dim qrystring As String
            If TabControl1.SelectedIndex = 1 Then
                qrystring = "select invdate ,sum(InetAmount)  as SalesAmt  from tblsales inner join tblsalesitem  on tblsales.invid = tblsalesItem.Invid  where InvDate between '" & dtpFromDate.Value & "' and '" & dtpToDate.Value & "' " & StrCCID & StrItemSearch & " group by Invdate " & "~" & "SalesAmt" & "~" & "Invdate" & "~" & "SalesAmt" & "~" & "Sales V Purchase" & "~" & cboGraphStyle.Text.ToString
                GraphGenerated(Graph1, qrystring)
                qrystring = "Select Invdate , Sum(InetAmount) as PurchaseAmt from tblPurchase inner join tblPurchaseitem  on tblPurchase.invid = tblPurchaseitem.Invid  where InvDate between '" & dtpFromDate.Value & "' and '" & dtpToDate.Value & "' " & StrCCID & StrItemSearchPurchase & " Group by Invdate" & "~" & "PurchaseAmt" & "~" & "Invdate" & "~" & "PurchaseAmt" & "~" & "Sales V Purchase" & "~" & cboGraphStyle.Text.ToString
                GraphGenerated(Graph2, qrystring)
            ElseIf TabControl1.SelectedIndex = 2 Then
                qrystring = "select  Party , avg(Prate) as Prate from tblPurchase, TblPurchaseItem  where tblPurchase.InvId = tblPurchaseItem.Invid and  itemId =" & txtsearch.Tag & " and invdate between '" & dtpFromDate.Value & "' and '" & dtpToDate.Value & "'  group by Party " & "~" & "Prate" & "~" & "Party" & "~" & "Prate" & "~" & "Supplier Report" & "~" & cboGraphStyle.Text.ToString
                GraphGenerated(Graph3, qrystring)
            ElseIf TabControl1.SelectedIndex = 3 Then
                qrystring = "  Select  ItemName,Sum(profit)/(Case When Sum(PurchaseValue) = 0 Then Sum(Profit) Else Sum(PurchaseValue) End )*100 As profitPer from profitstatement where itemid =" & txtsearch.Tag & " And invdate between '" & Me.dtpFromDate.Value & "' and '" & Me.dtpToDate.Value & "'   group by ItemCode, ItemName order by ItemName " & "~" & "profitPer" & "~" & "ItemName" & "~" & "profitPer" & "~" & "Profit Report" & "~" & cboGraphStyle.Text.ToString
                GraphGenerated(Graph4, qrystring)
            ElseIf TabControl1.SelectedIndex = 4 Then
                qrystring = "select  Invdate , sum(Qty) as Qty from tblsales, TblSAlesItem  where tblSAles.InvId = tblSAlesItem.Invid and  itemId =" & txtsearch.Tag & " and invdate between '" & dtpFromDate.Value & "' and '" & dtpToDate.Value & "'  group by Invdate " & "~" & "Qty" & "~" & "Invdate" & "~" & "Qty" & "~" & "Item movement Report" & "~" & cboGraphStyle.Text.ToString
                GraphGenerated(Graph5, qrystring)
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the voucher behind a ledger row. Header clicks, with a RowIndex of -1, are ignored.
    ''' Calculated opening rows carry Vchtypeid 0 and so open nothing.
    ''' </summary>
    Private Sub dgvStockDetails_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvStockDetails.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub

        Dim mInvID As Integer
        Dim mVchtypeID As Integer
        Dim mItemStockId As Integer
        Dim mParentId As Integer
        mInvID = Val(dgvStockDetails.Rows(e.RowIndex).Cells(0).Value.ToString)
        mVchtypeID = Val(dgvStockDetails.Rows(e.RowIndex).Cells(1).Value.ToString)
        mItemStockId = Val(dgvStockDetails.Rows(e.RowIndex).Cells(12).Value.ToString)
        If mVchtypeID > 0 Then
            ' The voucher type's ParentID is looked up and passed to LoadForm along with the
            ' invoice id, and a nonzero stock id is passed as a True flag.
            mParentId = GetTableValue("tblVchType", "ParentID", "where VchTypeID=" & mVchtypeID)

            LoadForm("", True, mInvID, False, mVchtypeID, mParentId, mItemStockId <> 0, False, Nothing, False, Nothing, "")

        End If
    End Sub
End Class
