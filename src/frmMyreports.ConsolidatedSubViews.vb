' Builds per-workstation SQL Server views for the stock and ledger reports, and handles the form's
' select-all checkboxes and report-group buttons. Each view builder derives a view name from the
' workstation name and drops any view of that name found in sys.views. It then runs a CREATE VIEW
' whose text is built by concatenating dates, ids and filter fragments, and returns the name.
' Dates are always written as invariant yyyyMMdd HH:mm:ss literals. Each report button clears
' MblnDateChange, checks a named permission, then calls LoadReports with a group name and a
' number, or shows Permission Denied.
Partial Public Class frmMyreports
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "ConsolidatedStockSUbViews"

    ''' <summary>
    ''' Rebuilds this workstation's consolidated stock view in one of four modes chosen by callMode,
    ''' compared case-insensitively, and returns the view name. CCIds is pasted in as raw SQL right
    ''' after the date condition of the tblItemStock join, so it must be empty or a fragment that
    ''' continues a boolean condition, such as one starting with AND. VchtypeIDS becomes the list
    ''' inside ParentID in(...), which picks voucher types by their parent.
    ''' </summary>
    Private Function ConsolidatedStockSubViews(ByVal callMode As String, ByVal fromdate As Date, ByVal todate As Date,
                                           ByVal CCIds As String, ByVal VchtypeIDS As Integer)
        Dim Mconn As sqlControl
        Mconn = New sqlControl
        Dim strQry As String
        Dim vwname As String
        ' The name uses the workstation name with "-" and "*" removed: its first three characters,
        ' an underscore, then three characters starting at position length minus 3. For
        ' "PC-ACCOUNTS01" the cleaned "PCACCOUNTS01" has length 12, which gives "PCA" and
        ' characters 9 to 11, "TS0", so the view is VWStockReportConsolidatedSub_PCA_TS0. Math.Max
        ' keeps the start at 1 for names shorter than four characters, so both parts then come
        ' from the start.
        vwname = "VWStockReportConsolidatedSub_" & Mid(DCSApp.StrComputerName.Replace("-", "").Replace("*", ""), 1, 3) & "_" & Mid(DCSApp.StrComputerName.Replace("-", "").Replace("*", ""), Math.Max(1, DCSApp.StrComputerName.Replace("-", "").Replace("*", "").Length - 3), 3)
        strQry = ""
        Dim tempMconn As New sqlControl
        tempMconn = New sqlControl
        ' CREATE VIEW fails if the name already exists, so any earlier view under this name is
        ' looked up in sys.views and dropped first. If the CREATE then fails, no view of this name
        ' is left.
        tempMconn.Open("select 1 as Found from sys.views where Name = '" & vwname & "'")
        If (tempMconn.RecordCount = 1) Then
            If tempMconn("Found") = 1 Then tempMconn.Execute("Drop View " & vwname)
        End If
        ' A callMode that matches no case leaves strQry empty. The old view has already been
        ' dropped at that point, and Execute is still called with the empty text.
        Select Case callMode.ToUpper
            Case "BALANCE"
                ' BALANCE is cumulative: it takes every movement dated up to todate, with no start
                ' date. TotalQty is rounded pieces in minus pieces out. vALUE is in value minus
                ' out value at BaseWACrate, forced to 0 when the rounded quantity is 0. For 10 in
                ' and 4 out at rate 5, TotalQty is 6 and vALUE is 50 - 20 = 30. HAVING drops items
                ' with a zero net. Because Srate1 to Srate5 are in GROUP BY, an item whose batches
                ' differ in those rates gives one row per rate set.
                strQry = " create View " & vwname & " as   Select DISTINCT 'Stock' AS OpenType, dbo.tblItemMaster.CategoryID , dbo.tblItemMaster.MNFID, dbo.tblItemMaster.PGID, dbo.tblItemMaster.ProductType, dbo.tblItemMaster.ItemID, dbo.tblItemMaster.ItemCode,                           dbo.tblItemMaster.ItemName, ROUND(SUM(ISNULL(dbo.MyStockHistory.TotalPieceQtyIn, 0)) - SUM(ISNULL(dbo.MyStockHistory.TotalPieceQtyOut, 0)), 3) As TotalQty, (CASE WHEN (round(SUM(isnull(TotalPieceQtyIn, 0))                          - SUM(isnull(totalPieceQtyOut, 0)), 3)) = 0 THEN 0 ELSE SUM(round(isnull(TotalPieceQtyIn, 0), 3) * round(Isnull(BaseWACrate, 0), 3)) - SUM(round(isnull(TotalPieceQtyOut, 0), 3) * round(Isnull(BaseWACrate, 0), 3)) END) AS vALUE,  dbo.tblCategories.Category, dbo.tblManufacturer.MnfName From dbo.MyStockHistory INNER Join               dbo.tblItemMaster ON dbo.tblItemMaster.ItemID = dbo.MyStockHistory.ItemID INNER Join               dbo.tblItemStock ON dbo.tblItemStock.ItemID = dbo.MyStockHistory.ItemID And dbo.MyStockHistory.BaseBatchUnique = dbo.tblItemStock.BatchUnique And dbo.tblItemStock.UnitID = 0 And               dbo.MyStockHistory.VchDate <= '" & todate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' " & CCIds & " INNER JOIN                          dbo.tblCategories ON dbo.tblItemMaster.CategoryID = dbo.tblCategories.CategoryID INNER JOIN                          dbo.tblManufacturer ON dbo.tblItemMaster.MNFID = dbo.tblManufacturer.MnfID GROUP BY dbo.tblItemMaster.CategoryID, dbo.tblItemMaster.MNFID, dbo.tblItemMaster.PGID, dbo.tblItemMaster.ProductType, dbo.tblItemMaster.ItemID, dbo.tblItemMaster.ItemCode, dbo.tblItemMaster.ItemName, dbo.tblItemStock.Srate1,                          dbo.tblItemStock.Srate2, dbo.tblItemStock.Srate3, dbo.tblItemStock.Srate4, dbo.tblItemStock.Srate5, dbo.tblCategories.Category, dbo.tblManufacturer.MnfName HAVING(ROUND(SUM(ISNULL(dbo.MyStockHistory.TotalPieceQtyIn, 0)) - SUM(ISNULL(dbo.MyStockHistory.TotalPieceQtyOut, 0)), 3) <> 0) "
            Case "Vchtype".ToUpper
                ' Has the same columns as BALANCE, but covers only movements between fromdate and
                ' todate, and only voucher types whose parent is in VchtypeIDS. CCIds is appended
                ' twice here, once inside the join condition and once after the WHERE clause, so
                ' the fragment must be valid in both places.
                strQry = " create View " & vwname & " as   Select DISTINCT 'Stock' AS OpenType, dbo.tblItemMaster.CategoryID , dbo.tblItemMaster.MNFID, dbo.tblItemMaster.PGID, dbo.tblItemMaster.ProductType, dbo.tblItemMaster.ItemID, dbo.tblItemMaster.ItemCode,                           dbo.tblItemMaster.ItemName, ROUND(SUM(ISNULL(dbo.MyStockHistory.TotalPieceQtyIn, 0)) - SUM(ISNULL(dbo.MyStockHistory.TotalPieceQtyOut, 0)), 3) As TotalQty, (CASE WHEN (round(SUM(isnull(TotalPieceQtyIn, 0))                          - SUM(isnull(totalPieceQtyOut, 0)), 3)) = 0 THEN 0 ELSE SUM(round(isnull(TotalPieceQtyIn, 0), 3) * round(Isnull(BaseWACrate, 0), 3)) - SUM(round(isnull(TotalPieceQtyOut, 0), 3) * round(Isnull(BaseWACrate, 0), 3)) END) AS vALUE,  dbo.tblCategories.Category, dbo.tblManufacturer.MnfName From dbo.MyStockHistory INNER Join               dbo.tblItemMaster ON dbo.tblItemMaster.ItemID = dbo.MyStockHistory.ItemID INNER Join               dbo.tblItemStock ON dbo.tblItemStock.ItemID = dbo.MyStockHistory.ItemID And dbo.MyStockHistory.BaseBatchUnique = dbo.tblItemStock.BatchUnique And dbo.tblItemStock.UnitID = 0 And               dbo.MyStockHistory.VchDate between '" & fromdate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & todate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' " & CCIds & " INNER JOIN                          dbo.tblCategories ON dbo.tblItemMaster.CategoryID = dbo.tblCategories.CategoryID INNER JOIN                          dbo.tblManufacturer ON dbo.tblItemMaster.MNFID = dbo.tblManufacturer.MnfID WHERE        (dbo.MyStockHistory.VchTypeID in(Select vchtypeID from tblvchtype where ParentID in(" & Trim(VchtypeIDS) & ") )) " & CCIds & " GROUP BY dbo.tblItemMaster.CategoryID, dbo.tblItemMaster.MNFID, dbo.tblItemMaster.PGID, dbo.tblItemMaster.ProductType, dbo.tblItemMaster.ItemID, dbo.tblItemMaster.ItemCode, dbo.tblItemMaster.ItemName, dbo.tblItemStock.Srate1,                          dbo.tblItemStock.Srate2, dbo.tblItemStock.Srate3, dbo.tblItemStock.Srate4, dbo.tblItemStock.Srate5, dbo.tblCategories.Category, dbo.tblManufacturer.MnfName HAVING(ROUND(SUM(ISNULL(dbo.MyStockHistory.TotalPieceQtyIn, 0)) - SUM(ISNULL(dbo.MyStockHistory.TotalPieceQtyOut, 0)), 3) <> 0) "
            Case "VchtypeQTYOUT".ToUpper
                ' Reverses the sign so that outgoing movement counts as positive: 3 pieces out and
                ' 1 in give TotalQty 2, and vALUE is likewise out value minus in value. HAVING
                ' still tests in minus out, which is non-zero exactly when out minus in is, so the
                ' same rows are kept.
                strQry = " create View " & vwname & " as   Select DISTINCT 'Stock' AS OpenType, dbo.tblItemMaster.CategoryID , dbo.tblItemMaster.MNFID, dbo.tblItemMaster.PGID, dbo.tblItemMaster.ProductType, dbo.tblItemMaster.ItemID, dbo.tblItemMaster.ItemCode,                           dbo.tblItemMaster.ItemName, ROUND(SUM(ISNULL(dbo.MyStockHistory.TotalPieceQtyOut, 0)) - SUM(ISNULL(dbo.MyStockHistory.TotalPieceQtyIn, 0)), 3) As TotalQty, (CASE WHEN (round(SUM(isnull(TotalPieceQtyOut, 0))                          - SUM(isnull(totalPieceQtyin, 0)), 3)) = 0 THEN 0 ELSE SUM(round(isnull(TotalPieceQtyOut, 0), 3) * round(Isnull(BaseWACrate, 0), 3)) - SUM(round(isnull(TotalPieceQtyIN, 0), 3) * round(Isnull(BaseWACrate, 0), 3)) END) AS vALUE,  dbo.tblCategories.Category, dbo.tblManufacturer.MnfName From dbo.MyStockHistory INNER Join               dbo.tblItemMaster ON dbo.tblItemMaster.ItemID = dbo.MyStockHistory.ItemID INNER Join               dbo.tblItemStock ON dbo.tblItemStock.ItemID = dbo.MyStockHistory.ItemID And dbo.MyStockHistory.BaseBatchUnique = dbo.tblItemStock.BatchUnique And dbo.tblItemStock.UnitID = 0 And               dbo.MyStockHistory.VchDate between '" & fromdate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & todate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' " & CCIds & " INNER JOIN                          dbo.tblCategories ON dbo.tblItemMaster.CategoryID = dbo.tblCategories.CategoryID INNER JOIN                          dbo.tblManufacturer ON dbo.tblItemMaster.MNFID = dbo.tblManufacturer.MnfID WHERE        (dbo.MyStockHistory.VchTypeID in(Select vchtypeID from tblvchtype where ParentID in(" & Trim(VchtypeIDS) & ") )) " & CCIds & " GROUP BY dbo.tblItemMaster.CategoryID, dbo.tblItemMaster.MNFID, dbo.tblItemMaster.PGID, dbo.tblItemMaster.ProductType, dbo.tblItemMaster.ItemID, dbo.tblItemMaster.ItemCode, dbo.tblItemMaster.ItemName, dbo.tblItemStock.Srate1,                          dbo.tblItemStock.Srate2, dbo.tblItemStock.Srate3, dbo.tblItemStock.Srate4, dbo.tblItemStock.Srate5, dbo.tblCategories.Category, dbo.tblManufacturer.MnfName HAVING(ROUND(SUM(ISNULL(dbo.MyStockHistory.TotalPieceQtyIn, 0)) - SUM(ISNULL(dbo.MyStockHistory.TotalPieceQtyOut, 0)), 3) <> 0) "
            Case "OTHERINOUT"
                ' Returns TotalQtyIN and TotalQtyOut separately instead of a net figure, with
                ' rounded BaseWACrate as a grouped column, so an item moved at two rates gives two
                ' rows. It ignores VchtypeIDS and keeps voucher types whose parent is outside a
                ' fixed list. It limits CCID to a fixed list, applies CCIds only in the join, and
                ' has no HAVING, so rows where in equals out remain.
                strQry = " create View " & vwname & " as   Select DISTINCT 'Stock' AS OpenType, dbo.tblItemMaster.CategoryID, dbo.tblItemMaster.MNFID, dbo.tblItemMaster.PGID, dbo.tblItemMaster.ProductType, dbo.tblItemMaster.ItemID, dbo.tblItemMaster.ItemCode, dbo.tblItemMaster.ItemName,                          SUM(ISNULL(dbo.MyStockHistory.TotalPieceQtyIn, 0)) As TotalQtyIN, SUM(ISNULL(dbo.MyStockHistory.TotalPieceQtyOut, 0)) As TotalQtyOut, ROUND(ISNULL(dbo.MyStockHistory.BaseWACrate, 0), 3) As BaseWrate,                          dbo.tblCategories.Category, dbo.tblManufacturer.MnfName  From dbo.MyStockHistory INNER Join               dbo.tblItemMaster ON dbo.tblItemMaster.ItemID = dbo.MyStockHistory.ItemID INNER Join               dbo.tblItemStock ON dbo.tblItemStock.ItemID = dbo.MyStockHistory.ItemID And dbo.MyStockHistory.BaseBatchUnique = dbo.tblItemStock.BatchUnique And dbo.tblItemStock.UnitID = 0 And                        dbo.MyStockHistory.VchDate  between '" & fromdate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & todate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' " & CCIds & " INNER JOIN                     dbo.tblCategories ON dbo.tblItemMaster.CategoryID = dbo.tblCategories.CategoryID INNER JOIN                          dbo.tblManufacturer ON dbo.tblItemMaster.MNFID = dbo.tblManufacturer.MnfID  WHERE(dbo.MyStockHistory.VchTypeID IN                              (SELECT        VchTypeID                                From dbo.tblVchType                                Where ParentID not in(1,2,3,4,5,6,1005) ))  And (dbo.MyStockHistory.CCID IN (1, 0, 2)) Group By dbo.tblItemMaster.CategoryID, dbo.tblItemMaster.MNFID, dbo.tblItemMaster.PGID, dbo.tblItemMaster.ProductType, dbo.tblItemMaster.ItemID, dbo.tblItemMaster.ItemCode, dbo.tblItemMaster.ItemName, dbo.tblItemStock.Srate1,                         dbo.tblItemStock.Srate2, dbo.tblItemStock.Srate3, dbo.tblItemStock.Srate4, dbo.tblItemStock.Srate5, dbo.tblCategories.Category, dbo.tblManufacturer.MnfName, ROUND(ISNULL(dbo.MyStockHistory.BaseWACrate, 0), 3) "
        End Select

        ' Errors here are not caught, unlike in the two view builders below, so they reach the
        ' caller.
        Mconn.Execute(strQry)
        Return vwname
    End Function

#End Region

#Region "FUNCTIONS"
    ''' <summary>
    ''' Builds this workstation's ledger view for the ledger selected in cmbLedger: an
    ''' opening-balance row, then the vouchers from frmdate through toDate. It returns the view
    ''' name. If any step throws, it shows the error in a message box and returns Nothing, so
    ''' callers must handle a Nothing result.
    ''' </summary>
    Function CreateAutoViewLedgerwithopening(ByVal frmdate As Date, ByVal toDate As Date) As String
        Dim qry As String
        Try
            Dim Mconn As sqlControl
            Mconn = New sqlControl
            Dim strQry As String
            Dim vwname As String
            ' Uses the same name rule as the stock view with the VWLedgerWithOpening_ prefix, so
            ' the different view kinds on one workstation keep separate names.
            vwname = "VWLedgerWithOpening_" & Mid(DCSApp.StrComputerName.Replace("-", "").Replace("*", ""), 1, 3) & "_" & Mid(DCSApp.StrComputerName.Replace("-", "").Replace("*", ""), Math.Max(1, DCSApp.StrComputerName.Replace("-", "").Replace("*", "").Length - 3), 3)
            strQry = ""
            Dim tempMconn As New sqlControl
            tempMconn = New sqlControl
            ' Dropping first lets CREATE VIEW succeed on every run with the new dates and ledger.
            tempMconn.Open("select 1 as Found from sys.views where Name = '" & vwname & "'")
            If (tempMconn.RecordCount = 1) Then
                If tempMconn("Found") = 1 Then tempMconn.Execute("Drop View " & vwname)
            End If
            ' The opening part sums debits and credits of non-optional vouchers for the selected
            ' DrLID dated before frmdate. With no GROUP BY it is a single aggregate row, which
            ' HAVING removes when the net is zero. For 1000 debited and 400 credited, it shows
            ' AmountD 1000 and AmountC 400, dated frmdate, with type 1005. The second part joins
            ' tblLedger on CrLID, so AccountGroup is the credited ledger's group, and it groups
            ' per voucher. UNION ALL takes column names from the first part, so VoucherNo and
            ' VoucherDate appear as vchNo and VchDate.
            strQry = " create View " & vwname & " as   SELECT        'LedgerOpening' AS OpenType, 0 AS AccountGroupID, 1 as activestatus,0 as EMPID, 0 AS RefID,0 as CCID , " & cmbLedger.ItemData(cmbLedger.SelectedIndex) & "  as DrLID, 0 as CrLID , 1005 AS VchTypeID, 0 AS column5, 'Opening' AS vchNo, '" & frmdate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' AS VchDate, 'OPENING' AS AccountGroup, 'Opening' AS vchType, '' AS UserNarration, '' AS Name, isnull( SUM(isnull(dbo.tblVoucher.AmountD,0)),0) AS AmountD, isnull(SUM(isnull(dbo.tblVoucher.AmountC,0)),0) AS AMOUNTC FROM            dbo.tblLedger INNER JOIN      dbo.tblVoucher ON dbo.tblLedger.LID = dbo.tblVoucher.DrLID INNER JOIN   dbo.tblVchType ON dbo.tblVoucher.VchTypeID = dbo.tblVchType.VchTypeID WHERE        (dbo.tblVoucher.DrLID = " & cmbLedger.ItemData(cmbLedger.SelectedIndex) & ") AND (dbo.tblVoucher.VchDate < '" & frmdate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "') and tblVoucher.Optional = 0  having  (SUM(isnull(dbo.tblVoucher.AmountD,0))-SUM(isnull(dbo.tblVoucher.AmountC,0))) <> 0  UNION ALL  SELECT        'Ledger' AS OpenType, dbo.tblAccountGroup.AccountGroupID, dbo.tblAccountGroup.Activestatus, dbo.tblEmployee.EMPID,dbo.tblVoucher.RefID,dbo.tblVoucher.CCID ,dbo.tblVoucher.DrLID,dbo.tblVoucher.CrLID, dbo.tblVoucher.VchTypeID, 0 AS column5, dbo.tblVoucher.VchNo AS VoucherNo,    dbo.tblVoucher.VchDate AS VoucherDate,  dbo.tblAccountGroup.AccountGroup AS AccountGroup, dbo.tblVchType.VchType AS VchType, dbo.tblVoucher.Mynarration AS UserNarration,  dbo.tblEmployee.Name AS Name, SUM(isnull(dbo.tblVoucher.AmountD,0)) AS AmountD, SUM(isnull(DBO.TBLVOUCHER.AMOUNTC,0)) AS AMOUNTC FROM            dbo.tblAccountGroup INNER JOIN  dbo.tblLedger ON dbo.tblAccountGroup.AccountGroupID = dbo.tblLedger.AccountGroupID INNER JOIN dbo.tblVoucher ON dbo.tblLedger.LID = dbo.tblVoucher.CrLID INNER JOIN    dbo.tblVchType ON dbo.tblVoucher.VchTypeID = dbo.tblVchType.VchTypeID LEFT OUTER JOIN   dbo.tblEmployee ON dbo.tblVoucher.SalesManID = dbo.tblEmployee.EmpID WHERE        ISNULL(tblAccountGroup.activestatus,1) = 1 and tblVoucher.Optional = 0 AND dbo.tblVoucher.DrLID =" & cmbLedger.ItemData(cmbLedger.SelectedIndex) & "  AND vchdate BETWEEN '" & frmdate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' AND '" & toDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' GROUP BY dbo.tblAccountGroup.AccountGroup, dbo.tblAccountGroup.AccountGroupID, dbo.tblVoucher.VchDate, dbo.tblVoucher.VchNo, dbo.tblVoucher.RefID, dbo.tblVoucher.VchTypeID, dbo.tblVchType.VchType, dbo.tblVoucher.Mynarration, dbo.tblEmployee.Name, dbo.tblAccountGroup.Activestatus,dbo.tblVoucher.DrLID,dbo.tblVoucher.CrLID, dbo.tblVchType .Vchtype, dbo.tblEmployee.EMPID,dbo.tblVoucher.CCID  having  (SUM(isnull(dbo.tblVoucher.AmountD,0))-SUM(isnull(dbo.tblVoucher.AmountC,0))) <> 0 "
            Mconn.Execute(strQry)
            qry = vwname
        Catch ex As Exception
            ' qry is never assigned on this path, so the function returns Nothing.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        Return qry
    End Function
    ''' <summary>
    ''' Builds this workstation's opening stock view as of DtpDate, with one row per item, batch and
    ''' cost centre. Each row has selling and MRP values, quantities in three units and a weighted
    ''' average cost. It returns the view name, or Nothing after a message box if anything throws.
    ''' </summary>
    Function CreateAutoViewOpeningStock(ByVal DtpDate As DateTime) As String
        Dim qry As String
        Try
            Dim Mconn As sqlControl
            Mconn = New sqlControl
            Dim strQry As String
            Dim vwname As String
            ' Uses the same name rule as the other views, with the VWOpeningStockReport_ prefix.
            vwname = "VWOpeningStockReport_" & Mid(DCSApp.StrComputerName.Replace("-", "").Replace("*", ""), 1, 3) & "_" & Mid(DCSApp.StrComputerName.Replace("-", "").Replace("*", ""), Math.Max(1, DCSApp.StrComputerName.Replace("-", "").Replace("*", "").Length - 3), 3)
            strQry = ""
            Dim tempMconn As New sqlControl
            tempMconn = New sqlControl
            tempMconn.Open("select 1 as Found from sys.views where Name = '" & vwname & "'")
            If (tempMconn.RecordCount = 1) Then
                If tempMconn("Found") = 1 Then tempMconn.Execute("Drop View " & vwname)
            End If
            ' Y takes each stock history row up to DtpDate whose own rounded net is non-zero, with
            ' QtyIn and QtyOut already turned into amounts at BaseWACrate. X adds the base-unit
            ' stock row (UnitID 0) for rates, MRP, unit names and texts such as "1 Box = 12 Pcs".
            ' The outer query groups per item, batch and cost centre. For 12 in and 2 out at rate
            ' 10: totalQty is 10, Value is 120 - 20 = 100, and WeightedAverageCostRate is 10. A
            ' zero total divides by 1 and gives Value 0. QTYUNIT1 to QTYUNIT3 pass modes 0, 1 and
            ' 2 to dbo.FNQTYCONVERSION.
            strQry = " create View " & vwname & " as  Select OpenType ,  CID ,MNFID,PGID, ProductType ,  ItemId, ItemCode ,Itemname ,Srate1,Srate2,Srate3,Srate4,Srate5,MRP, Sum(TotalQty) * Srate1 as SValue , Sum(TotalQty) * MRP  as MRPValue , BaseBatch ,ccid,  CostCentre ,UnitConve1,UnitConve2 , Sum(TotalQty) as totalQty ,       CAST( dbo.FNQTYCONVERSION(ItemId,BaseBatch,Sum(TotalQty),0) AS vARCHAR) + ' (' + UNIT3  +  ')' AS QTYUNIT1," & vbTab & "CAST( dbo.FNQTYCONVERSION(ItemId,BaseBatch,Sum(TotalQty),1) AS vARCHAR) + ' (' + UNIT2  +  ')' AS QTYUNIT2," & vbTab & "CAST( dbo.FNQTYCONVERSION(ItemId,BaseBatch,Sum(TotalQty),2) AS vARCHAR) + ' (' + UNIT1  +  ')' AS QTYUNIT3," & vbTab & "(SUM(QtyIn)  - SUM(QtyOut))/(case when (Sum(TotalQty))=0 then 1 else (Sum(TotalQty)) end) AS WeightedAverageCostRate  ,( CASE WHEN (round(SUM(TotalQty),3)) = 0 then 0 else (round(SUM(QtyIn) - SUM(QtyOut),3)) end)  as  [Value]   from ( " & vbTab & "select   OpenType ,   CID , MNFID, PGID,   ProductType ,  Y.ItemId, ItemCode ,Itemname ,    BaseBatch ,ccid, CostCentre,TotalQty,QtyIn,QtyOut, Srate1,Srate2,Srate3,Srate4,Srate5,MRP,    ('1 ' + Unit3 + ' = ' +  cast(Unit3Conv as varchar ) + ' '  + unit2) as UnitConve1 ,   ('1 ' + Unit2 + ' = ' +  cast(Unit1Conv as varchar ) + ' '  + unit1) as UnitConve2,Unit3,Unit2,Unit1 from    ( select  'Stock' as OpenType ,  TblItemmaster.CategoryId as CID ,tblitemmaster.MNFID as MNFID,tblitemmaster.PGID as PGID,   tblitemmaster.ProductType as ProductType ,  TblItemmaster.ItemId as ItemID , ItemCode ,Itemname ,    basebatchunique as BaseBatch ,MyStockHistory.ccid, CCName as CostCentre," & vbTab & " round(isnull(totalPieceQtyIn,0) - isnull(totalPieceQtyOut,0),3) as TotalQty  , " & vbTab & " (round( Isnull(TotalPieceQtyIn,0),3) *Isnull(BaseWACrate,0)) as QtyIn , (round(Isnull(TotalPieceQtyOut,0),3)  *  Isnull(BaseWACrate,0))  as QtyOut  " & vbTab & " from MyStockHistory inner join tblitemmaster on  tblitemmaster.ItemId = MyStockHistory.ItemId inner join tblcostcentre on tblcostcentre.ccid = MyStockHistory.ccid and MyStockHistory.Vchdate < = '" & DtpDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'  and round(isnull(totalPieceQtyIn,0) - isnull(totalPieceQtyOut,0),3) <>0 )  Y " & vbTab & "inner join tblitemstock on tblitemstock.ItemId = Y.ItemId and Y.BaseBatch = tblitemstock.batchunique AND tblitemstock.uNITid = 0 " & vbTab & " ) X  " & vbTab & " group by OpenType ,  CID ,MNFID, PGID,  ProductType ,  ItemId, ItemCode ,Itemname ,Srate1,Srate2,Srate3,Srate4,Srate5,mrp,    BaseBatch ,ccid, CostCentre ,UnitConve1,UnitConve2,Unit3,Unit2,Unit1 "
            Mconn.Execute(strQry)
            qry = vwname
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        Return qry
    End Function
#End Region
    ''' <summary>
    ''' Ticking chkAccountGroup checks every entry in LstAccountGroup, and unticking clears them
    ''' all. An empty list is left unchanged.
    ''' </summary>
    Private Sub chkAccountGroup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAccountGroup.CheckedChanged
        Try
            If chkAccountGroup.Checked = True Then
                For i = 0 To LstAccountGroup.Items.Count - 1
                    LstAccountGroup.SetItemChecked(i, True)
                Next
            Else
                For i = 0 To LstAccountGroup.Items.Count - 1
                    LstAccountGroup.SetItemChecked(i, False)
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub LstVchType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LstVchType.SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' Applies the same select-all behaviour to LstArea, driven by ChkArea.
    ''' </summary>
    Private Sub ChkArea_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkArea.CheckedChanged
        Try
            If ChkArea.Checked = True Then
                For i = 0 To LstArea.Items.Count - 1
                    LstArea.SetItemChecked(i, True)
                Next
            Else
                For i = 0 To LstArea.Items.Count - 1
                    LstArea.SetItemChecked(i, False)
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Changing the end date clears MblnDateChange, the same flag each report button clears before
    ''' loading.
    ''' </summary>
    Private Sub dtpToDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpToDate.ValueChanged
        MblnDateChange = False
    End Sub
    ''' <summary>
    ''' The AnalysisReports permission is checked for the DisplayWindow activity, and the report
    ''' group is loaded with number 0 only if that check succeeds.
    ''' </summary>
    Private Sub btnAnalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnalysis.Click
        MblnDateChange = False
        If CheckUserPermission(UserActivity.DisplayWindow, "AnalysisReports", False, "") Then
            LoadReports("AnalysisReports", 0)
        Else
            MessageBox.Show("Permission Denied", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    ''' <summary>
    ''' The permission key is StockReports, but the group passed to LoadReports is named Stock.
    ''' </summary>
    Private Sub btnStock_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStock.Click
        MblnDateChange = False
        If CheckUserPermission(UserActivity.DisplayWindow, "StockReports", False, "") Then
            LoadReports("Stock", 0)
        Else
            MessageBox.Show("Permission Denied", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    ''' <summary>
    ''' Loads the Repacking group with number 20 once the RepackingReports permission passes.
    ''' </summary>
    Private Sub btnRepacking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRepacking.Click
        MblnDateChange = False
        If CheckUserPermission(UserActivity.DisplayWindow, "RepackingReports", False, "") Then
            LoadReports("Repacking", 20)
        Else
            MessageBox.Show("Permission Denied", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    ''' <summary>
    ''' Loads the PhysicalStock group with number 41 under its own permission key.
    ''' </summary>
    Private Sub btnPhysicalStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPhysicalStock.Click
        MblnDateChange = False
        If CheckUserPermission(UserActivity.DisplayWindow, "PhysicalStockReports", False, "") Then
            LoadReports("PhysicalStock", 41)
        Else
            MessageBox.Show("Permission Denied", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    Private Sub dtpExecutionTo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpExecutionTo.ValueChanged
    End Sub
    ''' <summary>
    ''' Applies the same select-all behaviour to lstComputer.
    ''' </summary>
    Private Sub chkComputer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkComputer.CheckedChanged
        Try
            If chkComputer.Checked = True Then
                For i = 0 To lstComputer.Items.Count - 1
                    lstComputer.SetItemChecked(i, True)
                Next
            Else
                For i = 0 To lstComputer.Items.Count - 1
                    lstComputer.SetItemChecked(i, False)
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' The cost centre check runs before the permission check. While cost centres are off, the user
    ''' sees only that message and LoadReports is never reached.
    ''' </summary>
    Private Sub btnTransfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransfer.Click
        MblnDateChange = False
        If DCSApp.BlnCostCentre = False Then
            MessageBox.Show("Costcentre is not actived.", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If CheckUserPermission(UserActivity.DisplayWindow, "StockTransferReports", False, "") Then
            LoadReports("StockTransferReports", 16)
        Else
            MessageBox.Show("Permission Denied", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    ''' <summary>
    ''' Unlike the loops above, this passes the list and the checkbox state to
    ''' SetCheckedUncheckedListBox.
    ''' </summary>
    Private Sub chkPricelist_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPricelist.CheckedChanged
        SetCheckedUncheckedListBox(lstPriceList, chkPricelist.Checked)
    End Sub
End Class
