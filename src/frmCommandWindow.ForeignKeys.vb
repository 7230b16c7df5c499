' Brings an existing SQL Server database up to a fixed schema of keys, indexes, defaults and
' column types when the button is clicked. A single sqlControl instance runs a long, ordered list
' of DDL statements, and under On Error Resume Next any statement that fails is skipped, so
' objects that already exist, or that existing data rejects, leave the rest of the run unaffected.
' The order matters: indexes and keys are dropped before the columns they cover are retyped, then
' rebuilt, and primary keys come before the foreign keys that point at them. A wait cursor marks
' the run and a tray notification reports its end.
Imports ZensaNo.DataTransfer
Imports System.Data.SqlClient
Imports System.Math
Imports System.Windows.Forms
Imports Google.Apis.Drive.v3.Data
Imports Google
Imports System.Web
Imports PDF_Forms_Filling
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports System.Runtime.Serialization.Formatters.Binary
Imports Newtonsoft
Imports System.Text.Encoding
Partial Class frmCommandWindow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every statement runs even if earlier ones fail, so clicking twice re-attempts all of them;
    ''' second runs mostly fail quietly on already-existing objects.
    ''' </summary>
    Private Sub btnSetforeignkeys_Click(sender As Object, e As EventArgs) Handles btnSetforeignkeys.Click
        On Error Resume Next
        Dim _sqlcontrol As New sqlControl
        ' Set before the first Execute, so the setting governs every statement below.
        _sqlcontrol.ShowExceptionAutomatically = False
        Cursor = Cursors.WaitCursor
        ' The unique index is refused if two manufacturers already share a name; the run then
        ' continues without it.
        _sqlcontrol.Execute(" CREATE UNIQUE NONCLUSTERED INDEX IX_tblManufacturer ON dbo.tblManufacturer	(	MnfName	) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]")
        _sqlcontrol.Execute("ALTER TABLE dbo.tblManufacturer SET (LOCK_ESCALATION = TABLE)")
        ' Uniqueness is on the HSNCODE and TaxClassID pair, so one code may repeat under different
        ' tax classes.
        _sqlcontrol.Execute("  ALTER TABLE dbo.tblHSNCode ADD CONSTRAINT     IX_tblHSNCode UNIQUE NONCLUSTERED 	(	HSNCODE,    TaxClassID	) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] ")
        _sqlcontrol.Execute("ALTER TABLE dbo.tblHSNCode SET (LOCK_ESCALATION = TABLE)")
        ' Decimal with no precision is decimal(18,0) in SQL Server; both ledger columns are
        ' retyped before the foreign keys below, because a foreign key column must have the same
        ' type as the key it references.
        _sqlcontrol.Execute(" alter table tblVoucher Alter COLUMN  CrLID Decimal")
        _sqlcontrol.Execute(" alter table tblVoucher Alter COLUMN  DrLID Decimal")
        ' WITH CHECK validates existing rows, so a voucher whose DrLID has no matching ledger
        ' makes the constraint fail to be created.
        _sqlcontrol.Execute(" ALTER TABLE [dbo].[tblVoucher]  WITH CHECK ADD  CONSTRAINT [FK_tblVoucher_tblLedgerDR] FOREIGN KEY([DrLID]) REFERENCES [dbo].[tblLedger] ([LID])")
        ' ON UPDATE CASCADE rewrites CrLID in vouchers when a ledger LID changes; the debit key
        ' above has no cascade, so changing an LID that is still used as a debit ledger is
        ' refused.
        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblVoucher]  WITH CHECK ADD  CONSTRAINT [FK_tblVoucher_tblLegder] FOREIGN KEY([CrLID]) REFERENCES [dbo].[tblLedger] ([LID]) ON UPDATE CASCADE")

        _sqlcontrol.Execute("alter table tblAgent Alter COLUMN  LID Decimal")
        _sqlcontrol.Execute("ALTER TABLE dbo.tblAgent ADD CONSTRAINT 	FK_tblAgent_tblLedger FOREIGN KEY(	LID	) REFERENCES dbo.tblLedger	(	LID	) ON UPDATE  NO ACTION 	 ON DELETE  NO ACTION ")


        ' These drops clear the way for the retyping further down: SQL Server will not alter a
        ' column that an index or primary key covers. IX_tblSales_InvDate_ClIndex is rebuilt after
        ' the tblSales changes, and PK_tblUserMaster after UserID is retyped.
        _sqlcontrol.Execute("drop index CIDX_tblSales on tblSales ")
        _sqlcontrol.Execute("ALTER TABLE [dbo].[tbluserMaster] DROP CONSTRAINT [PK_tblUserMaster]")
        _sqlcontrol.Execute("drop index PK_tblStates on tblStates")
        _sqlcontrol.Execute("DROP INDEX IX_tblSales_InvDate_ClIndex ON tblSales")

        ' A primary key column must be NOT NULL, so this runs before PK_tblOffer is added; the
        ' foreign keys that follow need that key to exist on tblOffer.ID.
        _sqlcontrol.Execute("alter table dbo.tblOffer ALTER COLUMN ID Numeric Not NULL")
        _sqlcontrol.Execute("ALTER TABLE dbo.tblOffer ADD CONSTRAINT	PK_tblOffer PRIMARY KEY CLUSTERED 	(	ID	) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]")
        _sqlcontrol.Execute("ALTER TABLE dbo.tblGiftVoucher ADD CONSTRAINT	FK_tblGiftVoucher_tblOffer FOREIGN KEY	(	OfferID	) REFERENCES dbo.tblOffer	(	ID	) ON UPDATE  CASCADE 	 ON DELETE  NO ACTION ")
        _sqlcontrol.Execute("ALTER TABLE dbo.tblLedger ADD CONSTRAINT	FK_tblLedger_tblOffer FOREIGN KEY	(	CustomerCardID	) REFERENCES dbo.tblOffer	(	ID	) ON UPDATE  CASCADE 	 ON DELETE  NO ACTION ")
        ' Both child tables key on their own ID column against tblOffer.ID, so each child ID must
        ' equal an existing offer ID.
        _sqlcontrol.Execute("ALTER TABLE dbo.tblOfferCumilativeItems ADD CONSTRAINT	FK_tblOfferCumilativeItems_tblOffer FOREIGN KEY	(	ID	) REFERENCES dbo.tblOffer	(	ID	) ON UPDATE  CASCADE	 ON DELETE  NO ACTION ")
        _sqlcontrol.Execute("ALTER TABLE dbo.tblOfferGift ADD CONSTRAINT	FK_tblOfferGift_tblOffer FOREIGN KEY	(	ID	) REFERENCES dbo.tblOffer	(	ID	) ON UPDATE  CASCADE 	 ON DELETE  NO ACTION ")


        _sqlcontrol.Execute(" ALTER TABLE [dbo].[tblSales] alter column [LedgerId] Decimal(18,0) ")
        _sqlcontrol.Execute(" ALTER TABLE [dbo].[tblSales] alter column [SalesManID] numeric(18,0) ")
        ' Fails and is skipped if the column already exists.
        _sqlcontrol.Execute("ALTER TABLE tblItemMaster add  ItemCodeUniCode nvarchar(50)")

        _sqlcontrol.Execute(" ALTER TABLE [dbo].[tblSales] alter column [VchTypeID] numeric(18,0) ")
        _sqlcontrol.Execute(" ALTER TABLE [dbo].[tblSales] alter column CCID numeric(18,0) ")
        _sqlcontrol.Execute(" ALTER TABLE [dbo].[tblSales] alter column [CurrencyID] numeric(18,0) ")
        ' Made int to match tbluserMaster.UserID, retyped two lines below, so
        ' FK_tblSales_tblUSERid can be created.
        _sqlcontrol.Execute(" ALTER TABLE [dbo].[tblSales] alter column [UserID] int")

        _sqlcontrol.Execute(" ALTER TABLE [dbo].[tbluserMaster] alter column [UserID] int")
        ' Re-created only after the column retype because the constraint was dropped earlier for
        ' that purpose; FK_tblSales_tblUSERid depends on it.
        _sqlcontrol.Execute("ALTER TABLE [dbo].[tbluserMaster]  WITH CHECK ADD  CONSTRAINT [PK_tblUserMaster] PRIMARY KEY NONCLUSTERED ([UserID] Asc)WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]")
        _sqlcontrol.Execute(" ALTER TABLE [dbo].[tblSales] alter column [StateID] numeric(18,0) ")

        ' Each default applies only to inserts that omit the column, and adding one fails if the
        ' column already carries a default under another name.
        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblSales] ADD  CONSTRAINT [DF__tblSales__ItemDi__03BB8E22]  DEFAULT ((0)) FOR [ItemDiscountTotal]")
        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblSales] ADD  CONSTRAINT [DF__tblSales__Credit__0F2D40CE]  DEFAULT ((0)) FOR [CreditCardAmt]")
        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblSales] ADD  CONSTRAINT [DF__tblSales__Credit__10216507]  DEFAULT ('') FOR [CreditCardNo]")
        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblSales] ADD  CONSTRAINT [DF__tblSales__SortNu__6C6E1476]  DEFAULT ((1)) FOR [SortNumber]")
        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblSales] ADD  CONSTRAINT [DF__tblSales__jobCar__5649C92D]  DEFAULT ((0)) FOR [jobCardID]")
        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblSales] ADD  CONSTRAINT [DF__tblSales__Quickc__5832119F]  DEFAULT ((0)) FOR [QuickcashReceipt]")

        ' Each foreign key is created WITH CHECK and then enabled with CHECK CONSTRAINT, so
        ' inserts and updates against tblSales are checked from here on; creation fails if any
        ' existing sale points at a missing row.
        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblSales]  WITH CHECK ADD  CONSTRAINT [FK_tblSales_tblAgent] FOREIGN KEY([AgentID]) REFERENCES [dbo].[tblAgent]([AgentID]) ON UPDATE CASCADE")
        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblSales] CHECK CONSTRAINT [FK_tblSales_tblAgent]")

        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblSales]  WITH CHECK ADD  CONSTRAINT [FK_tblSales_tblCCID] FOREIGN KEY([CCID]) REFERENCES [dbo].[tblCostCentre]([CCID]) ON UPDATE CASCADE")
        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblSales] CHECK CONSTRAINT [FK_tblSales_tblCCID]")

        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblSales]  WITH CHECK ADD  CONSTRAINT [FK_tblSales_tblCurrency] FOREIGN KEY([CurrencyID]) REFERENCES [dbo].[tblCurrency]([CurrencyID]) ON UPDATE CASCADE")
        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblSales] CHECK CONSTRAINT [FK_tblSales_tblCurrency]")

        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblSales]  WITH CHECK ADD  CONSTRAINT [FK_tblSales_tblEmployee] FOREIGN KEY([SalesManID]) REFERENCES [dbo].[tblEmployee]([EmpID]) ON UPDATE CASCADE")
        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblSales] CHECK CONSTRAINT [FK_tblSales_tblEmployee]")

        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblSales]  WITH CHECK ADD  CONSTRAINT [FK_tblSales_tblLedgerID] FOREIGN KEY([LedgerId]) REFERENCES [dbo].[tblLedger]([LID]) ON UPDATE CASCADE")
        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblSales] CHECK CONSTRAINT [FK_tblSales_tblLedgerID]")

        ' Depends on a key on tblStates.StateId; PK_tblStates is only added further down, so
        ' whether this succeeds depends on the table's state when the run starts.
        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblSales]  WITH CHECK ADD  CONSTRAINT [FK_tblSales_tblState] FOREIGN KEY([StateID]) REFERENCES [dbo].[tblStates]([StateId]) ON UPDATE CASCADE")
        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblSales] CHECK CONSTRAINT [FK_tblSales_tblState]")

        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblSales]  WITH CHECK ADD  CONSTRAINT [FK_tblSales_tblVchTypeid] FOREIGN KEY([VchTypeID]) REFERENCES [dbo].[tblVchType]([VchTypeID]) ON UPDATE CASCADE")
        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblSales] CHECK CONSTRAINT [FK_tblSales_tblVchTypeid]")

        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblSales]  WITH CHECK ADD  CONSTRAINT [FK_tblSales_tblUSERid] FOREIGN KEY([USERID]) REFERENCES [dbo].[tblUserMaster]([USERID]) ON UPDATE CASCADE")
        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblSales] CHECK CONSTRAINT [FK_tblSales_tblUSERid]")

        ' Rebuilds the index dropped earlier, now over the retyped CCID and UserID columns.
        _sqlcontrol.Execute(" CREATE NONCLUSTERED INDEX IX_tblSales_InvDate_ClIndex ON tblSales	(InvDate,InvId,InvNo,CCID,UserID) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]")

        ' ON UPDATE CASCADE here propagates an InvId change in tblSales to its line items.
        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblSalesItem]  WITH CHECK ADD  CONSTRAINT [FK_tblSalesItem_tblSales] FOREIGN KEY([InvID]) REFERENCES [dbo].[tblSales]([InvId]) ON UPDATE CASCADE")
        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblSalesItem] CHECK CONSTRAINT [FK_tblSalesItem_tblSales]")
        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblSalesItem]  WITH CHECK ADD  CONSTRAINT [FK_tblSalesItem_tblitenmaster] FOREIGN KEY([ItemId]) REFERENCES [dbo].[tblItemMaster]([ItemID]) ON UPDATE CASCADE")
        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblSalesItem] CHECK CONSTRAINT [FK_tblSalesItem_tblitenmaster]")

        ' Restores the primary key on StateId after the earlier drop.
        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblStates]  WITH CHECK ADD  CONSTRAINT [PK_tblStates] PRIMARY KEY CLUSTERED ( [StateId] Asc)WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]")


        ' Each ADD fails and is skipped when the Qty column is already there.
        _sqlcontrol.Execute("alter table tblitemmaster add Qty float")
        _sqlcontrol.Execute("alter table tblItemStock add Qty float")


        ' The foreign key from tblItemMaster must go before PK_tblUnit can be dropped, because SQL
        ' Server will not drop a key that a foreign key references.
        _sqlcontrol.Execute(" ALTER TABLE [dbo].[tblItemMaster]  drop  CONSTRAINT [FK_tblItemMaster_tblUnit]")
        _sqlcontrol.Execute(" ALTER TABLE [dbo].[tblUnit] Drop CONSTRAINT [PK_tblUnit]")
        _sqlcontrol.Execute(" ALTER TABLE [dbo].[tblUnit] Drop CONSTRAINT [IX_tblUnit] ")
        ' With its key and unique constraint gone, UnitID can be retyped and made NOT NULL, which
        ' a primary key column needs.
        _sqlcontrol.Execute(" ALTER TABLE [dbo].[tblUnit] alter column [UnitID] numeric(18,0) NOT NULL")
        _sqlcontrol.Execute(" ALTER TABLE [dbo].[tblUnit] alter column [UnitName] [varchar](50)  NULL")
        ' Key and unique name constraint are rebuilt on the retyped column before the item foreign
        ' key is added again at the next ADD.
        _sqlcontrol.Execute(" ALTER TABLE [dbo].[tblUnit] ADD CONSTRAINT [PK_tblUnit] PRIMARY KEY CLUSTERED ( [UnitID ] Asc )WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]")
        _sqlcontrol.Execute(" ALTER TABLE [dbo].[tblUnit] ADD  CONSTRAINT [IX_tblUnit] UNIQUE NONCLUSTERED (  [UnitName] Asc) WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]")
        _sqlcontrol.Execute(" ALTER TABLE [dbo].[tblItemMaster]   drop  CONSTRAINT [FK_tblItemMaster_tblUnit] ")
        ' Dropped and re-added without WITH CHECK, which for a new constraint still validates
        ' existing rows by default.
        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblHSNCodeDetail]  drop  CONSTRAINT [FK_tblHSNCodeDetail_tblTaxclass] ")
        _sqlcontrol.Execute(" ALTER TABLE [dbo].[tblItemMaster]   ADD  CONSTRAINT [FK_tblItemMaster_tblUnit] FOREIGN KEY([UNITID]) REFERENCES [dbo].[tblUnit]([UnitID]) ")
        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblHSNCodeDetail]  ADD  CONSTRAINT [FK_tblHSNCodeDetail_tblTaxclass] FOREIGN KEY([TaxClassID]) REFERENCES [dbo].[tblTaxClass]([TaxClassID]) ")
        ' Dropped before the manufacturer foreign key is added; the drop fails quietly if no such
        ' constraint exists.
        _sqlcontrol.Execute(" ALTER TABLE [dbo].[tblItemMaster]   drop  CONSTRAINT [FK_tblItemMaster_tblItemMaster] ")
        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblItemMaster]   ADD  CONSTRAINT [FK_tblItemMaster_tblManufacturer] FOREIGN KEY([MNFID]) REFERENCES [dbo].[tblManufacturer]([MnfID]) ")

        ' Two separate keys to tblItemMaster: one for the finished item and one for each raw
        ' material, so both IDs must name existing items.
        _sqlcontrol.Execute(" ALTER TABLE [dbo].[tblGroupItemMaster]  WITH CHECK ADD  CONSTRAINT [FK_tblGroupItemMaster_tblItemMaster] FOREIGN KEY([FinishedItemID]) REFERENCES [dbo].[tblItemMaster]([ItemID])")
        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblGroupItemMaster] CHECK CONSTRAINT [FK_tblGroupItemMaster_tblItemMaster]")

        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblGroupItemMaster]  WITH CHECK ADD  CONSTRAINT [FK_tblGroupItemMaster_tblItemMasterRaw] FOREIGN KEY([RawMaterialItemID]) REFERENCES [dbo].[tblItemMaster]([ItemID])")
        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblGroupItemMaster] CHECK CONSTRAINT [FK_tblGroupItemMaster_tblItemMasterRaw]")

        ' Covers lookups by invoice number within a voucher type; IX_tblSales_1 below covers
        ' VchTypeID alone.
        _sqlcontrol.Execute("CREATE INDEX IX_tblSales ON tblsales (INVNO , VchTypeID)")


        ' Refused if two offers already share a name, since the index is unique.
        _sqlcontrol.Execute("CREATE UNIQUE NONCLUSTERED INDEX [IX_tblOffer] ON [dbo].[tblOffer](        [OfferName] Asc)WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]")

        ' The same tax-mode foreign key is added to each transaction table; none of these has a
        ' cascade rule, so changing a TaxModeID that is in use is refused.
        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblSales]  WITH CHECK ADD  CONSTRAINT [FK_tblSales_tblTaxMode] FOREIGN KEY([TaxModeID]) REFERENCES [dbo].[tblTaxMode]([TaxModeID]) ")

        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblPurchase]  WITH CHECK ADD  CONSTRAINT [FK_tblPurchase_tblTaxMode] FOREIGN KEY([TaxModeID]) REFERENCES [dbo].[tblTaxMode]([TaxModeID]) ")

        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblStockJournal]  WITH CHECK ADD  CONSTRAINT [FK_tblStockJournal_tblTaxMode] FOREIGN KEY([TaxModeID]) REFERENCES [dbo].[tblTaxMode]([TaxModeID]) ")

        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblOrder]  WITH CHECK ADD  CONSTRAINT [FK_tblOrder_tblTaxMode] FOREIGN KEY([TaxModeID]) REFERENCES [dbo].[tblTaxMode]([TaxModeID]) ")

        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblAccVoucher]  WITH CHECK ADD  CONSTRAINT [FK_tblAccVoucher_tblTaxMode] FOREIGN KEY([TaxModeID]) REFERENCES [dbo].[tblTaxMode]([TaxModeID]) ")

        _sqlcontrol.Execute("ALTER TABLE [dbo].[tblRepacking]  WITH CHECK ADD  CONSTRAINT [FK_tblRepacking_tblTaxMode] FOREIGN KEY([TaxModeID]) REFERENCES [dbo].[tblTaxMode]([TaxModeID]) ")

        ' Plain nonunique indexes; each CREATE fails and is skipped when an index of that name
        ' already exists.
        _sqlcontrol.Execute("CREATE INDEX IX_tblItemHistory_1 ON tblItemHistory (RefId)")
        _sqlcontrol.Execute("CREATE INDEX IX_tblSales_1 ON tblsales (VchTypeID) ")
        _sqlcontrol.Execute("CREATE INDEX IX_tblSalesItem_1 ON tblSalesItem (InvID)")
        _sqlcontrol.Execute("CREATE INDEX IX_tblSalesItem_2 ON tblSalesItem (ItemId)")
        _sqlcontrol.Execute("CREATE INDEX IX_tblSalesItem ON tblSalesItem (Id)")
        _sqlcontrol.Execute("CREATE INDEX IX_tblItemHistory_2 ON tblItemHistory (UniqueID )")


        ' Reached even when statements failed, since errors never leave the method, so the cursor
        ' is always put back.
        Cursor = Cursors.Default
        ' Reports the end of the run whatever each statement's outcome; no failure count is
        ' passed.
        NotifyIcon("Foreign Keys Settings", "Database is Upgraded for Foregin Keys", 5000)
    End Sub
End Class
