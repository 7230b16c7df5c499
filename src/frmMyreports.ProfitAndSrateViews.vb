' Builds per-workstation SQL Server objects for report queries: a stock view as of a date, a
' profit view for a date range, and an empty consolidated stock table. Each method derives the
' object name from the computer name, drops any existing object of that name, creates it again and
' returns the name. Because the name depends on the workstation, repeated calls from one computer
' replace the earlier object, while other computers get their own. On an error a message box is
' shown and the function returns Nothing.
Imports System.Data.SqlClient
Imports Google.Apis.Drive.v3
Partial Public Class frmMyreports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the name of a view that lists each item batch per cost centre whose net piece
    ''' quantity up to DtpDate is not zero. Each row is valued at sale rate 1 and at purchase rate.
    ''' </summary>
    Public Function CreateAutoViewWithSrate(ByVal DtpDate As Date) As String
        Try
            Dim SQL As New sqlControl
            ' The suffix is built from the computer name with "-" and "*" removed: its first three
            ' characters, then three characters starting at position length minus 3. For example,
            ' "PCSALES01" gives "VWStockReportWithSrate_PCS_ES0". A name of two characters such as
            ' "AB" gives "AB" for both parts.
            Dim VWStockReportWithSrate$ = "VWStockReportWithSrate_" & Mid(DCSApp.StrComputerName.Replace("-", "").Replace("*", ""), 1, 3) & "_" & Mid(DCSApp.StrComputerName.Replace("-", "").Replace("*", ""), Math.Max(1, DCSApp.StrComputerName.Replace("-", "").Replace("*", "").Length - 3), 3)

            Dim SQLstr$ = ""
            Dim SQLStat As New sqlControl
            SQLStat = New sqlControl
            ' The HSN helper view is dropped here and rebuilt below on every call, so the stock
            ' view always joins against the current HSN-to-tax-class mapping and its IGST rate.
            SQLStat.Open("select 1 as Found from sys.views where Name = 'vwHsncodeTaxclass'")
            If SQLStat.RecordCount = 1 Then
                If SQLStat("Found") = 1 Then SQLStat.Execute("Drop View vwHsncodeTaxclass")
            End If
            SQLStat = Nothing

            SQLStat = New sqlControl
            ' Any earlier view for this workstation is dropped first because CREATE VIEW fails
            ' when the name already exists.
            SQLStat.Open("select 1 as Found from sys.views where Name = '" & VWStockReportWithSrate & "'")
            If SQLStat.RecordCount = 1 Then
                If SQLStat("Found") = 1 Then SQLStat.Execute("Drop View " & VWStockReportWithSrate)
            End If

            SQL.Execute("create  View vwHsncodeTaxclass as select hsnid  ,HSNCODE ,tblTaxClass.Taxclassid, IGSTTaxPer as Taxper   from tblhsncode inner join tblTaxClass on tblTaxClass.TaxClassID = tblHSNCode.TaxClassID ")

            ' Net quantity is pieces in minus pieces out. VALUE and PVALUE price the same
            ' movements at Srate1 and Prate, so 10 in and 4 out at Srate1 20 gives TotalQty 6 and
            ' VALUE 120. HAVING removes batches whose net is zero. Only stock rows with UnitID 0,
            ' uncancelled rows and voucher dates on or before DtpDate count. The date is written
            ' as yyyyMMdd HH:mm:ss in the invariant culture, so local settings do not change it.
            SQLstr = " create View " & VWStockReportWithSrate & " as  select DISTINCT 'Stock' as OpenType ,  TblItemmaster.CategoryId as CID ,tblitemmaster.MNFID as MNFID,tblitemmaster.PGID as PGID, vwHsncodeTaxclass.TaxclassID,tblitemmaster.ProductType as ProductType ,tblcategories.Category , TblItemmaster.ItemId, TblItemmaster.ItemCode ,TblItemmaster.Itemname ,Srate1,Srate2,Srate3,Srate4,Srate5,   basebatchunique as BaseBatch ,tblitemhistory.ccid, CCName as CostCentre, tblitemStock.Srate1 as Srate , tblitemstock.Prate as Prate, tblitemStock.Mrp as Mrp, taxper  ,sum(isnull(TotalPieceQtyIn,0 )) - sum(isnull(totalPieceQtyOut,0))  as TotalQty ,isnull(sum(TotalPieceQtyIn * tblitemstock.Srate1) - Sum(TotalPieceQtyOut * tblitemstock.Srate1),0)  AS [vALUE] ,isnull(sum(TotalPieceQtyIn * tblitemstock.Prate) - Sum(TotalPieceQtyOut * tblitemstock.Prate),0)  AS [PVALUE]   from tblitemhistory inner join tblitemmaster on  tblitemmaster.ItemId = tblitemhistory.ItemId inner join tblcategories on tblcategories.categoryID = tblitemmaster.categoryID inner join vwHsncodeTaxclass on vwHsncodeTaxclass.Hsnid = tblItemMaster.HSNID  " & _
            " inner join tblcostcentre on tblcostcentre.ccid = tblitemhistory.ccid inner join tblitemstock on tblitemstock.ItemId = tblitemhistory.ItemId and tblitemhistory.BasebatchUnique = tblitemstock.batchunique AND tblitemstock.uNITid = 0 and isnull(Blncancel , 0 ) = 0 and  vchdate <= '" & DtpDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'  group by TblItemmaster.CategoryId  ,tblitemmaster.MNFID ,tblitemmaster.PGID ,tblitemmaster.ProductType  , tblcategories.Category ,TblItemmaster.ItemId, TblItemmaster.ItemCode ,TblItemmaster.Itemname ,Srate1,Srate2,Srate3,Srate4,Srate5, taxper ,vwHsncodeTaxclass.taxclassID,  basebatchunique  ,tblitemhistory.ccid, CCName,tblitemStock.Srate1,tblitemStock.Mrp ,tblitemstock.Prate having sum(isnull(TotalPieceQtyIn,0 )) - sum(isnull(totalPieceQtyOut,0)) <> 0 "
            SQL.Execute(SQLstr)
            Return VWStockReportWithSrate
        Catch ex As Exception
            ' The error text is shown under the product name, and because no Return runs, the
            ' function yields Nothing.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Function
    ''' <summary>
    ''' Returns the name of a view that summarises profitstatement rows per invoice with invoice
    ''' dates between the two dates inclusive.
    ''' </summary>
    Public Function CreateProfitView(ByVal frmdate As Date, ByVal toDate As Date) As String
        Try
            Dim SQL As New sqlControl
            Dim VWProfitStatmentView$ = "VWProfitStatmentView_" & Mid(DCSApp.StrComputerName.Replace("-", "").Replace("*", ""), 1, 3) & "_" & Mid(DCSApp.StrComputerName.Replace("-", "").Replace("*", ""), Math.Max(1, DCSApp.StrComputerName.Replace("-", "").Replace("*", "").Length - 3), 3)

            Dim SQLstr$ = ""

            Dim SQLStat As New sqlControl
            SQLStat = New sqlControl
            SQLStat.Open("select 1 as Found from sys.views where Name = '" & VWProfitStatmentView & "'")
            If SQLStat.RecordCount = 1 Then
                If SQLStat("Found") = 1 Then SQLStat.Execute("Drop View " & VWProfitStatmentView)
            End If

            ' Rows are grouped by invoice, date and cost centre. profitPer is profit divided by
            ' purchase value times 100, so profit 50 on purchase 200 gives 25. When purchase value
            ' sums to 0, the divisor becomes the profit itself, so a non-zero profit gives 100.
            ' CashDiscount and BillAmt are averaged over the group, not summed.
            SQLstr = " create View " & VWProfitStatmentView & " as   select invdate , invid  ,Sum(SaleValue) as SaleValue,Sum(PurchaseValue) as PurchaseValue,Sum(Profit) as Profit,Sum(profit)/( case when Sum(PurchaseValue)=0 then Sum(profit) else sum(PurchaseValue) end )*100 as profitPer,sum(Discount) as Discount,Sum(ItemDiscount) as ItemDiscount ,avg(CashDiscount) as CashDiscount ,avg(BillAmt) as BillAmt  from profitstatement  where invdate BETWEEN '" & frmdate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' AND '" & toDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' group by invid , invdate ,CCID"

            SQL.Execute(SQLstr)
            Return VWProfitStatmentView
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Function
    ''' <summary>
    ''' Unlike the two methods above, this creates a table rather than a view, so it looks in
    ''' sys.tables and uses DROP TABLE before recreating the table empty.
    ''' </summary>
    Public Function CreateAutoViewforConsolidated(ByVal DtpfromDate As Date, DtpDate As Date) As String
        Try
            Dim SQL As New sqlControl
            Dim VWStockReportConsolidated$ = "VWStockReportConsolidated_" & Mid(DCSApp.StrComputerName.Replace("-", "").Replace("*", ""), 1, 3) & "_" & Mid(DCSApp.StrComputerName.Replace("-", "").Replace("*", ""), Math.Max(1, DCSApp.StrComputerName.Replace("-", "").Replace("*", "").Length - 3), 3)

            Dim SQLstr$ = ""
            Dim SQLStat As New sqlControl
            SQLStat = New sqlControl
            SQLStat.Open("select 1 as Found from sys.tables where Name = '" & VWStockReportConsolidated & "'")
            If SQLStat.RecordCount = 1 Then
                If SQLStat("Found") = 1 Then SQLStat.Execute("Drop table " & VWStockReportConsolidated)
            End If

            ' Columns pair a quantity with a value for the opening, balance, sales, purchases,
            ' both kinds of return, receipt and delivery notes, and other in and out movements.
            ' Every column is nullable.
            SQL.Execute("CREATE TABLE [" & VWStockReportConsolidated & "] ([ItemID] [numeric](18, 0) NULL ,[ItemName] [varchar](1000) NULL ,[itemcode] [varchar](1000) NULL ,[CategoryID] [numeric](18, 0) NULL ,[SupplierID] [numeric](18, 0) NULL ,[Category] [varchar](1000) NULL ,[Manufacturer] [varchar](100) NULL ,[MnfID] [numeric](18, 0) NULL ,[BalanceQty] [float] NULL ,[BalanceValue] [float] NULL ,[OpeningQty] [float] NULL ,[OpeningValue] [float] NULL ,[SalesQty] [float] NULL ,[SalesValue] [float] NULL ,[PurchaseQty] [float] NULL ,[PurchaseValue] [float] NULL ,[SRetQty] [float] NULL ,[SRetValue] [float] NULL ,[PretQty] [float] NULL ,[PretValue] [float] NULL ,[RecNoteQty] [float] NULL ,[RecnoteVal] [float] NULL ,[DeliNoteQty] [float] NULL ,[DeliNoteVal] [float] NULL ,[OtherQtyIN] [float] NULL ,[OtherOUTVal] [float] NULL,[OtherINVal] [float] NULL,[OtherQtyOut] [float] NULL)")

            ' The name is returned only after the table exists, so a caller receiving a name can
            ' insert into it straight away.
            Return VWStockReportConsolidated
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Function


End Class
