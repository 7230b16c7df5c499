' Brings an existing SQL Server database for the application up to the current schema by running a
' long, fixed list of DDL and data statements through one sqlControl instance. The single routine
' first calls three other routines of this form. It then adds, retypes and drops columns, creates
' tables, views, indexes and constraints, seeds lookup rows and back-fills new columns, with each
' UPDATE placed after the ALTER that adds its column. Because On Error Resume Next is in force,
' any statement that fails, for example because its column or table already exists, is passed over
' and the next one runs, so the whole list can be run again on a database it has already upgraded.
' Only one query reads data back: the price-list check, which inserts or deletes rows depending on
' a count.
Partial Public Class frmCommandWindow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Has the (sender, e) shape of a WinForms event handler, so it can be wired to a control's
    ''' event. The same two arguments are forwarded unchanged to btnFlexpirnt_Click partway through.
    ''' It returns nothing and reports nothing to its caller; apart from the database changes, the
    ''' only visible effect is the wait cursor while it runs.
    ''' </summary>
    Friend Sub UpdateDatabase(sender As System.Object, e As System.EventArgs)
        ' A statement that has no effect is silent: nothing is logged or counted, so the only way
        ' to know whether a given column or table was created is to inspect the database
        ' afterwards.
        On Error Resume Next
        ' One sqlControl serves the whole method. Every Execute and both Open calls go through it,
        ' so the count returned by the price-list query is read from this same object before the
        ' next Open replaces it.
        Dim SQL As New sqlControl()
        ' Set before the first statement so that it is in force for every Execute and Open call
        ' below.
        SQL.ShowExceptionAutomatically = False
        ' Restored to the default at the end of the method; because errors resume at the next
        ' line, control always reaches that restore.
        Me.Cursor = Cursors.WaitCursor

        ' These three calls run before any statement of this method. In VB, an error inside one of
        ' them that it does not handle itself propagates back here, and execution resumes at the
        ' next call. The remainder of that routine is skipped, but the rest of this method still
        ' runs.
        CReatePrevYrMergedViews()
        AppSQLUpdates()
        updateVchtypeSettings()
        ' Each (BatchUnique, UnitID) pair must be unique across the stock table, and the next
        ' constraint does the same for (itemstockgroupid, UnitID). If existing rows already repeat
        ' a pair, SQL Server refuses to add the constraint, the error is passed over, and the
        ' table stays without it until the data changes and the method runs again.
        SQL.Execute("ALTER TABLE [dbo].[tblItemStock] ADD CONSTRAINT [IX_UniqueBatchUniqueUnitID] UNIQUE NONCLUSTERED (	[BatchUnique], [UnitID] ASC  )")
        SQL.Execute("ALTER TABLE [dbo].[tblItemStock] ADD CONSTRAINT [IX_UniqueitemstockgroupidUnitID] UNIQUE NONCLUSTERED (	[itemstockgroupid], [UnitID] ASC  )")
        ' A cash-desk row is identified by its invoice ID together with its voucher type, so the
        ' same InvID may appear once for each VchtypeID.
        SQL.Execute("alter table tblCashDeskDetails Add Constraint IX_tblCashDeskDetails  UNIQUE NONCLUSTERED (InvID ASC, VchtypeID Asc)")
        ' Holds one InvID value per table name; the unique constraint on TableName keeps a name
        ' from appearing twice.
        SQL.Execute("create table tblNextInvID(InvID numeric, TableName varchar(200), constraint ix_tblNextInvID UNIQUE NONCLUSTERED (TableName asc))")
        ' The department steps depend on their order: table, unique name, default row, item
        ' column, then back-fill. On a repeat run each create or add fails on the existing object
        ' and the update only touches NULLs.
        SQL.Execute("CREATE TABLE [dbo].[tblDepartment](	[DepartmentID] [numeric](18, 0) Not NULL,	[Department] [varchar](50) NULL,	[Description] [varchar](100) NULL,	[SystemName] [varchar](50) NULL,	[UserID] [numeric](18, 0) NULL,	[LastUpdateDate] [datetime] NULL,	[LastUpdateTime] [datetime] NULL, CONSTRAINT [PK_tblDepartment] PRIMARY KEY CLUSTERED (	[DepartmentID] ASC)) On [PRIMARY]")
        ' Department names must be unique, so no user-created department can take the same name as
        ' the default row inserted next.
        SQL.Execute("alter table tblDepartment Add Constraint IX_tblDepartment  UNIQUE NONCLUSTERED (Department ASC)")
        ' Seeds department 1 before items are pointed at it. On a repeat run the primary key on
        ' DepartmentID rejects this insert and nothing changes.
        SQL.Execute("Insert Into tblDepartment (DepartmentID, Department, Description) Values (1,'<DEFAULT>','')")
        ' Added as nullable so existing items need no value. The next statement then assigns every
        ' item that has none to department 1, seeded above, and leaves items that already carry a
        ' department alone. On later runs it only touches items that were saved with NULL since.
        SQL.Execute(" Alter table tblItemMaster Add DepartmentID Numeric NULL")
        SQL.Execute(" Update tblItemMaster Set DepartmentID=1 Where DepartmentID Is NULL")
        ' Existing HSN rows get 0 in the new column; rows that already hold a value are not
        ' touched.
        SQL.Execute(" Alter table tblHSNCode Add DEMOHSNID Numeric NULL")
        SQL.Execute(" Update tblHSNCode Set DEMOHSNID=0 Where DEMOHSNID Is NULL")
        ' The same columns (DiscMode, srate1per to srate5per, srate1 to srate5) are added to the
        ' sales, purchase and stock-journal item tables, one table per statement so one failing
        ' ADD does not stop the others. All are nullable Float. At this point old lines read NULL;
        ' only purchase and stock-journal lines are zeroed further down.
        SQL.Execute(" Alter table tblSalesItem Add DiscMode Float NULL")
        SQL.Execute(" Alter table tblPurchaseItem Add DiscMode Float NULL")
        SQL.Execute(" Alter table tblStockjournalItem Add DiscMode Float NULL")
        SQL.Execute(" Alter table tblSalesItem Add srate1per Float NULL")
        SQL.Execute(" Alter table tblPurchaseItem Add srate1per Float NULL")
        SQL.Execute(" Alter table tblStockjournalItem Add srate1per Float NULL")
        SQL.Execute(" Alter table tblSalesItem Add srate2per Float NULL")
        SQL.Execute(" Alter table tblPurchaseItem Add srate2per Float NULL")
        SQL.Execute(" Alter table tblStockjournalItem Add srate2per Float NULL")
        SQL.Execute(" Alter table tblSalesItem Add srate3per Float NULL")
        SQL.Execute(" Alter table tblPurchaseItem Add srate3per Float NULL")
        SQL.Execute(" Alter table tblStockjournalItem Add srate3per Float NULL")
        SQL.Execute(" Alter table tblSalesItem Add srate4per Float NULL")
        SQL.Execute(" Alter table tblPurchaseItem Add srate4per Float NULL")
        SQL.Execute(" Alter table tblStockjournalItem Add srate4per Float NULL")
        SQL.Execute(" Alter table tblSalesItem Add srate5per Float NULL")
        SQL.Execute(" Alter table tblPurchaseItem Add srate5per Float NULL")
        SQL.Execute(" Alter table tblStockjournalItem Add srate5per Float NULL")
        ' Plain rate columns that sit alongside the percentage columns added just above.
        SQL.Execute(" Alter table tblSalesItem Add srate1 Float NULL")
        SQL.Execute(" Alter table tblPurchaseItem Add srate1 Float NULL")
        SQL.Execute(" Alter table tblStockjournalItem Add srate1 Float NULL")
        SQL.Execute(" Alter table tblSalesItem Add srate2 Float NULL")
        SQL.Execute(" Alter table tblPurchaseItem Add srate2 Float NULL")
        SQL.Execute(" Alter table tblStockjournalItem Add srate2 Float NULL")
        SQL.Execute(" Alter table tblSalesItem Add srate3 Float NULL")
        SQL.Execute(" Alter table tblPurchaseItem Add srate3 Float NULL")
        SQL.Execute(" Alter table tblStockjournalItem Add srate3 Float NULL")
        SQL.Execute(" Alter table tblSalesItem Add srate4 Float NULL")
        SQL.Execute(" Alter table tblPurchaseItem Add srate4 Float NULL")
        SQL.Execute(" Alter table tblStockjournalItem Add srate4 Float NULL")
        SQL.Execute(" Alter table tblSalesItem Add srate5 Float NULL")
        SQL.Execute(" Alter table tblPurchaseItem Add srate5 Float NULL")
        SQL.Execute(" Alter table tblStockjournalItem Add srate5 Float NULL")
        ' Each new offer column is added and then given a default for existing rows: 0 points
        ' value, an empty category list, 0 maximum points. The updates match only NULLs, so values
        ' set after the first run survive later runs.
        SQL.Execute(" Alter table tblOffer Add PointsValue Float NULL")
        SQL.Execute(" Update tblOffer SET PointsValue=0 WHERE PointsValue is null ")
        SQL.Execute(" Alter table tblOffer Add RedeemableCategoryID Varchar(2000) NULL")
        SQL.Execute(" Update tblOffer SET RedeemableCategoryID='' WHERE RedeemableCategoryID is null ")
        SQL.Execute(" Alter table tblOffer add MaxRedeemablePoints Float Null")
        SQL.Execute(" Update tblOffer SET MaxRedeemablePoints=0 WHERE MaxRedeemablePoints is null ")
        ' Re-declares the column as nullable Float. Where the ADD above created it, this changes
        ' nothing; where it already existed with another type, SQL Server tries to convert the
        ' stored values.
        SQL.Execute(" Alter table tblOffer alter column MaxRedeemablePoints Float Null")
        ' Three message texts per voucher type are added, each with default wording filled in only
        ' where NULL, so texts edited later are kept on repeat runs.
        SQL.Execute(" Alter table tblVchtype Add CounterOpen Varchar(200) NULL")
        SQL.Execute(" Update tblVchtype SET CounterOpen='Counter Open Ready to Bill' WHERE CounterOpen is null ")
        SQL.Execute(" Alter table tblVchtype Add CounterClosed Varchar(200) NULL")
        SQL.Execute(" Update tblVchtype SET CounterClosed='Counter Closed ' WHERE CounterClosed is null ")
        SQL.Execute(" Alter table tblVchtype Add CounterBilling Varchar(200) NULL")
        SQL.Execute(" Update tblVchtype SET CounterBilling='HI, Welcome Back Dear . Here is your Invoice summary' WHERE CounterBilling is null ")
        ' Existing report layouts get 0 for the new flag; rows already holding a value are kept.
        SQL.Execute(" Alter table tblReportXML add blnDontSplitItemToNextLine Numeric Null")
        SQL.Execute(" Update tblReportXML SET blnDontSplitItemToNextLine=0 WHERE blnDontSplitItemToNextLine is null ")
        ' Flood cess amount and percent columns for android sales lines; no default is set, so
        ' existing rows hold NULL.
        SQL.Execute(" ALTER TABLE tblandroidsalesitem ADD iFloodCessAmt float")
        SQL.Execute(" ALTER TABLE tblandroidsalesitem ADD iFloodCessPer float")
        SQL.Execute(" alter table tblWMDetails add BlnSkipHeader numeric ")
        SQL.Execute(" delete from tblvchtypeGenSettings where VchTypeID=3,18 where SettingsName='blnCashDesk' ")


        ' Seeds an account group with the fixed ID 31 and, next, a ledger with the fixed LID 44.
        ' Once the unique constraints on AccountGroupID and LID, added further down, are in place,
        ' a repeat run's insert of the same ID is rejected and passed over.
        SQL.Execute("Insert Into tblaccountGroup (AccountGroupID,AccountGroup,MaintainBudget,SortOrder,ParentID,ACTIVESTATUS,HID,Nature,UserID,SystemName,LastUpdateDate,LastUpdateTime)  values (31,'AGENT COMMISION PAYABLE',0,1,3,1,',3,0,', 'Current Liability',1 , '' , '01-Jan-2000','15:31:08')")
        ' The value list must match the column list position by position; adding a column to one
        ' list without the other makes the insert fail, and that failure is silent here.
        SQL.Execute("Insert Into tblledger (lid, Lname, LaliasName, CreditDays, targetAmt, eMAILaDDRESS, PHONE, Mobileno, OpBalance, DiscPer, Fax, address, Blnbank, Type, ActiveStatus, DOB, BlnWallet, blnCoupon, TransComn, blnSMSWelcome, DLNO, TDS, AreaID, PLId, GroupName, AccountGroupId, BlnBillwise, LedgerNameUnicode, LedgerAliasNameUnicode, ContactPerson, StateId, HSNCODE, CGSTTaxPer, SGSTTaxPer, IGSTTaxPer, TaxParameter, HSNID, BankAccountNo, BankIFSCCode, BankNote, WhatsAppNo, Entrydate, CustomerCardID, UserID, SystemName, LastUpdateDate, LastUpdateTime)   values (44,'Agent Commission','Agent Commission',0,0,'','','',0,0 ,'','',0,'Debit (Customers, Assets)',1,'09-Sep-2020',0,0,0,0,'','0',0,1,'LEDGER','6',0,N'',N'','',32,'-',0,0,0,'DEFAULT',2 , 0 , '', '',0,'09-Sep-2020 18:45:49',0,1 , 'desktop01.example' , '09-Sep-2020','18:46:54')")

        ' For each stock batch whose lastSupplierID is NULL or 0, the subquery finds purchase
        ' lines for the same item and batch, orders their invoices newest first by Invdate and
        ' takes the first LedgerID. Example: a batch bought on invoices dated the 1st and the 10th
        ' gets the party of the 10th. A batch with no purchase line gets NULL and still matches on
        ' a later run. The LastSupplierID column of tblItemStock is added further down in this
        ' method.
        SQL.Execute("Update dbo.tblItemStock set lastSupplierID =(Select top 1 LedgerID from tblpurchase,tblpurchaseItem where tblpurchase.invID= tblpurchaseItem.invID And tblpurchaseItem.batchUnique=tblItemStock.batchunique And tblpurchaseItem.ItemID=tblItemStock.ItemID Order by Invdate desc) where isnull(lastSupplierID, 0) = 0")
        ' Item history rows get slots for last invoice number, date and supplier; nothing here
        ' fills them.
        SQL.Execute(" ALTER TABLE tblitemhistory add lastInvNo varchar(150)")
        SQL.Execute(" ALTER TABLE tblitemhistory add  lastInvDate datetime")
        SQL.Execute(" ALTER TABLE tblitemhistory add  LastSupplierID numeric")
        ' SQL Server will not drop a column while a default constraint is bound to it, so the
        ' default is dropped by its exact name first. This order is required: the column drop that
        ' follows fails while the default still exists.
        SQL.Execute(" ALTER TABLE tblitemmaster DROP CONSTRAINT DF__tblItemMa__BlnEx__48EFCE0F")
        SQL.Execute(" ALTER TABLE tblitemmaster drop column blnExpiryItem")
        SQL.Execute(" ALTER TABLE tblAccVoucher add ChequeDate datetime")
        ' Widens four customer text columns to varchar(max); stored values are kept as they are.
        SQL.Execute(" ALTER TABLE tblCashCustomerData alter column Address varchar(max)")
        SQL.Execute(" ALTER TABLE tblCashCustomerData alter column CustomerName varchar(max)")
        SQL.Execute(" ALTER TABLE tblCashCustomerData alter column CustomerCode varchar(max)")
        SQL.Execute(" ALTER TABLE tblCashCustomerData alter column email varchar(max)")
        ' Adds a unique constraint on the ID column of each main table. Each ADD fails and is
        ' passed over if the table already holds a repeated ID or already has a constraint of that
        ' name, so a table with duplicate IDs stays unconstrained. Once in place, these
        ' constraints make fixed-ID inserts such as the account group and ledger seeds happen only
        ' once.
        SQL.Execute(" ALTER TABLE tblsales ADD CONSTRAINT AK_UniqueSalesInvId UNIQUE (Invid)")
        SQL.Execute(" ALTER TABLE tblPurchase ADD CONSTRAINT AK_UniquePurchaseInvId UNIQUE (Invid)")
        SQL.Execute(" ALTER TABLE tblPurchase ADD CONSTRAINT AK_UniqueStockJournalInvId UNIQUE (Invid)")
        SQL.Execute(" ALTER TABLE tblItemStock ADD CONSTRAINT AK_UniqueItemStockBatchUnique UNIQUE (BatchUnique)")
        SQL.Execute(" ALTER TABLE tblAccVoucher ADD CONSTRAINT AK_UniqueAccVoucherInvId UNIQUE (Invid)")
        SQL.Execute(" ALTER TABLE tblOrder ADD CONSTRAINT AK_UniqueOrderInvId UNIQUE (Invid)")
        SQL.Execute(" ALTER TABLE tblRepacking ADD CONSTRAINT AK_UniqueRepackingInvId UNIQUE (Invid)")
        SQL.Execute(" ALTER TABLE tblTaxClass ADD CONSTRAINT AK_UniqueTaxclassId UNIQUE (TaxClassID)")
        SQL.Execute(" ALTER TABLE tblUserMaster ADD CONSTRAINT AK_UniqueUserID UNIQUE (UserId)")
        SQL.Execute(" ALTER TABLE tblVchType ADD CONSTRAINT AK_UniqueVchTypeId UNIQUE (VchTypeId)")
        SQL.Execute(" ALTER TABLE tblManufacturer ADD CONSTRAINT AK_UniqueManufacturerId UNIQUE (MnfID)")
        SQL.Execute(" ALTER TABLE tblLedger ADD CONSTRAINT AK_UniqueLedgerId UNIQUE (LID)")
        SQL.Execute(" ALTER TABLE tblItemMaster ADD CONSTRAINT AK_UniqueItemId UNIQUE (ItemID) ")
        SQL.Execute(" ALTER TABLE tblHSNCode ADD CONSTRAINT AK_UniqueHSNCodeId UNIQUE (HSNID) ")
        SQL.Execute(" ALTER TABLE tblAgent ADD CONSTRAINT AK_UniqueAgentId UNIQUE (AgentID) ")
        SQL.Execute(" ALTER TABLE tblAccountGroup ADD CONSTRAINT AK_UniqueAccountGroupId UNIQUE (AccountGroupID) ")
        ' New columns for narration text, online IDs of categories and manufacturers, and an offer
        ' discount percentage; none get values here.
        SQL.Execute(" alter table tblvoucher add Mynarration varchar(5000)")
        SQL.Execute(" alter table tblcategories add OnlineCategoryID numeric")
        SQL.Execute(" alter table tblmanufacturer add onlineMnfID numeric")
        SQL.Execute(" alter table tbloffer add Discountpercentage float")
        ' Makes voucher type 88 its own parent; the next statement does the same for a fixed list
        ' of types.
        SQL.Execute(" Update tblVchtype SET PARENTID= 88 WHERE VchTypeID =88 ")
        SQL.Execute(" Update tblLedger Set EmailAddress ='' WHERE EmailAddress IS null")
        ' Sets ParentID equal to VchTypeID for each listed type, so each of these types becomes
        ' its own parent. Types not in the list keep their ParentID.
        SQL.Execute(" Update tblVchtype Set ParentID =VchTypeID where VchTypeID In(16, 1, 2, 3, 4, 5, 6, 8, 9, 10, 14, 15, 16, 40, 20) ")
        ' Pairs an issue with its receipt on one row: both voucher types, ledgers, invoice IDs,
        ' dates, times and net quantities, keyed by an identity TrackingID. The next statement
        ' adds the source and destination cost-centre IDs in a single ALTER, so if either name
        ' already exists, neither column is added.
        SQL.Execute(" CREATE TABLE [dbo].[tblIssueReceiptTracking](	[TrackingID] [numeric](18, 0) IDENTITY(1,1) NOT NULL,	[IssueVchTYpeID] [numeric](18, 0) NULL,	[ReceiptVchtypeID] [numeric](18, 0) NULL,	[IssueLedgerID] [numeric](18, 0) NULL,	[ReceiptLedgerID] [numeric](18, 0) NULL,	[IssueInvID] [numeric](18, 0) NULL,	[ReceiptInvID] [numeric](18, 0) NULL,	[IssueDate] [date] NULL,	[ReceiptDate] [date] NULL,	[IssueTime] time(7) NULL,	[ReceiptTime] time(7) NULL,	[TrackingNo] [varchar](50) NULL,	[IssueNetQty] [float] NULL,	[ReceiptNetQty] [float] NULL, CONSTRAINT [PK_tblIssueReceiptTracking] PRIMARY KEY CLUSTERED (	[TrackingID] ASC)WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]) ON [PRIMARY]    ")

        SQL.Execute(" ALTER TABLE dbo.tblIssuereceiptTracking ADD     SourceCCID numeric(18, 0) NULL,    DestCCID numeric(18, 0) NULL")
        ' Runs this form's button handler with the same sender and e. Any error it does not handle
        ' itself comes back here, and the next statement runs.
        btnFlexpirnt_Click(sender, e) ' had to run for deleted non stock expiry items


        ' Nonclustered indexes on the lookup columns of the per-day average, history and stock
        ' tables. Index names only need to be unique per table. On a later run each CREATE fails
        ' because the name already exists on that table, and the failure is passed over.
        SQL.Execute("   CREATE NONCLUSTERED INDEX IX_ID ON dbo.tblStockAvgPerday 	(	id 	) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]")
        SQL.Execute("   CREATE NONCLUSTERED INDEX IX_tblStockAvgPerday_ItemID ON dbo.tblStockAvgPerday 	(	ItemID	) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]")
        SQL.Execute("      CREATE NONCLUSTERED INDEX IX_tblStockAvgPerday_VchDate ON dbo.tblStockAvgPerday 	(	VchDate 	) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] ")
        SQL.Execute("      CREATE NONCLUSTERED INDEX IX_tblStockAvgPerday_BatchUnuque ON dbo.tblStockAvgPerday	(	BatchUnique	) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] ")
        SQL.Execute("  CREATE NONCLUSTERED INDEX IX_tblItemHistory ON dbo.tblItemHistory	(	BatchUnique	) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] ")
        SQL.Execute("  CREATE NONCLUSTERED INDEX IX_ItemID ON dbo.tblItemHistory 	(	ItemID 	) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]")
        SQL.Execute("  CREATE NONCLUSTERED INDEX IX_VchDate ON dbo.tblItemHistory 	(	VchDate	) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] ")

        SQL.Execute("  CREATE NONCLUSTERED INDEX IX_tblItemStock_batchunique ON dbo.tblItemStock 	(	BatchUnique 	) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]")
        SQL.Execute("  CREATE NONCLUSTERED INDEX IX_tblItemStock_ItemID ON dbo.tblItemStock 	(	ItemID	) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]")
        SQL.Execute("  CREATE NONCLUSTERED INDEX IX_tblItemStock_ItemStock ON dbo.tblItemStock 	( 	ItemStockID 	) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]")
        SQL.Execute("   alter table tblvchtype add BlnHideZeroQtyFromVirtuaSearch NUmeric")
        ' Makes InvID the clustered primary key of the board-rate master. This needs InvID to be
        ' NOT NULL and free of repeats; otherwise the ADD fails, and the date and time indexes
        ' below are still created.
        SQL.Execute(" ALTER TABLE dbo.tblBoardRateMaster ADD CONSTRAINT    PK_tblBoardRateMaster PRIMARY KEY CLUSTERED 	(	InvID 	) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]        ")
        SQL.Execute(" CREATE NONCLUSTERED INDEX IX_tblBoardRateMaster ON dbo.tblBoardRateMaster	(	InvDate 	) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] ")
        SQL.Execute(" CREATE NONCLUSTERED INDEX IX_tblBoardRateMaster_1 ON dbo.tblBoardRateMaster 	(	InvTime 	) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]")
        ' Drop, then create, so each run rebuilds the view with the current definition; when the
        ' view does not exist, the drop fails and the create still runs.
        SQL.Execute("drop VIEW [dbo].[tblItemStockCostCentre]")
        ' Per item, batch, unit and cost centre, QOHNos is total pieces in minus total pieces out
        ' from history; history rows whose Blncancel is 1 are skipped, and NULL counts as not
        ' cancelled. Example: history rows in 10 and 5, out 3 give 12. Stock rows with no history
        ' are also left out: their CCID comes back NULL from the outer join, and ISNULL turns it
        ' into 0, which fails the CCID test.
        SQL.Execute("CREATE VIEW [dbo].[tblItemStockCostCentre] AS SELECT        TOP (100) PERCENT dbo.tblItemHistory.ItemID, dbo.tblItemMaster.ItemCode, dbo.tblItemMaster.ItemName, dbo.tblItemStock.ExpiryDate , dbo.tblItemStock.Srate1, dbo.tblItemStock.Srate2, dbo.tblItemStock.Srate3, dbo.tblItemStock.Srate4,                          dbo.tblItemStock.Srate5, dbo.tblItemStock.BatchUnique, dbo.tblItemStock.UnitID, dbo.tblItemHistory.CCID, SUM(ISNULL(dbo.tblItemHistory.TotalPieceQtyIn, 0)) - SUM(ISNULL(dbo.tblItemHistory.TotalPieceQtyOut, 0)) AS QOHNos, " & _
                            " dbo.FNQTYCONVERSIONCCWISE(dbo.tblItemHistory.ItemID, dbo.tblItemStock.BatchUnique, SUM(ISNULL(dbo.tblItemHistory.TotalPieceQtyIn, 0)) - SUM(ISNULL(dbo.tblItemHistory.TotalPieceQtyOut, 0)), dbo.tblItemStock.UnitID)                          AS QtyUnitWise, dbo.tblItemStock.ItemStockID, dbo.tblItemStock.MRP, dbo.tblItemStock.Prate, dbo.tblItemStock.Crate, dbo.tblItemMaster.ActiveStatus, " & _
                            "dbo.tblItemStock.ActiveStatus AS ActiveStatusbatch   FROM            dbo.tblItemStock INNER JOIN                          dbo.tblItemMaster ON dbo.tblItemStock.ItemID = dbo.tblItemMaster.ItemID LEFT OUTER JOIN                          dbo.tblItemHistory ON dbo.tblItemStock.ItemID = dbo.tblItemHistory.ItemID AND dbo.tblItemStock.BatchUnique = dbo.tblItemHistory.BatchUnique WHERE        (ISNULL(dbo.tblItemHistory.CCID, 0) <> 0) and   isnull(tblItemHistory.Blncancel,0) = 0 GROUP BY dbo.tblItemHistory.ItemID, dbo.tblItemStock.BatchUnique, dbo.tblItemHistory.CCID, dbo.tblItemStock.UnitID, dbo.tblItemMaster.ItemCode, dbo.tblItemMaster.ItemName, dbo.tblItemStock.Srate1, dbo.tblItemStock.Srate2, " & _
                          "                          dbo.tblItemStock.Srate3, dbo.tblItemStock.Srate4, dbo.tblItemStock.Srate5, dbo.tblItemStock.ItemStockID, dbo.tblItemStock.MRP, dbo.tblItemStock.Prate, dbo.tblItemStock.Crate, dbo.tblItemMaster.ActiveStatus, " & _
                          "                          dbo.tblItemStock.ActiveStatus,ExpiryDate")
        ' Stacks previous-year and current-year sales lines, each header joined to its items,
        ' tagged 'PrevYear' or 'CurYear' in Period. UNION removes duplicate rows: Period keeps the
        ' same line from both years apart, but two identical lines within one invoice collapse
        ' into one. The view is not dropped first, so once it exists, later runs leave it as it
        ' is. It can only be created while tblSalesPrv and tblSalesItemPrv exist.
        SQL.Execute("   CREATE VIEW [dbo].[vwAccumilatedSales] AS SELECT        'PrevYear' AS Period, dbo.tblSalesPrv.InvId, dbo.tblSalesPrv.InvNo, dbo.tblSalesPrv.InvDate, dbo.tblSalesPrv.MOP, dbo.tblSalesPrv.LedgerId, dbo.tblSalesPrv.Party, dbo.tblSalesPrv.Discount, dbo.tblSalesPrv.BillAmt,          dbo.tblSalesPrv.Cancelled, dbo.tblSalesPrv.SalesManID, dbo.tblSalesPrv.Taxable, dbo.tblSalesPrv.NonTaxable, dbo.tblSalesPrv.VchTypeID, dbo.tblSalesPrv.CCID, dbo.tblSalesPrv.PartyAddress, dbo.tblSalesPrv.UserID," & _
                            "        dbo.tblSalesPrv.AgentID, dbo.tblSalesPrv.CashDiscount, dbo.tblSalesPrv.blnHold, dbo.tblSalesPrv.PriceListID, dbo.tblSalesPrv.partyCode, dbo.tblSalesPrv.MobileNo, dbo.tblSalesPrv.Email, dbo.tblSalesPrv.QtyTotal,        dbo.tblSalesItemPrv.ItemId, dbo.tblSalesItemPrv.Qty, dbo.tblSalesItemPrv.Rate, dbo.tblSalesItemPrv.BatchCode, dbo.tblSalesItemPrv.Prate, dbo.tblSalesItemPrv.Free, dbo.tblSalesItemPrv.MRP, dbo.tblSalesItemPrv.Expiry," & _
                            "        dbo.tblSalesItemPrv.CRate, dbo.tblSalesItemPrv.ItemStockID, dbo.tblSalesItemPrv.INetAmount FROM            dbo.tblSalesPrv INNER JOIN                          dbo.tblSalesItemPrv ON dbo.tblSalesPrv.InvId = dbo.tblSalesItemPrv.InvID     Union SELECT        'CurYear' AS Period, dbo.tblSales.InvId, dbo.tblSales.InvNo, dbo.tblSales.InvDate, dbo.tblSales.MOP, dbo.tblSales.LedgerId, dbo.tblSales.Party, dbo.tblSales.Discount, dbo.tblSales.BillAmt,         " & _
                            "dbo.tblSales.Cancelled, dbo.tblSales.SalesManID, dbo.tblSales.Taxable, dbo.tblSales.NonTaxable, dbo.tblSales.VchTypeID, dbo.tblSales.CCID, dbo.tblSales.PartyAddress, dbo.tblSales.UserID,        dbo.tblSales.AgentID, dbo.tblSales.CashDiscount, dbo.tblSales.blnHold, dbo.tblSales.PriceListID, dbo.tblSales.partyCode, dbo.tblSales.MobileNo, dbo.tblSales.Email, dbo.tblSales.QtyTotal,        dbo.tblSalesItem.ItemId, dbo.tblSalesItem.Qty, dbo.tblSalesItem.Rate, dbo.tblSalesItem.BatchCode, dbo.tblSalesItem.Prate, dbo.tblSalesItem.Free, dbo.tblSalesItem.MRP, dbo.tblSalesItem.Expiry," & _
                            "        dbo.tblSalesItem.CRate, dbo.tblSalesItem.ItemStockID, dbo.tblSalesItem.INetAmount FROM            dbo.tblSales INNER JOIN                          dbo.tblSalesItem ON dbo.tblSales.InvId = dbo.tblSalesItem.InvID ")

        ' Same layout as the sales view, built from purchase tables with PurchaseManID. It is
        ' likewise created only once and needs the Prv purchase tables to exist.
        SQL.Execute("   CREATE VIEW [dbo].[vwAccumilatedPurchase] AS SELECT        'PrevYear' AS Period, dbo.tblPurchasePrv.InvId, dbo.tblPurchasePrv.InvNo, dbo.tblPurchasePrv.InvDate, dbo.tblPurchasePrv.MOP, dbo.tblPurchasePrv.LedgerId, dbo.tblPurchasePrv.Party, dbo.tblPurchasePrv.Discount, dbo.tblPurchasePrv.BillAmt,          dbo.tblPurchasePrv.Cancelled, dbo.tblPurchasePrv.PurchaseManID, dbo.tblPurchasePrv.Taxable, dbo.tblPurchasePrv.NonTaxable, dbo.tblPurchasePrv.VchTypeID, dbo.tblPurchasePrv.CCID, dbo.tblPurchasePrv.PartyAddress, dbo.tblPurchasePrv.UserID," & _
                           "        dbo.tblPurchasePrv.AgentID, dbo.tblPurchasePrv.CashDiscount, dbo.tblPurchasePrv.blnHold, dbo.tblPurchasePrv.PriceListID, dbo.tblPurchasePrv.partyCode, dbo.tblPurchasePrv.MobileNo, dbo.tblPurchasePrv.Email, dbo.tblPurchasePrv.QtyTotal,        dbo.tblPurchaseItemPrv.ItemId, dbo.tblPurchaseItemPrv.Qty, dbo.tblPurchaseItemPrv.Rate, dbo.tblPurchaseItemPrv.BatchCode, dbo.tblPurchaseItemPrv.Prate, dbo.tblPurchaseItemPrv.Free, dbo.tblPurchaseItemPrv.MRP, dbo.tblPurchaseItemPrv.Expiry," & _
                           "        dbo.tblPurchaseItemPrv.CRate, dbo.tblPurchaseItemPrv.ItemStockID, dbo.tblPurchaseItemPrv.INetAmount FROM            dbo.tblPurchasePrv INNER JOIN                          dbo.tblPurchaseItemPrv ON dbo.tblPurchasePrv.InvId = dbo.tblPurchaseItemPrv.InvID     Union SELECT        'CurYear' AS Period, dbo.tblPurchase.InvId, dbo.tblPurchase.InvNo, dbo.tblPurchase.InvDate, dbo.tblPurchase.MOP, dbo.tblPurchase.LedgerId, dbo.tblPurchase.Party, dbo.tblPurchase.Discount, dbo.tblPurchase.BillAmt,         " & _
                           "dbo.tblPurchase.Cancelled, dbo.tblPurchase.PurchaseManID, dbo.tblPurchase.Taxable, dbo.tblPurchase.NonTaxable, dbo.tblPurchase.VchTypeID, dbo.tblPurchase.CCID, dbo.tblPurchase.PartyAddress, dbo.tblPurchase.UserID,        dbo.tblPurchase.AgentID, dbo.tblPurchase.CashDiscount, dbo.tblPurchase.blnHold, dbo.tblPurchase.PriceListID, dbo.tblPurchase.partyCode, dbo.tblPurchase.MobileNo, dbo.tblPurchase.Email, dbo.tblPurchase.QtyTotal,        dbo.tblPurchaseItem.ItemId, dbo.tblPurchaseItem.Qty, dbo.tblPurchaseItem.Rate, dbo.tblPurchaseItem.BatchCode, dbo.tblPurchaseItem.Prate, dbo.tblPurchaseItem.Free, dbo.tblPurchaseItem.MRP, dbo.tblPurchaseItem.Expiry," & _
                           "        dbo.tblPurchaseItem.CRate, dbo.tblPurchaseItem.ItemStockID, dbo.tblPurchaseItem.INetAmount FROM            dbo.tblPurchase INNER JOIN                          dbo.tblPurchaseItem ON dbo.tblPurchase.InvId = dbo.tblPurchaseItem.InvID ")
        ' Converting the column to date drops any time of day held in existing rows.
        SQL.Execute("   alter table tbluserlog alter column dateof date ")
        ' Stores a settings string against a report name; nothing here limits a name to one row.
        SQL.Execute("   CREATE TABLE [dbo].[tblReportViewSetting](	[ID] [numeric](18, 0) IDENTITY(1,1) NOT NULL,	[ReportUniqueName] [varchar](100) NULL,	[SettingsString] [varchar](max) NULL) ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]")
        ' After this, tblPurchase.AgentID is no longer checked against tblAgent.
        SQL.Execute("   ALTER TABLE [dbo].[tblPurchase] DROP CONSTRAINT [FK_tblPurchase_tblAgent]")

        SQL.Execute("   CREATE TABLE [dbo].[tblICICIAdmin]( 	[username] [varchar](50) NULL, 	[password] [varchar](50) NULL, 	[mobile] [varchar](50) NULL, 	[id] [numeric](18, 0) IDENTITY(1,1) NOT NULL ) ON [PRIMARY] ")
        ' tblICICIRegistation is created a few statements further down without this column. When
        ' this runs before that table exists, the ADD fails, and the column appears on a later
        ' run.
        SQL.Execute("   alter table tblICICIRegistation add blnOTPRequired numeric (18,0)")
        ' Removes every settings row whose name contains blnreferenceno anywhere, for every
        ' voucher type.
        SQL.Execute("   delete from tblvchtypeGenSettings where SettingsName  like '%blnreferenceno%' ")
        ' Rewrites the item search query for voucher types whose current query mentions SerialNo.
        ' Anywhere joins the casts of the shown fields into one string for free-text matching.
        ' Under SQL Server's default concatenation rule, one NULL field makes the whole Anywhere
        ' value NULL, and each text field is cut to 50 characters by its cast.
        SQL.Execute("   update tblvchtype set SearchSQL='select ItemCode,ItemName,BatchUnique,Unit,MRP,Rack,Qty, (cast(ItemCode as varchar(50)) + cast(ItemName as varchar(50)) + cast(BatchUnique as varchar(50)) + cast(Unit as varchar(50)) + cast(MRP as varchar(50)) + cast(Rack as varchar(50)) + cast(Qty as varchar(50))) AS Anywhere,ItemId,itemStockID from  vwsmartSearch order by ItemCode,ItemName,BatchUnique,Unit,MRP,Rack,Qty,ItemId,itemStockID' where SearchSQL like '%SerialNo%'")
        ' Same rewrite for ledger search, matched on ContactPerson in the old query; the new query
        ' reads from VwLedgerBalance.
        SQL.Execute("   update tblvchtype set SearchSQL='select LedgerCode,LedgerName,AccountGroup,CurrentBalance, (cast(LedgerCode as varchar(50)) + cast(LedgerName as varchar(50)) + cast(AccountGroup as varchar(50)) + cast(CurrentBalance as varchar(50))) AS Anywhere,LedgerId from  VwLedgerBalance  order by LedgerCode,LedgerName,AccountGroup,CurrentBalance,LedgerId' where SearchSQL like '%ContactPerson%'")
        ' Drop, then recreate, so after a run the view always carries the definition below.
        SQL.Execute("   DROP view [vwPaymentForICICI]")
        ' Joins each accounts voucher to its item rows and joins tblLedger twice: once on the
        ' item's LID for the payee's alias and bank details, and once, as tblLedger_1, on
        ' ACCLedgerID for the paying account, whose BankAccountNo becomes ICICIAccNo. Remarks is
        ' 'IBIZ-' followed by InvNo and the narration; InvNo 'P12' with narration 'RENT' gives
        ' 'IBIZ-P12RENT', and a NULL narration makes Remarks NULL.
        SQL.Execute("CREATE VIEW [dbo].[vwPaymentForICICI] AS SELECT        dbo.tblAccVoucher.VchTypeID, dbo.tblAccVoucher.InvId, dbo.tblAccVoucher.InvNo, dbo.tblAccVoucher.InvDate, dbo.tblAccVoucher.DebitCredit, dbo.tblAccVoucher.ACCLedgerID, dbo.tblAccVoucherItem.LID,                          dbo.tblLedger.LAliasName, tblLedger_1.LAliasName AS PaymentParty, dbo.tblLedger.AccountGroupID, tblLedger_1.AccountGroupID AS PaymentAccountgroup, dbo.tblLedger.BankAccountNo, dbo.tblLedger.BankIFSCCode,                          dbo.tblLedger.MobileNo, dbo.tblAccVoucherItem.INetAmount, tblLedger_1.BankAccountNo AS ICICIAccNo, dbo.tblAccVoucher.UserNarration, 'IBIZ-' + dbo.tblAccVoucher.InvNo + dbo.tblAccVoucher.UserNarration AS Remarks FROM            dbo.tblAccVoucher INNER JOIN                          dbo.tblAccVoucherItem ON dbo.tblAccVoucher.InvId = dbo.tblAccVoucherItem.InvID INNER JOIN                          dbo.tblLedger ON dbo.tblAccVoucherItem.LID = dbo.tblLedger.LID INNER JOIN                          dbo.tblLedger AS tblLedger_1 ON dbo.tblAccVoucher.ACCLedgerID = tblLedger_1.LID ")
        SQL.Execute("   CREATE TABLE [dbo].[tblICICIAccountStatement](	[id] [int] IDENTITY(1,1) NOT NULL,	[VALUEDATE] [datetime] NULL,	[AMOUNT] [float] NULL,	[CHEQUENO] [varchar](100) NULL,	[TXNDATE] [datetime] NULL,	[REMARKS] [varchar](500) NULL,	[TRANSACTIONID] [varchar](50) NULL,	[TYPE] [varchar](50) NULL,	[BALANCE] [float] NULL) ON [PRIMARY]")
        SQL.Execute("   CREATE TABLE [dbo].[tblICICIPayment](	[id] [int] IDENTITY(1,1) NOT NULL,	[DRBankName] [varchar](50) NULL,	[DRBranchName] [varchar](50) NULL,	[DRIFSC] [varchar](50) NULL,	[DRCurrentBalance] [varchar](50) NULL,	[PartyName] [varchar](50) NULL,	[PartyAccountNumber] [varchar](50) NULL,	[PartyBankName] [varchar](50) NULL,	[PartyIFSC] [varchar](50) NULL,	[PartyBranch] [varchar](50) NULL,	[PayeeName] [varchar](50) NULL,	[Amount] [decimal](18, 0) NULL,	[PaymentMode] [varchar](50) NULL,	[PaymentDate] [datetime] NULL,	[blnOTPRequired] [varchar](50) NULL,	[PCName] [varchar](50) NULL,	[Time] [datetime] NULL,	[Date] [datetime] NULL,	[InvID] [numeric](18, 0) NULL,	[VchID] [numeric](18, 0) NULL,	[UniqueID] [varchar](50) NULL,	[ReqID] [nchar](10) NULL) ON [PRIMARY] ")
        SQL.Execute("   CREATE TABLE [dbo].[tblICICIRegistation](	[ID] [int] IDENTITY(1,1) NOT NULL,	[BranchName] [varchar](500) NULL,	[CorporateID] [varchar](100) NULL,	[AccountNo] [varchar](100) NULL,	[UserID] [varchar](100) NULL,	[LoginID] [varchar](100) NULL,	[Status] [varchar](100) NULL,	[URN] [varchar](100) NULL) ON [PRIMARY]")

        ' UniqueID is set to varchar(50), the type it was created with just above, before DrAccNo
        ' and reqID are added to the payment table.
        SQL.Execute("   alter TABLE [dbo].[tblICICIPayment]  alter column [UniqueID] varchar(50)   ")
        SQL.Execute("   alter TABLE [dbo].[tblICICIPayment]  add column [DrAccNo] varchar(50)   ")
        SQL.Execute("   alter TABLE [dbo].[tblICICIPayment]  add DrAccNo varchar(50)")
        SQL.Execute("   alter TABLE [dbo].[tblICICIPayment]  add  reqID numeric")
        ' Removes the BLNBarCode app setting; a repeat run deletes nothing.
        SQL.Execute(" dELETE FROM  tblAppSettings WHERE KEYNAME ='BLNBarCode'")
        ' One amount column per currency code taken at the cash desk (USD, SAR, BHD, AED, KWD,
        ' OMR), plus their total; all are nullable with no default.
        SQL.Execute(" alter table tblCashDeskdetails add [USDAmount] [float] NULL")
        SQL.Execute(" alter table tblCashDeskdetails add [SARamount] [float] NULL")
        SQL.Execute(" alter table tblCashDeskdetails add [bhdAmount] [float] NULL")
        SQL.Execute(" alter table tblCashDeskdetails add [AEDAmount] [float] NULL")
        SQL.Execute(" alter table tblCashDeskdetails add [KWDAmount] [float] NULL")
        SQL.Execute(" alter table tblCashDeskdetails add [OMRAmount] [float] NULL")
        SQL.Execute(" alter table tblCashDeskdetails add [CurrencyTotal] [float] NULL")
        ' If DiscMode and the Srate%Per columns already exist, from the additions near the top or
        ' an earlier run, these ADDs are passed over. Each paired UPDATE still runs and turns
        ' NULLs into 0, so old purchase lines read zero instead of NULL.
        SQL.Execute(" alter table tblPurchaseItem add [DiscMode] [Numeric] NULL")
        SQL.Execute(" update tblPurchaseItem set DiscMode=0 where DiscMode is NULL")
        SQL.Execute(" alter table tblPurchaseItem add [Srate1Per] [Float] NULL")
        SQL.Execute(" update tblPurchaseItem set Srate1Per=0 where Srate1Per is NULL")
        SQL.Execute(" alter table tblPurchaseItem add [Srate2Per] [Float] NULL")
        SQL.Execute(" update tblPurchaseItem set Srate2Per=0 where Srate2Per is NULL")
        SQL.Execute(" alter table tblPurchaseItem add [Srate3Per] [Float] NULL")
        SQL.Execute(" update tblPurchaseItem set Srate3Per=0 where Srate3Per is NULL")
        SQL.Execute(" alter table tblPurchaseItem add [Srate4Per] [Float] NULL")
        SQL.Execute(" update tblPurchaseItem set Srate4Per=0 where Srate4Per is NULL")
        ' Tax-inclusive cost rate for purchase and stock-journal lines, nullable and not
        ' back-filled.
        SQL.Execute(" alter table tblPurchaseItem add [CRateTaxInclusive] [Float] NULL")
        SQL.Execute(" alter table tblStockJournalItem add [CRateTaxInclusive] [Float] NULL")
        SQL.Execute(" alter table tblPurchaseItem add [Srate5Per] [Float] NULL")
        SQL.Execute(" update tblPurchaseItem set Srate5Per=0 where Srate5Per is NULL")
        ' Same pattern for stock-journal lines: each column is zeroed where NULL right after its
        ' ADD.
        SQL.Execute(" alter table tblStockJournalItem add [DiscMode] [Numeric] NULL")
        SQL.Execute(" update tblStockJournalItem set DiscMode=0 where DiscMode is NULL")
        SQL.Execute(" alter table tblStockJournalItem add [Srate1Per] [Float] NULL")
        SQL.Execute(" update tblStockJournalItem set Srate1Per=0 where Srate1Per is NULL")
        SQL.Execute(" alter table tblStockJournalItem add [Srate2Per] [Float] NULL")
        SQL.Execute(" update tblStockJournalItem set Srate2Per=0 where Srate2Per is NULL")
        SQL.Execute(" alter table tblStockJournalItem add [Srate3Per] [Float] NULL")
        SQL.Execute(" update tblStockJournalItem set Srate3Per=0 where Srate3Per is NULL")
        SQL.Execute(" alter table tblStockJournalItem add [Srate4Per] [Float] NULL")
        SQL.Execute(" update tblStockJournalItem set Srate4Per=0 where Srate4Per is NULL")
        SQL.Execute(" alter table tblStockJournalItem add [Srate5Per] [Float] NULL")
        SQL.Execute(" update tblStockJournalItem set Srate5Per=0 where Srate5Per is NULL")
        ' Drops two tables with all their rows; on a later run each drop fails and is passed over.
        SQL.Execute("Drop table tblCurrentStatus")
        SQL.Execute("drop table tblBoardRate")
        ' Currency list keyed by an ID that is not an identity, so every insert must supply the
        ' ID.
        SQL.Execute("CREATE TABLE [dbo].[tblCurrencyConversion](	[ID] [numeric](18, 0) NOT NULL,	[CurrencyName] [varchar](50) NULL,	[Exchangerate] [float] NULL,	[CurrencyValue] [float] NULL, CONSTRAINT [PK_tblCurrencyConversion] PRIMARY KEY CLUSTERED (        [ID] Asc)WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]) ON [PRIMARY]")
        ' Removes columns from tblvchtype, one per statement. A column that is missing, or that
        ' still has a default or another constraint bound to it, fails on its own without stopping
        ' the rest.
        SQL.Execute(" alter table tblvchtype drop column ActCFasCostLedger")
        SQL.Execute(" alter table tblvchtype drop column ActCFasCostLedger4")
        SQL.Execute(" alter table tblvchtype drop column DefaultGodownID")
        SQL.Execute(" alter table tblvchtype drop column [CustomField0] ")
        SQL.Execute(" alter table tblvchtype drop column [CustomField1] ")
        SQL.Execute(" alter table tblvchtype drop column [CustomField2] ")
        SQL.Execute(" alter table tblvchtype drop column [CustomField3] ")
        SQL.Execute(" alter table tblvchtype drop column [CustomField4] ")
        SQL.Execute(" alter table tblvchtype drop column [CustomField5] ")
        SQL.Execute(" alter table tblvchtype drop column [CustomField6] ")
        SQL.Execute(" alter table tblvchtype drop column [CustomField7] ")
        SQL.Execute(" alter table tblvchtype drop column [DiscoutMode] ")
        SQL.Execute(" alter table tblvchtype drop column [CreditLImit] ")
        SQL.Execute(" alter table tblvchtype drop column [Consolidated] ")
        SQL.Execute(" alter table tblvchtype drop column [ConsolidatedLedgerID] ")
        SQL.Execute(" alter table tblvchtype drop column [LItemDiscount] ")
        SQL.Execute(" alter table tblvchtype drop column [LDiscount] ")
        SQL.Execute(" alter table tblvchtype drop column [LCess] ")
        SQL.Execute(" alter table tblvchtype drop column [LOtherExp] ")
        SQL.Execute(" alter table tblvchtype drop column [LCashDiscount] ")
        SQL.Execute(" alter table tblvchtype drop column [LRoundOff] ")
        SQL.Execute(" alter table tblvchtype drop column [LItemField1] ")
        SQL.Execute(" alter table tblvchtype drop column [LItemField2] ")
        SQL.Execute(" alter table tblvchtype drop column [LDetailField1] ")
        SQL.Execute(" alter table tblvchtype drop column [LDetailField2] ")
        SQL.Execute(" alter table tblvchtype drop column [DiscountMode] ")
        SQL.Execute(" alter table tblvchtype add [GeneralSettings] varchar(max)")
        SQL.Execute(" alter table tblvchtype drop column [DiscoutMode] ")
        SQL.Execute(" alter table tblvchtype drop column [DefaultValuesStr] ")
        SQL.Execute(" alter table tblvchtype drop column [TaxClassWiseLedgers] ")
        SQL.Execute(" alter table tblvchtype drop column [EnquiryVchTypeIDS] ")
        SQL.Execute(" alter table tblvchtype drop column [BLNADDBillCHARGES1] ")
        SQL.Execute(" alter table tblvchtype drop column [BLNADDBillCHARGES2] ")
        SQL.Execute(" alter table tblvchtype drop column [BLNADDItemCHARGES1] ")
        SQL.Execute(" alter table tblvchtype drop column [BLNADDItemCHARGES2] ")
        SQL.Execute(" alter table tblvchtype drop column [LItemField1Formula] ")
        SQL.Execute(" alter table tblvchtype drop column [LItemField2Formula] ")
        SQL.Execute(" alter table tblvchtype drop column [LDetailField1Formula] ")
        SQL.Execute(" alter table tblvchtype drop column [LDetailField2Formula] ")
        SQL.Execute(" alter table tblvchtype drop column [LServiceTax] ")
        SQL.Execute(" alter table tblvchtype drop column [LServiceAmt] ")
        SQL.Execute(" alter table tblvchtype drop column [VehicleCheckList] ")
        SQL.Execute(" alter table tblvchtype drop column [JobCardType] ")
        SQL.Execute(" alter table tblvchtype drop column [JObCardStatus] ")
        SQL.Execute(" alter table tblvchtype drop column [FuelStatus] ")
        SQL.Execute(" alter table tblvchtype drop column [LCustomerPoint] ")
        SQL.Execute(" alter table tblvchtype drop column [StaffIDS] ")
        SQL.Execute(" alter table tblvchtype drop column [ActiCFasCostLedger] ")
        SQL.Execute(" alter table tblvchtype drop column [ExtraAccountsGroupIDS] ")
        SQL.Execute(" alter table tblvchtype drop column [ActCFasCostLedger] ")
        SQL.Execute(" alter table tblvchtype drop column [ActCFasCostLedger4] ")
        SQL.Execute(" alter table tblvchtype drop column [SuperVisorIDS] ")
        SQL.Execute(" alter table tblvchtype drop column [ServiceAdvisorIDS] ")
        SQL.Execute(" alter table tblvchtype drop column [CatItemDiscSetInt] ")
        SQL.Execute(" alter table tblvchtype drop column [CreditDaysWarn] ")
        SQL.Execute(" alter table tblvchtype drop column [CreditDaysBlock] ")
        SQL.Execute(" alter table tblvchtype drop column [CreditlimitBlock] ")
        SQL.Execute(" alter table tblvchtype drop column [CreditAmountWarn] ")
        SQL.Execute(" alter table tblvchtype drop column [CreditAmountBlock] ")
        SQL.Execute(" alter table tblvchtype drop column [CreditDays] ")
        SQL.Execute(" alter table tblvchtype drop column [CreditDaysB] ")
        ' Type 77 becomes its own parent, as done for the fixed list above.
        SQL.Execute(" update  [tblVchType] set parentid=77 where VchtypeID=77 ")
        ' Per-voucher-type search settings text and an advanced-search flag; no defaults are set.
        SQL.Execute(" alter table tblVchType add SearchSQLSettings  varchar(MAX)")
        SQL.Execute(" alter table tblVchType add AdvancedSearchSQLEnabled  numeric")
        ' Existing accounts vouchers are marked 'Advanced'; only NULLs are set, so a value chosen
        ' later is kept.
        SQL.Execute("alter table tblAccVoucher add AdavancedMode varchar(50)")
        SQL.Execute("update tblAccVoucher set AdavancedMode='Advanced' where AdavancedMode is NULL ")
        SQL.Execute(" alter table tblCompanyMaster add SoftwareType varchar(50) ")
        SQL.Execute(" alter table tblCompanyMaster add CDKEY varchar(50) ")
        ' Plain rate columns for purchase and stock-journal lines; where the nullable versions
        ' from near the top already exist, these ADDs are passed over.
        SQL.Execute("  alter table tblPurchaseItem add Srate1 Float")
        SQL.Execute("  alter table tblPurchaseItem add Srate2 Float")
        SQL.Execute("  alter table tblPurchaseItem add Srate3 Float")
        SQL.Execute("  alter table tblPurchaseItem add Srate4 Float")
        SQL.Execute("  alter table tblPurchaseItem add Srate5 Float")
        SQL.Execute("  alter table tblStockJournalItem add Srate1 Float")
        SQL.Execute("  alter table tblStockJournalItem add Srate2 Float")
        SQL.Execute("  alter table tblStockJournalItem add Srate3 Float")
        SQL.Execute("  alter table tblStockJournalItem add Srate4 Float")
        SQL.Execute("  alter table tblStockJournalItem add Srate5 Float")
        ' Cost rate, cost value, profit and profit percent are added to the sales, purchase,
        ' stock-journal and order item tables; no values are computed here.
        SQL.Execute("  alter table tblSalesItem add Costrate Float")
        SQL.Execute("  alter table tblSalesItem add CostValue Float")
        SQL.Execute("  alter table tblSalesItem add Profit Float")
        SQL.Execute("  alter table tblSalesItem add ProfitPer Float")
        SQL.Execute("  alter table tblPurchaseItem add Costrate Float")
        SQL.Execute("  alter table tblPurchaseItem add CostValue Float")
        SQL.Execute("  alter table tblPurchaseItem add Profit Float")
        SQL.Execute("  alter table tblPurchaseItem add ProfitPer Float")
        SQL.Execute("  alter table tblStockJournalItem add Costrate Float")
        SQL.Execute("  alter table tblStockJournalItem add CostValue Float")
        SQL.Execute("  alter table tblStockJournalItem add Profit Float")
        SQL.Execute("  alter table tblStockJournalItem add ProfitPer Float")
        SQL.Execute("  alter table tblOrderItem add Costrate Float")
        SQL.Execute("  alter table tblOrderItem add CostValue Float")
        SQL.Execute("  alter table tblOrderItem add Profit Float")
        SQL.Execute("  alter table tblOrderItem add ProfitPer Float")

        SQL.Execute("  alter table tblvchtype add blnMobileVoucher numeric")
        ' isnull(x,-1) = -1 matches both NULL and a stored -1, so a -1 also becomes 0. Example:
        ' rows holding NULL, -1 and 1 end with 0, 0 and 1. The SelectedCCID update two lines down
        ' works the same way.
        SQL.Execute("  update tblvchtype set blnMobileVoucher =0 where isnull(blnMobileVoucher,-1)= -1 ")
        SQL.Execute("  alter table tblUserMaster add SelectedCCID numeric")
        SQL.Execute("  update tblUserMaster set SelectedCCID = 0 where isnull(SelectedCCID,-1)= -1 ")

        ' Renames the ledger with LID 0 to 'OPENING BALANCE' and sets its group to 0; assigning
        ' LID=0 to a row already at 0 leaves the key unchanged. If no LID 0 row exists, nothing
        ' happens.
        SQL.Execute("  update [tblLedger]           set LID=0           ,LName='OPENING BALANCE'           ,LAliasName='OPENING BALANCE' ,AccountGroupID=0 where LID=0 ")
        ' Header totals for extra charges, cess, quantity-compensation cess and gift vouchers are
        ' added to each voucher table, plus a processed flag on purchase, sales and stock journal;
        ' none are back-filled.
        SQL.Execute("  alter table tblPurchase add ExtraCharges float ")
        SQL.Execute("  alter table tblSales add ExtraCharges float ")
        SQL.Execute("  alter table tblStockJournal add ExtraCharges float ")
        SQL.Execute("  alter table tblPurchase add processed Numeric ")
        SQL.Execute("  alter table tblSales add processed Numeric ")
        SQL.Execute("  alter table tblStockJournal add processed Numeric ")
        SQL.Execute("  alter table tblOrder add ExtraCharges float ")
        ' tblRepacking is created further down. On a run where it does not exist yet, these
        ' tblRepacking ADDs fail and take effect on a later run.
        SQL.Execute("  alter table tblRepacking add ExtraCharges float ")
        SQL.Execute("  alter table tblPurchase add CessAmountTot float ")
        SQL.Execute("  alter table tblSales add CessAmountTot float ")
        SQL.Execute("  alter table tblStockJournal add CessAmountTot float ")
        SQL.Execute("  alter table tblOrder add CessAmountTot float ")
        SQL.Execute("  alter table tblRepacking add CessAmountTot float ")
        SQL.Execute("  alter table tblPurchase add QtyCompCessAmount float ")
        SQL.Execute("  alter table tblSales add QtyCompCessAmount float ")
        SQL.Execute("  alter table tblStockJournal add QtyCompCessAmount float ")
        SQL.Execute("  alter table tblOrder add QtyCompCessAmount float ")
        SQL.Execute("  alter table tblRepacking add QtyCompCessAmount float ")
        SQL.Execute("  alter table tblPurchase add GiftVoucherNo varchar(50) ")
        SQL.Execute("  alter table tblSales add GiftVoucherNo varchar(50)")
        SQL.Execute("  alter table tblStockJournal add GiftVoucherNo varchar(50) ")
        SQL.Execute("  alter table tblOrder add GiftVoucherNo varchar(50) ")
        SQL.Execute("  alter table tblPurchase add GiftVoucherAmount float ")
        SQL.Execute("  alter table tblSales add GiftVoucherAmount float")
        SQL.Execute("  alter table tblStockJournal add GiftVoucherAmount float ")
        SQL.Execute("  alter table tblOrder add GiftVoucherAmount float ")
        SQL.Execute("  alter table tblRepacking add GiftVoucherAmount float ")
        SQL.Execute("  alter table tblRepacking add FloodCessTot float ")
        SQL.Execute("  alter table tblRepacking add AgentCommAmount float ")
        SQL.Execute("  alter table tblRepackingItem add IfloodCessAmt float ")
        ' Extra charges per voucher, with credit and debit ledger IDs. Taxable, Tax and Total are
        ' numeric(18,0) and keep whole numbers only: a stored 12.6 becomes 13.
        SQL.Execute("   CREATE TABLE [dbo].[tblExtraCharges](	[ECID] [numeric](18, 0) IDENTITY(1,1) NOT NULL,	[vchTypeID] [numeric](18, 0) NULL,	[CCID] [numeric](18, 0) NULL,	[InvID] [numeric](18, 0) NULL,	[CrLID] [numeric](18, 0) NULL,	[DrLID] [numeric](18, 0) NULL,	[DocumentNo] [varchar](50) NULL,	[RefNo] [varchar](50) NULL,	[TaxMode] [varchar](50) NULL,	[Taxable] [numeric](18, 0) NULL,	[Tax] [numeric](18, 0) NULL,	[Total] [numeric](18, 0) NULL) ON [PRIMARY]")
        ' One row per counter session: issue amount and denominations when opened, receipt values
        ' when closed, and BLNOpen for its state. Both denomination columns are widened to
        ' varchar(500) at the end of this method.
        SQL.Execute("   CREATE TABLE [dbo].[tblCounterMaster]( 	[CounterID] [numeric](18, 0) IDENTITY(1,1) NOT NULL,	[SystemName] [varchar](50) NULL,	[UserID] [numeric](18, 0) NULL,	[IssueDate] [datetime] NULL,	[IssueTime] [datetime] NULL,	[IssueAmount] [float] NULL,	[IssueDenominations] [varchar](100) NULL,	[ReceiptDate] [datetime] NULL,	[ReceiptTime] [datetime] NULL,	[ReceiptDenominations] [varchar](50) NULL,	[BLNOpen] [numeric](18, 0) NULL,  CONSTRAINT [PK_tblCounterMaster] PRIMARY KEY CLUSTERED (        [CounterID] Asc)WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]) ON [PRIMARY] ")
        SQL.Execute(" alter table tblCounterMaster add ReceiptAmount Float")
        ' isnull(TaxParameter,'MYNULL') = 'MYNULL' catches NULLs and the second test catches empty
        ' strings; both become 'DEFAULT'. A ledger that literally holds 'MYNULL' is also changed.
        SQL.Execute(" update tblledger set taxparameter='DEFAULT'  where isnull(TaxParameter,'MYNULL')='MYNULL' or TaxParameter=''")
        SQL.Execute(" update tblVchtype set vchtype='Centralised Cash Counter' where VchtypeID=102 ")
        ' Counter totals and links are Float columns, the voucher type and cost-centre IDs
        ' included.
        SQL.Execute(" alter table tblCounterMaster add SwCash Float")
        SQL.Execute(" alter table tblCounterMaster add ExcessShort Float")
        SQL.Execute(" alter table tblCounterMaster add VchtypeID Float")
        SQL.Execute(" alter table tblCounterMaster add CCID Float")
        ' Keyed by the machine name itself, so each name can appear once; SystemNameID is an
        ' identity number alongside it.
        SQL.Execute("  CREATE TABLE [dbo].[tblSystemName](	[SystemName] [nvarchar](50) NOT NULL,	[SystemNameID] [numeric](18, 0) IDENTITY(1,1) NOT NULL,	[IPaddress] [varchar](50) NULL, CONSTRAINT [PK_tblSystemName] PRIMARY KEY CLUSTERED (         [SystemName] Asc )WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] ) ON [PRIMARY] ")
        ' Counts price-list rows with PLID 6. Because of the GROUP BY, no row at all comes back
        ' when none exist, rather than one row with a count of 0; the eof test below relies on
        ' that.
        SQL.Open("SELECT cOUNT(plid) AS plidCOUNT FROM tblPriceList where PLID=6 GROUP BY plid")
        ' No PLID 6 row exists, so the 'MRP' price list is inserted with ID 6.
        If SQL.eof Then
            SQL.Execute(" INSERT INTO tblPriceList           " & _
                           " ([PLID]           ,[PriceList]           ,[PriceListName]           ,[ActiveStatus])         VALUES  " & _
                           "(6,'MRP','MRP',1)")
        Else

            ' Val turns the count field into a number. With two or more PLID 6 rows, every one of
            ' them is deleted and none is kept; the next run then finds none and inserts a single
            ' 'MRP' row. With exactly one row, nothing changes.
            If Val(SQL("plidCOUNT")) > 1 Then
                SQL.Open("DELETE FROM tblPriceList where PLID=6 ")
            End If
        End If
        SQL.Execute(" alter table tblCompanyMaster add SoftwareType varchar(50) ")
        SQL.Execute(" alter table tblCompanyMaster add CDKEY varchar(50) ")
        SQL.Execute(" alter table tblCounterMaster add  ")

        'Cash User
        SQL.Execute("ALTER TABLE tblUserMaster ADD OrderVchtypeIDs varchar(50) ")
        ' Per-user lists of allowed voucher type IDs held as text, plus the user's ledger and
        ' active counter.
        SQL.Execute("ALTER TABLE tblUserMaster ADD SalesVchtypeIDs varchar(50) ")
        SQL.Execute("ALTER TABLE tblUserMaster ADD SalesReturnVchtypeIDs varchar(50) ")
        SQL.Execute("ALTER TABLE tblUserMaster ADD SalesVchtypeIDs varchar(50) ")
        SQL.Execute("ALTER TABLE tblUserMaster ADD AccountsVchtypeIDs varchar(50) ")
        SQL.Execute("ALTER TABLE tblUserMaster ADD UserLedgerID numeric ")
        SQL.Execute("ALTER TABLE tblUserMaster ADD ActiveCounterID numeric ")

        ' These are the columns that the lastSupplierID back-fill near the top of the method
        ' writes to; once they exist, that update takes effect on the following run.
        SQL.Execute("alter table tblItemStock add LastSupplierID numeric ")
        SQL.Execute("alter table tblItemStock add lastInvDate datetime ")
        SQL.Execute("alter table tblItemStock add lastInvNo Varchar(100) ")

        'Accumulated Report
        SQL.Execute("Select * into dbo.tblSalesPrv from dbo.tblsales ")
        ' SELECT INTO creates each Prv table as a copy of the current table's columns and rows,
        ' without its keys or indexes. It fails once the target exists, so the copy is taken on
        ' the first run only, and later runs do not refresh it.
        SQL.Execute("Select * into dbo.tblSalesItemPrv from dbo.tblsalesItem ")
        SQL.Execute("Select * into dbo.tblPurchasePrv from dbo.tblPurchase ")
        SQL.Execute("Select * into dbo.tblPurchaseItemPrv from dbo.tblPurchaseItem")

        ' Drop and recreate. The view stacks current and Prv purchase lines with UNION, which
        ' drops exact duplicate rows; because the Prv tables start as copies of the current ones,
        ' a line present unchanged in both appears once, not twice. The view needs the Prv tables
        ' created just above.
        SQL.Execute("drop  view PurchaseRates ")
        SQL.Execute("create view PurchaseRates as " & _
                    " SELECT     dbo.tblPurchaseItem.ItemID, dbo.tblPurchaseItem.ItemStockID,  " & _
                    "    dbo.tblPurchase.InvDate, dbo.tblPurchase.Party, dbo.tblPurchaseItem.Qty, dbo.tblPurchaseItem.Free, dbo.tblPurchaseItem.Prate, dbo.tblPurchaseItem.CRate, dbo.tblPurchaseItem.BatchUnique, dbo.tblPurchaseItem.Discount, " & _
                    " dbo.tblPurchaseItem.ItemDiscount, dbo.tblPurchaseItem.Rate, dbo.tblPurchaseItem.MRP FROM            dbo.tblPurchase INNER JOIN                          dbo.tblPurchaseItem ON dbo.tblPurchase.InvId = dbo.tblPurchaseItem.InvID " & _
                         "        union  " & _
                         " SELECT    dbo.tblPurchaseItemPRV.ItemID, dbo.tblPurchaseItemPRV.ItemStockID,   " & _
                         "     dbo.tblPurchasePrv.InvDate, dbo.tblPurchasePrv.Party, dbo.tblPurchaseItemPrv.Qty, dbo.tblPurchaseItemPrv.Free, dbo.tblPurchaseItemPrv.Prate, dbo.tblPurchaseItemPrv.CRate, dbo.tblPurchaseItemPrv.BatchUnique, dbo.tblPurchaseItemPrv.Discount, " & _
                         " dbo.tblPurchaseItemPrv.ItemDiscount, dbo.tblPurchaseItemPrv.Rate, dbo.tblPurchaseItemPrv.MRP  " & _
                         " FROM            dbo.tblPurchasePrv INNER JOIN dbo.tblPurchaseItemPrv ON dbo.tblPurchasePrv.InvId = dbo.tblPurchaseItemPrv.InvID ")
        ' Same rebuild for sales, with LedgerID added alongside Party.
        SQL.Execute("drop view SaleRates ")
        SQL.Execute("create view SaleRates as " & _
                    " SELECT     dbo.tblSalesItem.ItemID, dbo.tblSalesItem.ItemStockID,  " & _
                    "    dbo.tblSales.InvDate, dbo.tblSales.Party,dbo.tblSales.LedgerID, dbo.tblSalesItem.Qty, dbo.tblSalesItem.Free, dbo.tblSalesItem.Prate, dbo.tblSalesItem.CRate, dbo.tblSalesItem.BatchUnique, dbo.tblSalesItem.Discount, " & _
                    " dbo.tblSalesItem.ItemDiscount, dbo.tblSalesItem.Rate, dbo.tblSalesItem.MRP FROM            dbo.tblSales INNER JOIN                          dbo.tblSalesItem ON dbo.tblSales.InvId = dbo.tblSalesItem.InvID " & _
                         "        union  " & _
                         " SELECT    dbo.tblSalesItemPRV.ItemID, dbo.tblSalesItemPRV.ItemStockID,   " & _
                         "     dbo.tblSalesPrv.InvDate, dbo.tblSalesPrv.Party,dbo.tblSalesPRV.LedgerID , dbo.tblSalesItemPrv.Qty, dbo.tblSalesItemPrv.Free, dbo.tblSalesItemPrv.Prate, dbo.tblSalesItemPrv.CRate, dbo.tblSalesItemPrv.BatchUnique, dbo.tblSalesItemPrv.Discount, " & _
                         " dbo.tblSalesItemPrv.ItemDiscount, dbo.tblSalesItemPrv.Rate, dbo.tblSalesItemPrv.MRP  " & _
                         " FROM            dbo.tblSalesPrv INNER JOIN dbo.tblSalesItemPrv ON dbo.tblSalesPrv.InvId = dbo.tblSalesItemPrv.InvID ")
        ' Lets a report row carry its file content, with a flag and a file name for template
        ' files; the two updates below set 0 and '' where NULL.
        SQL.Execute("alter table tblreportxml add FileData nvarchar(max)")
        ' Discount percent per ledger and manufacturer, with an identity UniQueID.
        SQL.Execute("CREATE TABLE [dbo].[tblCustMnfDisc]( 	[LID] [numeric](18, 0) NULL, 	[MnfID] [numeric](18, 0) NULL, 	[UniQueID] [numeric](18, 0) IDENTITY(1,1) NOT NULL, 	[DiscPer] [float] NULL ) ON [PRIMARY] ")
        SQL.Execute("ALTER TABLE tblReportXml add blnTemplateFile numeric")
        SQL.Execute("ALTER TABLE tblReportXml add TemplateFileName varchar(500)")


        SQL.Execute("UPDATE tblReportXml SET blnTemplateFile = 0 wHERE blnTemplateFile IS NULL")
        SQL.Execute("UPDATE tblReportXml SET TemplateFileName = '' WHERE TemplateFileName IS NULL")
        ' Unicode item code and name, unit and rack columns for the migratedata table.
        SQL.Execute("ALTER TABLE migratedata  add  ItemCodeUniCode nvarchar(50)")
        SQL.Execute("ALTER TABLE migratedata  add  ItemNameUniCode nvarchar(50)")
        SQL.Execute("ALTER TABLE migratedata  add  Unit nvarchar(50)")
        SQL.Execute("ALTER TABLE migratedata  add  Rack nvarchar(50)")

        SQL.Execute("Alter TABLE tblOffer Add BlnDefaultOffer Numeric")
        ' tblOfferGift is created further down. On a run where it does not exist yet, these ADDs
        ' fail and take effect on a later run; the same holds for GiftVoucherDiscPer and
        ' OfferGiftID below.
        SQL.Execute("Alter TABLE tblOfferGift Add OfferGroup varchar(100) Null")
        SQL.Execute("Alter TABLE tblOfferGift Add VchNoPrefix varchar(10) Null")
        SQL.Execute("Alter TABLE tblOfferGift Add OfferStartDaysFromInvdate Numeric")
        SQL.Execute("Alter TABLE tblOfferGift Add OfferEndDaysFromInvdate Numeric")
        ' Gift vouchers keyed by GIftVoucherID, with a separate unique constraint on
        ' GiftVoucherNo, so a number can be held by only one voucher. GiftVchConditionsText starts
        ' as varchar(50) and is widened to varchar(max) a few statements below.
        SQL.Execute("CREATE TABLE [dbo].[tblGiftVoucher](" & _
        "[GIftVoucherID] [numeric](18, 0) NOT NULL," & _
        "	[GiftVoucherNo] [numeric](18, 0) NULL, 	[VchDate] [datetime] NULL, 	[SaleRefID] [numeric](18, 0) NULL, 	[SaleDate] [datetime] NULL, 	[GiftVchAmount] [float] NULL, 	[GiftVchStartDate] [datetime] NULL, 	[GiftVchEndDate] [datetime] NULL, 	[GiftVchConditionsID] [varchar](500) NULL, " & _
        " [GiftVchConditionsText] [varchar](50) NULL,	[OfferID] [numeric](18, 0) NULL, CONSTRAINT [PK_tblGiftVoucher] PRIMARY KEY CLUSTERED ( " & _
        "       [GIftVoucherID] Asc)WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY], CONSTRAINT [IX_tblGiftVoucher] UNIQUE NONCLUSTERED ( " & _
        "       [GiftVoucherNo] Asc)WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]) ON [PRIMARY] ")
        ' Links a voucher to its ledger, sale voucher type, offer gift and redeeming sale, plus a
        ' mobile number and a status.
        SQL.Execute("alter TABLE tblGiftVoucher add LedgerID numeric")
        SQL.Execute("alter TABLE tblGiftVoucher add SaleVchTypeID numeric")
        SQL.Execute("alter TABLE tblGiftVoucher add OfferGiftID numeric")
        SQL.Execute("alter TABLE tblGiftVoucher add RedeemSalesID numeric")
        SQL.Execute("Alter TABLE tblOfferGift Add GiftVoucherDiscPer Numeric")
        SQL.Execute("Alter TABLE tblOfferGift Add OfferGiftID Numeric")
        SQL.Execute("alter TABLE tblGiftVoucher add mobileNo varchar(50)")
        SQL.Execute("alter TABLE tblGiftVoucher add STATUS varchar(50)")
        SQL.Execute("alter TABLE tblGiftVoucher add redeemSaleID numeric")
        SQL.Execute("alter TABLE tblGiftVoucher alter column GiftVchConditionsText varchar(max) ")
        ' Existing report layouts get a character width of 43 where none is set.
        SQL.Execute("Alter Table tblReportXML Add CharWidth numeric")
        SQL.Execute("Update tblReportXML Set CharWidth=43 Where CharWidth Is NULL")
        ' Device configuration gains a computer name and a display-line count; export file type
        ' and format are added to tblWMDetails.
        SQL.Execute("Alter Table tblDeviceConfig add   ComputerName varchar(50) null")
        SQL.Execute("Alter Table tblWMDetails Add  ExportFileType varchar(50) Null")
        SQL.Execute("Alter Table tblWMDetails Add  ExportFileFormat varchar(50) Null")
        SQL.Execute("Alter Table tblDeviceConfig add   PDDisplayLine numeric")
        ' Offer gift definitions: bill-amount thresholds, voucher amount, validity window and
        ' category limits, with no key. The columns added to this table near the top of this block
        ' land only when the table already existed at that point.
        SQL.Execute("CREATE TABLE [dbo].[tblOfferGift](" & _
        " 	[ID] [numeric](18, 0) NULL," & _
        "	[GiftVoucherName] [varchar](50) NULL," & _
        "	[GiftWhenBillAmtGreater] [float] NULL," & _
        "	[GiftVchAmt] [float] NULL," & _
        "	[EligibilityBillAmount] [float] NULL," & _
        "	[ValidityStartDate] [datetime] NULL," & _
        "	[ValidityEndDate] [datetime] NULL," & _
        "	[GiftCategoryWise] [numeric](18, 0) NULL," & _
        "	[GiftCategoryID] [numeric](18, 0) NULL," & _
        "	[GiftEligibilityBuyAmt] [float] NULL," & _
        "	[GiftVoucherDiscountAmt] [float] NULL," & _
        "	[GiftVoucherDiscountPer] [float] NULL,[GiftDescription] [nvarchar](500) NULL) ON [PRIMARY]")
        ' Cash counter payment records: each row holds the split across card, credit, cash, wallet
        ' and other payments, and keeps the invoices it covers as text in InvIDs and InvNos.
        SQL.Execute("CREATE TABLE [dbo].[tblCashPaymentCounter](" & _
        "	[InvID] [numeric](18, 0) NULL," & _
        "	[InvNo] [varchar](50) NULL," & _
        "	[InvDate] [datetime] NULL," & _
        "	[CreditCardLID] [numeric](18, 0) NULL," & _
        "	[RefNo] [varchar](50) NULL," & _
        "	[EntryTime] [datetime] NULL," & _
        "	[CCID] [numeric](18, 0) NULL," & _
        "	[StaffID] [numeric](18, 0) NULL," & _
        "	[VchtypeID] [numeric](18, 0) NULL," & _
        "	[InvNos] [varchar](100) NULL," & _
        "	[InvIDs] [varchar](50) NULL," & _
        "	[SalesTotal] [float] NULL," & _
        "	[ReturnTotal] [float] NULL," & _
        "	[DiscountAmount] [float] NULL," & _
        "	[TotalAmount] [float] NULL," & _
        "	[CardAmount] [float] NULL," & _
        "	[CreditAmount] [float] NULL," & _
        "	[CashAmount] [float] NULL," & _
        "	[WalletAmount] [float] NULL," & _
        "	[OtherPayments] [float] NULL," & _
        "	[SystemName] [varchar](50) NULL," & _
        "	[UserID] [numeric](18, 0) NULL," & _
        "	[LastUpdateDate] [datetime] NULL," & _
        "	[LastUpdateTime] [datetime] NULL) ON [PRIMARY]")
        ' Corrects the misspelled description text; only rows holding exactly the old text change.
        SQL.Execute("Update tblvchtypeGenSettings set SettingsDescription ='Show Item Calculation Grid' where SettingsDescription = 'Show Item Claculation Grid'")
        SQL.Execute("Alter Table tblVchtype Add  BlnEnableCustomFormColor numeric NULL")
        ' Cash-paid flag and counter ID for each voucher header table; CounterID is also added to
        ' accounts vouchers.
        SQL.Execute("alter table tblSales add  blnCashPaid numeric")
        SQL.Execute("alter table tblPurchase add  blnCashPaid numeric")
        SQL.Execute("alter table tblStockjournal add  blnCashPaid numeric")
        SQL.Execute("alter table tblOrder  add blnCashPaid numeric")
        SQL.Execute("alter table tblSales add  CounterID numeric")
        SQL.Execute("alter table tblPurchase add  CounterID numeric")
        SQL.Execute("alter table tblStockjournal add  CounterID numeric")
        SQL.Execute("alter table tblOrder  add CounterID numeric")
        SQL.Execute("alter table tblAccVoucher  add CounterID numeric")
        ' Delivery, despatch and terms-of-delivery text for sales, purchase, stock-journal and
        ' order headers.
        SQL.Execute("alter table tblSales add  DeliveryDetails varchar(MAX)")
        SQL.Execute("alter table tblSales add  DespatchDetails varchar(MAX)")
        SQL.Execute("alter table tblSales add  TermsOfDelivery varchar(MAX)")
        SQL.Execute("alter table tblPurchase add  DeliveryDetails varchar(MAX)")
        SQL.Execute("alter table tblPurchase add  DespatchDetails varchar(MAX)")
        SQL.Execute("alter table tblPurchase add  TermsOfDelivery varchar(MAX)")
        SQL.Execute("alter table tblStockjournal add  DeliveryDetails varchar(MAX)")
        SQL.Execute("alter table tblStockjournal add  DespatchDetails varchar(MAX)")
        SQL.Execute("alter table tblStockjournal add  TermsOfDelivery varchar(MAX)")
        SQL.Execute("alter table TblOrder add  DeliveryDetails varchar(MAX)")
        SQL.Execute("alter table TblOrder add  DespatchDetails varchar(MAX)")
        SQL.Execute("alter table TblOrder add  TermsOfDelivery varchar(MAX)")
        ' Changes taxmodeID to numeric. SQL Server converts the stored values; if any value cannot
        ' be converted, that one ALTER fails and the column keeps its old type.
        SQL.Execute("alter table tblSales alter column taxmodeID numeric")
        SQL.Execute("alter table tblPurchase alter column taxmodeID numeric")
        SQL.Execute("alter table tblStockjournal alter column taxmodeID numeric")
        SQL.Execute("alter table tblOrder alter column taxmodeID numeric")
        SQL.Execute("alter table tblAccountsVoucher alter column taxmodeID numeric")
        SQL.Execute("alter table tblrepacking alter column taxmodeID numeric")
        ' Existing voucher types get return type 3 where none is set.
        SQL.Execute("Alter Table tblVchType add  returnVchtypeID numeric NULL")
        SQL.Execute("update tblVchType set returnVchtypeID=3 where returnVchtypeID is null")
        ' Links between an original invoice and its return, plus the return amount, on each
        ' voucher header table.
        SQL.Execute("Alter Table tblsales ADD originalsalesinvid numeric")
        SQL.Execute("Alter Table tblsales ADD retuninvid numeric")
        SQL.Execute("Alter Table tblsales ADD returnamount Float")
        SQL.Execute("Alter Table tblPurchase ADD originalsalesinvid numeric")
        SQL.Execute("Alter Table tblPurchase ADD retuninvid numeric")
        SQL.Execute("Alter Table tblPurchase ADD returnamount Float")
        SQL.Execute("Alter Table tblStockJournal ADD originalsalesinvid numeric")
        SQL.Execute("Alter Table tblStockJournal ADD retuninvid numeric")
        SQL.Execute("Alter Table tblStockJournal ADD returnamount Float")
        SQL.Execute("Alter Table tblOrder ADD originalsalesinvid numeric")
        SQL.Execute("Alter Table tblOrder ADD retuninvid numeric")
        SQL.Execute("Alter Table tblOrder ADD returnamount Float")
        ' Header amounts become float; stored values are converted in place.
        SQL.Execute("Alter Table tblsales alter column Discount float")
        SQL.Execute("Alter Table tblsales alter column TaxAmt float")
        SQL.Execute("Alter Table tblsales alter column GrossAmt float")
        SQL.Execute("Alter Table tblsales alter column BillAmt float")
        SQL.Execute("Alter Table tblstockjournal alter column Discount float")
        SQL.Execute("Alter Table tblstockjournal alter column TaxAmt float")
        SQL.Execute("Alter Table tblstockjournal alter column GrossAmt float")
        SQL.Execute("Alter Table tblstockjournal alter column BillAmt float")
        SQL.Execute("Alter Table tblpurchase alter column Discount float")
        SQL.Execute("Alter Table tblpurchase alter column TaxAmt float")
        SQL.Execute("Alter Table tblpurchase alter column GrossAmt float")
        SQL.Execute("Alter Table tblpurchase alter column BillAmt float")
        SQL.Execute("Alter Table tblorder alter column Discount float")
        SQL.Execute("Alter Table tblorder alter column TaxAmt float")
        SQL.Execute("Alter Table tblorder alter column GrossAmt float")
        SQL.Execute("Alter Table tblorder alter column BillAmt float")
        ' Existing voucher types print one copy unless a count is already set.
        SQL.Execute("Alter Table tblvchtype add PrintCopies numeric")
        SQL.Execute("update tblvchtype set PrintCopies=1 where PrintCopies is NULL")

        ' Entered and stock quantity for stock-journal lines.
        SQL.Execute("Alter Table tblStockJournalItem add EnteredQty Float NULL")
        SQL.Execute("Alter Table tblStockJournalItem add StockQty Float NULL")
        ' Seeds unit 1, 'Default', with base unit NOS and conversion 1, and then cost centre 1,
        ' 'MAIN'. A repeat run inserts again unless the table rejects a second row with the same
        ' ID.
        SQL.Execute("Insert Into tblUnit(UnitID,UnitName,DefaultUnitName,DefaultUnitConv,AlterUnitName,AlterUnitConv,Alter2UnitName,Alter2UnitConv,NoOfUnit) values (1,'Default','NOS',1,'',0,'',0,1) ")
        SQL.Execute("Insert into tblCostCentre(ccid,ccName,Description1,Description2,Description3) Values (1,'MAIN','','','')")
        ' Gross amount and balance quantity for each item table; no values are computed here.
        SQL.Execute("Alter Table tblSalesitem add  GrossAmount float")
        SQL.Execute("Alter Table tblpurchaseItem add  GrossAmount float")
        SQL.Execute("Alter Table tblStockJournalItem add  GrossAmount float")
        SQL.Execute("Alter Table tblOrderitem add  GrossAmount float")

        SQL.Execute("Alter Table tblSalesitem add  BalQty float")
        SQL.Execute("Alter Table tblpurchaseItem add  BalQty float")
        SQL.Execute("Alter Table tblStockJournalItem add  BalQty float")
        SQL.Execute("Alter Table tblOrderitem add  BalQty float")
        ' Grid colour columns are retyped to varchar(50) text, and two window colour columns are
        ' added the same way.
        SQL.Execute("Alter Table tblVchtype alter column [gridHeaderColor] [varchar](50) NULL")
        SQL.Execute("Alter Table tblVchtype alter column [gridColor] [varchar](50) NULL")
        SQL.Execute("Alter Table tblVchtype alter column [gridselectedRow] [varchar](50) NULL")
        SQL.Execute("Alter Table tblVchtype alter column [GridHeaderFont] [varchar](50) NULL")
        SQL.Execute("Alter Table tblVchtype alter column [GridBackColor] [varchar](50) NULL")
        SQL.Execute("Alter Table tblVchtype alter column [GridAlternatCellColor] [varchar](50) NULL")
        SQL.Execute("Alter Table tblVchtype alter column [GridCellColor] [varchar](50) NULL")
        SQL.Execute("Alter Table tblVchtype alter column [GridFontColor] [varchar](50) NULL")
        SQL.Execute("Alter Table tblVchtype Add  [WindowBackColor] [varchar](50) NULL")
        SQL.Execute("Alter Table tblVchtype Add  [ContrastBackColor] [varchar](50) NULL")
        ' Sync log; the columns added right after it extend each row with an action, voucher type,
        ' reference, sync status and item.
        SQL.Execute("CREATE TABLE [dbo].[tblMobileSyncStatus](" & _
           "	[TableName] [varchar](50) NULL," & _
           "	[Status] [varchar](50) NULL," & _
           "	[ActionDate] [datetime] NULL," & _
           "	[ActionTime] [datetime]  NULL) ON [PRIMARY]")
        SQL.Execute("Alter TABLE tblMobileSyncStatus Add Action nvarchar(50)")
        SQL.Execute("Alter TABLE tblMobileSyncStatus Add VchTypeId Numeric")
        SQL.Execute("Alter TABLE tblMobileSyncStatus Add RefId Numeric")
        SQL.Execute("Alter TABLE tblMobileSyncStatus Add SyncStatus Numeric")
        ' Adding an IDENTITY column numbers the rows already in the table, and later inserts get
        ' the next number. A table can hold only one identity column, so this fails if one is
        ' already there.
        SQL.Execute("Alter TABLE tblMobileSyncStatus Add UniqueID Numeric (18, 0) IDENTITY(1,1) NOT NULL")
        SQL.Execute("Alter TABLE tblMobileSyncStatus Add ItemID Numeric")
        ' Computed column: CashAmount is cash plus BalanceAmount, worked out when read. Example:
        ' cash 500 and balance 20 give 520; if either is NULL, the result is NULL.
        SQL.Execute(" alter table tblCashDeskdetails add [CashAmount]  AS ([cash]+[BalanceAmount])")
        SQL.Execute(" alter table tblCashDeskdetails add ExchangeShort Float")
        SQL.Execute(" alter table tblCashDeskdetails add Exchangebalance Float")
        SQL.Execute(" alter table tblCashDeskdetails add MObileNo varchar(20)")
        ' Items whose batch mode is an empty string get 'Batch With Multi MRP'; NULL batch modes
        ' do not match and are left as they are.
        SQL.Execute(" update tblitemmaster set batchmode='Batch With Multi MRP' where batchmode= '' ")

        SQL.Execute(" alter table [tblOfferItems] add 	[SellingItemID] [numeric](18, 0) NULL")
        ' BlnStockInsert is added to each voucher header table and set from the row's state: 1
        ' when neither cancelled nor held, 0 when either flag is 1. A row where a flag is NULL or
        ' another value matches neither update and stays NULL, for example cancelled 0 with
        ' blnHold NULL.
        SQL.Execute("Alter Table tblSales add  BlnStockInsert numeric NULL")
        SQL.Execute("update tblSales set BlnStockInsert =1 where cancelled=0 and blnHold=0")
        SQL.Execute("update tblSales set BlnStockInsert =0 where cancelled=1 or blnHold=1")
        ' Sales gets conversion links (parent and target voucher type, number, ID), delivery and
        ' order details, an integrity status and settled customer points; the same set follows for
        ' purchase, stock journal and order.
        SQL.Execute("Alter Table tblSales add  BlnConverted numeric NULL")
        SQL.Execute("Alter Table tblSales add  ConvertedParentVchTypeID numeric NULL")
        SQL.Execute("Alter Table tblSales add  ConvertedVchTypeID numeric NULL")
        SQL.Execute("Alter Table tblSales add  ConvertedVchNo varchar(50)")
        SQL.Execute("Alter Table tblSales add  ConvertedVchID numeric NULL")
        SQL.Execute("Alter Table tblSales add  DeliveryNoteDetails varchar(500)")
        SQL.Execute("Alter Table tblSales add  OrderDetails varchar(500)")
        SQL.Execute("Alter Table tblSales add  IntegrityStatus varchar(50)")
        SQL.Execute("Alter Table tblSales add  CustomerpointsSettled float")

        SQL.Execute("Alter Table tblPurchase add  BlnStockInsert numeric NULL")
        SQL.Execute("update tblPurchase set BlnStockInsert =1 where cancelled=0 and blnHold=0")
        SQL.Execute("update tblPurchase set BlnStockInsert =0 where cancelled=1 or blnHold=1")
        SQL.Execute("Alter Table tblPurchase add  BlnConverted numeric NULL")
        SQL.Execute("Alter Table tblpurchase add  CustomerpointsSettled float")
        SQL.Execute("Alter Table tblPurchase add  ConvertedParentVchTypeID numeric NULL")
        SQL.Execute("Alter Table tblPurchase add  ConvertedVchTypeID numeric NULL")
        SQL.Execute("Alter Table tblPurchase add  ConvertedVchNo varchar(50)")
        SQL.Execute("Alter Table tblPurchase add  ConvertedVchID numeric NULL")
        SQL.Execute("Alter Table tblPurchase add  DeliveryNoteDetails varchar(500)")
        SQL.Execute("Alter Table tblPurchase add  OrderDetails varchar(500)")
        SQL.Execute("Alter Table tblPurchase add  IntegrityStatus varchar(50)")


        SQL.Execute("Alter Table tblStockJournal add  BlnStockInsert numeric NULL")
        SQL.Execute("update tblStockJournal set BlnStockInsert =1 where cancelled=0 and blnHold=0")
        SQL.Execute("update tblStockJournal set BlnStockInsert =0 where cancelled=1 or blnHold=1")
        SQL.Execute("Alter Table tblStockJournal add  BlnConverted numeric NULL")
        SQL.Execute("Alter Table tblStockJournal add  ConvertedParentVchTypeID numeric NULL")
        SQL.Execute("Alter Table tblStockJournal add  ConvertedVchTypeID numeric NULL")
        SQL.Execute("Alter Table tblStockJournal add  ConvertedVchNo varchar(50)")
        SQL.Execute("Alter Table tblStockJournal add  ConvertedVchID numeric NULL")
        SQL.Execute("Alter Table tblStockJournal add  DeliveryNoteDetails varchar(500)")
        SQL.Execute("Alter Table tblStockJournal add  OrderDetails varchar(500)")
        SQL.Execute("Alter Table tblStockJournal add  IntegrityStatus varchar(50)")
        SQL.Execute("Alter Table tblStockJournal add  CustomerpointsSettled float")

        SQL.Execute("Alter Table tblOrder add  BlnStockInsert numeric NULL")
        SQL.Execute("update tblOrder set BlnStockInsert =1 where cancelled=0 and blnHold=0")
        SQL.Execute("update tblOrder set BlnStockInsert =0 where cancelled=1 or blnHold=1")
        SQL.Execute("Alter Table tblOrder add  BlnConverted numeric NULL")
        SQL.Execute("Alter Table tblOrder add  ConvertedParentVchTypeID numeric NULL")
        SQL.Execute("Alter Table tblOrder add  ConvertedVchTypeID numeric NULL")
        SQL.Execute("Alter Table tblOrder add  ConvertedVchNo varchar(50)")
        SQL.Execute("Alter Table tblOrder add  ConvertedVchID numeric NULL")
        SQL.Execute("Alter Table tblOrder add  DeliveryNoteDetails varchar(500)")
        SQL.Execute("Alter Table tblOrder add  OrderDetails varchar(500)")
        SQL.Execute("Alter Table tblOrder add  IntegrityStatus varchar(50)")
        SQL.Execute("Alter Table tblOrder add  CustomerpointsSettled float")
        ' On a run before tblRepacking exists, these three statements fail; they are repeated
        ' after its CREATE TABLE.
        SQL.Execute("Alter Table tblRepacking add  BlnStockInsert numeric NULL")
        SQL.Execute("update tblRepacking set BlnStockInsert =1 where cancelled=0 and blnHold=0")
        SQL.Execute("update tblRepacking set BlnStockInsert =0 where cancelled=1 or blnHold=1")
        ' Extra barcode and QR field settings on device configuration: values, lengths, conversion
        ' factor, QR string, model, character width and a test message.
        SQL.Execute("alter Table tblDeviceConfig add SixthFieldVal Varchar(50) ")
        SQL.Execute("alter Table tblDeviceConfig add SixthFieldLen Varchar(50) ")
        SQL.Execute("Alter Table tblDeviceConfig add  BlnQRcode Numeric Null")
        SQL.Execute("Alter Table tblDeviceConfig add  QRCodeIdentify varchar(50) null")
        SQL.Execute("Alter Table tblDeviceConfig add  BCQtyFieldValQR varchar(50) null")
        SQL.Execute("Alter Table tblDeviceConfig add  BCWeightFieldValQR varchar(50) null")
        SQL.Execute("Alter Table tblDeviceConfig add  SecondFieldValQR varchar(50) null")
        SQL.Execute("Alter Table tblDeviceConfig add  ThirdFieldValQR varchar(50) null")
        SQL.Execute("Alter Table tblDeviceConfig add  FourthFieldValQR varchar(50) null")
        SQL.Execute("Alter Table tblDeviceConfig add  ConversionFactorQR Float Null")
        SQL.Execute("Alter Table tblDeviceConfig add  SecondFieldLenQR Numeric Null")
        SQL.Execute("Alter Table tblDeviceConfig add  ThirdFieldLenQR Numeric Null")
        SQL.Execute("Alter Table tblDeviceConfig add  FourthFieldLenQR Numeric Null")
        SQL.Execute("Alter Table tblDeviceConfig add  SixthFieldValQR varchar(50) null")
        SQL.Execute("Alter Table tblDeviceConfig add  SixthFieldLenQR Numeric Null")
        SQL.Execute("Alter Table tblDeviceConfig add  QRCodeString varchar(500) null")
        SQL.Execute("Alter Table tblDeviceConfig add   QRDeviceModel varchar(50) null")
        SQL.Execute("Alter Table tblDeviceConfig add   CharacterWidth Numeric null")
        SQL.Execute("Alter Table tblDeviceConfig add   TestMessage varchar(500) null")
        ' Retypes two existing field-value columns to varchar(50).
        SQL.Execute("alter table tbldeviceconfig alter column BCQtyFieldVal varchar(50) null")
        SQL.Execute("alter table tbldeviceconfig alter column ThirdFieldVal varchar(50) null")
        ' Existing items get 2 in the new number-or-weight column where it is NULL.
        SQL.Execute("alter Table tblItemMaster add IntNoOrWeight  [numeric] ")
        SQL.Execute(" update tblItemMaster Set IntNoOrWeight=2 where IntNoOrWeight is NULL ")
        ' GST unit names keyed by the name text, with an identity UnitID. The primary key on
        ' UnitNameGST lets each insert below add its name only once; on a repeat run every insert
        ' is rejected and passed over, one by one.
        SQL.Execute("CREATE TABLE [dbo].[tblUnitMasterGST](" & _
  "    [UnitID] [numeric](18, 0) IDENTITY(1,1) NOT NULL, " & _
  "   [UnitNameGST] [nvarchar](50) NOT NULL, CONSTRAINT [PK_tblUnitMasterGST] PRIMARY KEY CLUSTERED(" & _
  "    [UnitNameGST] Asc)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('BAG-BAGS')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('BAL-BALE')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('BDL-BUNDLES')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('BKL-BUCKLES')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('BOU-BILLION OF UNITS')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('BOX-BOX')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('BTL-BOTTLES')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('BUN-BUNCHES')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('CAN-CANS')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('CBM-CUBIC METERS')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('CCM-CUBIC CENTIMETERS')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('CMS-CENTIMETERS')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('CTN-CARTONS')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('DOZ-DOZENS')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('DRM-DRUMS')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('GGK-GREAT GROSS')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('GMS-GRAMMES')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('GRS-GROSS')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('GYD-GROSS YARDS')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('KGS-KILOGRAMS')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('KLR-KILOLITRE')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('KME-KILOMETRE')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('MLT-MILILITRE')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('MTR-METERS')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('MTS-METRIC TON')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('NOS-NUMBERS')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('PAC-PACKS')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('PCS-PIECES')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('PRS-PAIRS')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('QTL-QUINTAL')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('ROL-ROLLS')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('SET-SETS')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('SQF-SQUARE FEET')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('SQM-SQUARE METERS')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('SQY-SQUARE YARDS')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('TBS-TABLETS')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('TGM-TEN GROSS')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('THD-THOUSANDS')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('TON-TONNES')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('TUB-TUBES')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('UGS-US GALLONS')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('UNT-UNITS')")
        SQL.Execute("Insert Into tblUnitMasterGST (UnitNameGST) Values  ('YDS-YARDS')")
        ' Links a finished item to its raw-material items with quantity and unit;
        ' RawMaterialItemID must be set, and the table has no key.
        SQL.Execute("CREATE TABLE [dbo].[tblGroupItemMaster](	[ID] [numeric](18, 0) NULL,	[FinishedItemID] [numeric](18, 0) NULL,	[RawMaterialItemID] [numeric](18, 0) NOT NULL,	[UnitID] [numeric](18, 0) NULL,	[Unit] [varchar](50) NULL,	[Qty] [float] NULL) ON [PRIMARY]")
        ' Repacking voucher header, keyed by InvId, with amounts in money columns. Several earlier
        ' ADDs in this method target this table; on the run that creates it here, those have
        ' already failed and take effect on the next run, except the BlnStockInsert steps, which
        ' are repeated just below.
        SQL.Execute(" CREATE TABLE [dbo].[tblRepacking]([InvId] [numeric](18, 0) NOT NULL," & _
   "[InvNo] [varchar](100) NULL,[AutoNum] [numeric](18, 0) NULL,[Prefix] [varchar](50) NULL,[InvDate] [datetime] NULL," & _
   "[VchType] [varchar](100) NULL,[MOP] [varchar](100) NULL,[TaxModeID] [varchar](100) NULL,[TaxAmt] [money] NULL," & _
   "[GrossAmt] [money] NULL,[BillAmt] [money] NULL,[Cancelled] [numeric](18, 0) NULL,[SalesManID] [numeric](18, 0) NULL," & _
   "[Taxable] [float] NULL,[NonTaxable] [float] NULL,[RoundOff] [float] NULL,[UserNarration] [varchar](500) NULL," & _
   "[SortNumber] [numeric](18, 0) NULL,[VchTypeID] [numeric](18, 0) NULL,[CCID] [numeric](18, 0) NULL,[CurrencyID] [numeric](18, 0) NULL," & _
   "[UserID] [int] NULL,[NetAmount] [float] NULL,[RefNo] [varchar](100) NULL,[blnWaitforAuthorisation] [numeric](18, 0) NULL,[UserIDAuth] [numeric](18, 0) NULL," & _
   "[BillTime] [datetime] NULL,[GSTTotal] [float] NULL,[blnHold] [numeric](18, 0) NULL,[PriceListID] [numeric](18, 0) NULL,[EffectiveDate] [datetime] NULL,[QtyTotal] [float] NULL," & _
   " CONSTRAINT [PK_tblRepacking] PRIMARY KEY NONCLUSTERED ([InvId] ASC)) ON [PRIMARY]")
        ' Each foreign key is added WITH CHECK, which tests existing rows against the parent
        ' table, and is then enabled by CHECK CONSTRAINT. ON UPDATE CASCADE carries a changed
        ' parent key into tblRepacking rows. If existing rows point at missing parents, the ADD
        ' fails and the key is absent.
        SQL.Execute(" ALTER TABLE [dbo].[tblRepacking]  WITH CHECK ADD  CONSTRAINT [FK_tblRepacking_tblCCID] FOREIGN KEY([CCID]) REFERENCES [dbo].[tblCostCentre] ([CCID]) ON UPDATE CASCADE")
        SQL.Execute(" ALTER TABLE [dbo].[tblRepacking] CHECK CONSTRAINT [FK_tblRepacking_tblCCID]")
        SQL.Execute(" ALTER TABLE [dbo].[tblRepacking]  WITH CHECK ADD  CONSTRAINT [FK_tblRepacking_tblCurrency] FOREIGN KEY([CurrencyID]) REFERENCES [dbo].[tblCurrency] ([CurrencyID]) ON UPDATE CASCADE")
        SQL.Execute(" ALTER TABLE [dbo].[tblRepacking] CHECK CONSTRAINT [FK_tblRepacking_tblCurrency]")
        SQL.Execute(" ALTER TABLE [dbo].[tblRepacking]  WITH CHECK ADD  CONSTRAINT [FK_tblRepacking_tblEmployee] FOREIGN KEY([SalesManID]) REFERENCES [dbo].[tblEmployee] ([EmpID]) ON UPDATE CASCADE")
        SQL.Execute(" ALTER TABLE [dbo].[tblRepacking] CHECK CONSTRAINT [FK_tblRepacking_tblEmployee]")
        SQL.Execute(" ALTER TABLE [dbo].[tblRepacking]  WITH CHECK ADD  CONSTRAINT [FK_tblRepacking_tblUSERid] FOREIGN KEY([UserID]) REFERENCES [dbo].[tblUserMaster] ([UserID]) ON UPDATE CASCADE")
        SQL.Execute(" ALTER TABLE [dbo].[tblRepacking] CHECK CONSTRAINT [FK_tblRepacking_tblUSERid]")
        SQL.Execute(" ALTER TABLE [dbo].[tblRepacking]  WITH CHECK ADD  CONSTRAINT [FK_tblRepacking_tblVchTypeid] FOREIGN KEY([VchTypeID]) REFERENCES [dbo].[tblVchType] ([VchTypeID]) ON UPDATE CASCADE")
        SQL.Execute(" ALTER TABLE [dbo].[tblRepacking] CHECK CONSTRAINT [FK_tblRepacking_tblVchTypeid]")
        ' SortNumber defaults to 1 when an insert gives no value; a repeat run fails on the
        ' existing constraint name.
        SQL.Execute(" ALTER TABLE [dbo].[tblRepacking] ADD  CONSTRAINT [DF__tblRepacking__SortNu__6C6E1476]  DEFAULT ((1)) FOR [SortNumber]")
        ' Repacking lines with per-line tax, cess, rates and batch data and an identity Id. The
        ' ADDs after it record each line's item type and the finished item and stock it belongs
        ' to.
        SQL.Execute(" CREATE TABLE [dbo].[tblRepackingItem]([InvID] [numeric](18, 0) NOT NULL,[ItemId] [numeric](18, 0) NULL,[Qty] [float] NULL,[Rate] [float] NULL," & _
   "[UnitId] [numeric](18, 0) NULL,[Batch] [varchar](50) NULL,[TaxPer] [float] NULL,[TaxAmount] [float] NULL,[MRP] [float] NULL,[SlNo] [numeric](18, 0) NULL," & _
   "[Prate] [float] NULL,[SerialNos] [varchar](5000) NULL,[BatchCode] [varchar](50) NULL,[iCessOnTax] [float] NULL,[blnCessOnTax] [numeric](18, 0) NULL,[Expiry] [datetime] NULL," & _
   "[RateInclusive] [numeric](18, 0) NULL,[ITaxableAmount] [float] NULL,[INetAmount] [float] NULL,[GSTTaxPer] [float] NULL,[GSTTaxAmt] [float] NULL,[BatchUnique] [varchar](150) NULL," & _
    "[blnQtyIN] [numeric](18, 0) NULL,[CRate] [float] NULL,[Unit] [varchar](50) NULL,[ItemStockID] [numeric](18, 0) NULL,[IcessPercent] [float] NULL,[IcessAmt] [float] NULL," & _
    "[IQtyCompCessPer] [float] NULL,[IQtyCompCessAmt] [float] NULL,[StockMRP] [float] NULL,[BaseCRate] [float] NULL,[InonTaxableAmount] [float] NULL,[IAgentCommPercent] [float] NULL," & _
    "[StrOfferDetails] [varchar](100) NULL,[BlnOfferItem] [float] NULL,[BlnDelete] [numeric](18, 0) NULL,[Id] [numeric](18, 0) IDENTITY(1,1) NOT NULL) ON [PRIMARY]")
        SQL.Execute(" ALTER TABLE [dbo].[tblRepackingItem] ADD [intItemType] [numeric](18, 0) NULL")
        SQL.Execute(" ALTER TABLE [dbo].[tblRepackingItem] ADD [FinishedItemID] [numeric](18, 0) NULL")
        SQL.Execute(" ALTER TABLE [dbo].[tblRepackingItem] ADD [FinishedItemStockID] [numeric](18, 0) NULL")
        ' Lines must reference an existing item and an existing repacking header; a change to a
        ' header's InvId cascades to its lines.
        SQL.Execute(" ALTER TABLE [dbo].[tblRepackingItem]  WITH CHECK ADD  CONSTRAINT [FK_tblRepackingItem_tblitenmaster] FOREIGN KEY([ItemId]) REFERENCES [dbo].[tblItemMaster] ([ItemID]) ON UPDATE CASCADE")
        SQL.Execute(" ALTER TABLE [dbo].[tblRepackingItem] CHECK CONSTRAINT [FK_tblRepackingItem_tblitenmaster]")
        SQL.Execute(" ALTER TABLE [dbo].[tblRepackingItem]  WITH CHECK ADD  CONSTRAINT [FK_tblRepackingItem_tblRepacking] FOREIGN KEY([InvID]) REFERENCES [dbo].[tblRepacking] ([InvId]) ON UPDATE CASCADE")
        SQL.Execute(" ALTER TABLE [dbo].[tblRepackingItem] CHECK CONSTRAINT [FK_tblRepackingItem_tblRepacking]")
        ' Repeated here so that, on the run that first creates tblRepacking, the flag column still
        ' exists and is set by the same rules as for the other voucher tables.
        SQL.Execute("Alter Table tblRepacking add  BlnStockInsert numeric NULL")
        SQL.Execute("update tblRepacking set BlnStockInsert =1 where cancelled=0 and blnHold=0")
        SQL.Execute("update tblRepacking set BlnStockInsert =0 where cancelled=1 or blnHold=1")
        ' Audit columns (system name, user, last update date and time) are added to each master
        ' table so its rows can record where and when they were last changed; nothing here fills
        ' them.
        SQL.Execute("Alter Table tblitemmaster add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table tblitemmaster add  UserID numeric NULL")
        SQL.Execute("Alter Table tblitemmaster add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table tblitemmaster add  LastUpdateTime Datetime NULL")
        SQL.Execute("Alter Table tblcategories add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table tblcategories add  UserID numeric NULL")
        SQL.Execute("Alter Table tblcategories add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table tblcategories add  LastUpdateTime Datetime NULL")
        SQL.Execute("Alter Table tblagent add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table tblagent add  UserID numeric NULL")
        SQL.Execute("Alter Table tblagent add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table tblagent add  LastUpdateTime Datetime NULL")
        SQL.Execute("Alter Table tblArea add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table tblArea add  UserID numeric NULL")
        SQL.Execute("Alter Table tblArea add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table tblArea add  LastUpdateTime Datetime NULL")
        SQL.Execute("Alter Table tblAccountGroup add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table tblAccountGroup add  UserID numeric NULL")
        SQL.Execute("Alter Table tblAccountGroup add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table tblAccountGroup add  LastUpdateTime Datetime NULL")
        SQL.Execute("Alter Table tblUserMaster add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table tblUserMaster add  ID numeric NULL")
        SQL.Execute("Alter Table tblUserMaster add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table tblUserMaster add  LastUpdateTime Datetime NULL")
        SQL.Execute("Alter Table tblcostcentre add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table tblcostcentre add  UserID numeric NULL")
        SQL.Execute("Alter Table tblcostcentre add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table tblcostcentre add  LastUpdateTime Datetime NULL")
        SQL.Execute("Alter Table tblCurrency add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table tblCurrency add  UserID numeric NULL")
        SQL.Execute("Alter Table tblCurrency add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table tblCurrency add  LastUpdateTime Datetime NULL")
        SQL.Execute("Alter Table tblemployee add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table tblemployee add  UserID numeric NULL")
        SQL.Execute("Alter Table tblemployee add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table tblemployee add  LastUpdateTime Datetime NULL")
        SQL.Execute("Alter Table tblGroupItemMaster add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table tblGroupItemMaster add  UserID numeric NULL")
        SQL.Execute("Alter Table tblGroupItemMaster add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table tblGroupItemMaster add  LastUpdateTime Datetime NULL")
        SQL.Execute("Alter Table tblTaxclass add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table tblTaxclass add  UserID numeric NULL")
        SQL.Execute("Alter Table tblTaxclass add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table tblTaxclass add  LastUpdateTime Datetime NULL")
        SQL.Execute("Alter Table tblCurrencyDetail add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table tblCurrencyDetail add  UserID numeric NULL")
        SQL.Execute("Alter Table tblCurrencyDetail add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table tblCurrencyDetail add  LastUpdateTime Datetime NULL")
        SQL.Execute("Alter Table tblPayCategories add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table tblPayCategories add  UserID numeric NULL")
        SQL.Execute("Alter Table tblPayCategories add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table tblPayCategories add  LastUpdateTime Datetime NULL")
        SQL.Execute("Alter Table tblhsncode add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table tblhsncode add  UserID numeric NULL")
        SQL.Execute("Alter Table tblhsncode add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table tblhsncode add  LastUpdateTime Datetime NULL")
        SQL.Execute("Alter Table tblledger add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table tblledger add  UserID numeric NULL")
        SQL.Execute("Alter Table tblledger add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table tblledger add  LastUpdateTime Datetime NULL")
        SQL.Execute("Alter Table tblvchtype add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table tblvchtype add  UserID numeric NULL")
        SQL.Execute("Alter Table tblvchtype add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table tblvchtype add  LastUpdateTime Datetime NULL")
        SQL.Execute("Alter Table tblvchtypeGenSettings add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table tblvchtypeGenSettings add  UserID1 numeric NULL")
        SQL.Execute("Alter Table tblvchtypeGenSettings add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table tblvchtypeGenSettings add  LastUpdateTime Datetime NULL")
        SQL.Execute("Alter Table tblUserGroupMaster add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table tblUserGroupMaster add  UserID numeric NULL")
        SQL.Execute("Alter Table tblUserGroupMaster add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table tblUserGroupMaster add  LastUpdateTime Datetime NULL")
        SQL.Execute("Alter Table tblunit add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table tblunit add  UserID numeric NULL")
        SQL.Execute("Alter Table tblunit add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table tblunit add  LastUpdateTime Datetime NULL")
        SQL.Execute("Alter Table tblTaxMode add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table tblTaxMode add  UserID numeric NULL")
        SQL.Execute("Alter Table tblTaxMode add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table tblTaxMode add  LastUpdateTime Datetime NULL")
        SQL.Execute("Alter Table tblManufacturer add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table tblManufacturer add  UserID numeric NULL")
        SQL.Execute("Alter Table tblManufacturer add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table tblManufacturer add  LastUpdateTime Datetime NULL")
        SQL.Execute("Alter Table tblProductGroup add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table tblProductGroup add  UserID numeric NULL")
        SQL.Execute("Alter Table tblProductGroup add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table tblProductGroup add  LastUpdateTime Datetime NULL")
        SQL.Execute("Alter Table tblStates add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table tblStates add  UserID numeric NULL")
        SQL.Execute("Alter Table tblStates add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table tblStates add  LastUpdateTime Datetime NULL")
        SQL.Execute("Alter Table tblMessagingMaster add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table tblMessagingMaster add  UserID numeric NULL")
        SQL.Execute("Alter Table  tblMessagingMaster add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table  tblMessagingMaster add  LastUpdateTime Datetime NULL")
        SQL.Execute("Alter Table tblsales add  SystemName varchar(50) NULL")
        ' Existing sales rows without a system name get the name of the machine running this
        ' upgrade. Single quotes in the name are doubled so it stays one SQL literal: PC'1 is
        ' written as 'PC''1'.
        SQL.Execute("update tblsales set SystemName = '" & Replace(mdlMain.DCSApp.StrComputerName, "'", "''") & "' where systemname is Null")
        SQL.Execute("Alter Table  tblsales add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table  tblsales add  LastUpdateTime Datetime NULL")
        ' Purchase, stock-journal, accounts and order headers get the same audit columns, without
        ' a user column and without back-filling.
        SQL.Execute("Alter Table tblPurchase add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table  tblPurchase add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table  tblPurchase add  LastUpdateTime Datetime NULL")
        SQL.Execute("Alter Table tblStockJournal add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table  tblStockJournal add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table  tblStockJournal add  LastUpdateTime Datetime NULL")
        SQL.Execute("Alter Table tblAccVoucher add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table  tblAccVoucher add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table  tblAccVoucher add  LastUpdateTime Datetime NULL")
        SQL.Execute("Alter Table tblorder add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table  tblorder add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table  tblorder add  LastUpdateTime Datetime NULL")
        SQL.Execute("Alter Table tblRepacking add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table  tblRepacking add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table  tblRepacking add  LastUpdateTime Datetime NULL")
        ' Offers get audit columns and time controls: a time-window flag, from and to times and a
        ' day list.
        SQL.Execute("Alter Table tblOffer add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table tblOffer add  UserID numeric NULL")
        SQL.Execute("Alter Table  tblOffer add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table  tblOffer add  LastUpdateTime Datetime NULL")
        SQL.Execute("Alter Table tblOfferItems add MaxRationing float Null")
        SQL.Execute("Alter Table tblOffer add SetTimeBoundary Numeric Null")
        SQL.Execute("Alter Table tblOffer add BoundaryFromTime [datetime] NULL")
        SQL.Execute("Alter Table tblOffer add BoundaryToTime [datetime] NULL")
        SQL.Execute("Alter Table tblOffer add DayBoundary  varchar(1000) Null")
        ' Cumulative offer items with price, sales value, quantity and points per value. TypeID
        ' starts as numeric and is retyped to varchar(50) just below, which converts existing
        ' values to text.
        SQL.Execute("CREATE TABLE [dbo].[tblOfferCumilativeItems](" & _
    "	[ID] [numeric](18, 0) NULL," & _
    "	[TypeID] [numeric](18, 0) NULL," & _
    "	[ItemID] [numeric](18, 0) NULL," & _
    "	[Prate] [float] NULL," & _
    "	[Mrp] [float] NULL," & _
    "	[SalesValue] [float] NULL," & _
    "	[SaleQty] [float] NULL," & _
    "	[PointPerSaleValueQty] [float] NULL) ON [PRIMARY]")
        ' Category-wise flag for offers, and an item category ID for cumulative items.
        SQL.Execute("Alter Table tblOffer add blnSaleCateWise  Numeric Null")
        SQL.Execute("Alter Table tblOfferCumilativeItems add ItemCategoryID Numeric Null")
        SQL.Execute("Alter Table tblOfferCumilativeItems Alter Column TypeID Varchar(50) Null")
        SQL.Execute("Alter Table tblOfferItems add MaxRationing float Null")
        SQL.Execute("Alter Table tblOfferItems add WhenBillAmtGreaterThan float Null")
        ' Audit columns for the cash payment counter table created above.
        SQL.Execute("Alter Table tblCashPaymentCounter add  SystemName varchar(50) NULL")
        SQL.Execute("Alter Table tblCashPaymentCounter add  UserID numeric NULL")
        SQL.Execute("Alter Table  tblCashPaymentCounter add  LastUpdateDate Datetime NULL")
        SQL.Execute("Alter Table  tblCashPaymentCounter add  LastUpdateTime Datetime NULL")
        ' Deleted text column on the user log.
        SQL.Execute("Alter Table  tblUserLog add  Deleted Varchar(50) NULL")
        ' The counter master's denomination texts are widened to varchar(500) from the sizes they
        ' were created with.
        SQL.Execute("Alter table tblcounterMaster alter Column ReceiptDenominations Varchar(500)")
        SQL.Execute("Alter table tblcounterMaster alter Column IssueDenominations Varchar(500)")

        ' Reached on every run, since errors resume at the next line; puts the cursor back.
        Me.Cursor = Cursors.Default
    End Sub
End Class
