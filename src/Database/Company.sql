-- Company.sql: the template company database (the demo company IBizNexeraDemo, and each company
-- Create Company makes). Run inside an empty company database, then let the
-- program's own upgrade code finish it: frmCommandWindow BtnSp_Click, btnVoucher_Click,
-- cmdUpdateDatabase_Click, btnViews_Click (with CreatingReportViews), cmdUpdateDatabase_Click once
-- more and btnCriticalupdate_Click. Those create every table, view, procedure, function and seed
-- row they hold (tblRepacking, tblDepartment, tblUnitMasterGST, GetMaxID,
-- Sp_InsertItemStock, SPVoucherHandling, OpeningStock, vwstockqty, ...), so none is written here.
-- Tables hold the columns the code uses, already in the state the upgrade leaves them in.
CREATE TABLE tblItemMaster (ItemID numeric(18,0) NOT NULL PRIMARY KEY, ActiveStatus numeric(18,0), AgentCommPer float, BatchMode varchar(500),
 BlnExpiry numeric(18,0), CategoryID numeric(18,0), Coolie float, DepartmentID numeric(18,0), Description varchar(max), FinishedGoodID numeric(18,0) DEFAULT 0,
 HSNID numeric(18,0), iCatDiscPer float DEFAULT 0, ImanDiscPer float DEFAULT 0, IntLocal numeric(18,0) DEFAULT 0, IntNoOrWeight numeric(18,0), IPGDiscPer float DEFAULT 0,
 ItemCode varchar(100), ItemCodeUniCode nvarchar(50), ItemName varchar(100), ItemNameUniCode nvarchar(100), LastUpdateDate datetime,
 LastUpdateTime datetime, LedgerID numeric(18,0) DEFAULT 0, Manufacturer numeric(18,0), MaxQty float, MaxRate float, MinQty float, MinRate float,
 MNFID numeric(18,0), MRP float, Notes varchar(max), PGID numeric(18,0), PLUNo varchar(500), ProductType varchar(500), ProductTypeID numeric(18,0),
 Qty float, Rack varchar(500), ROL float, SystemName varchar(50), Unit varchar(500), UNITID numeric(18,0), UPC varchar(500), UserID numeric(18,0))
GO
CREATE TABLE tblItemStock (ItemStockID numeric(18,0) IDENTITY(1,1) NOT NULL PRIMARY KEY, ActiveStatus numeric(18,0), BatchCode varchar(500),
 BatchID numeric(18,0), BatchUnique varchar(500), CartonQty float, Crate float, DiscMode float, Expirydate datetime, ItemID numeric(18,0),
 itemStockGroupId numeric(18,0), lastInvDate datetime, lastInvNo varchar(100), lastSupplierID numeric(18,0), MRP float, mrpper float, PackQty float,
 PieceQty float, Prate float, Qty float, SerialNo1 varchar(500), SerialNo2 varchar(500), SerialNo3 varchar(500), Srate1 float, Srate1Per float,
 Srate2 float, Srate2Per float, Srate3 float, Srate3Per float, Srate4 float, Srate4Per float, Srate5 float, Srate5Per float, Unit1 varchar(500),
 Unit1Conv float, Unit2 varchar(500), Unit2BatchUnique varchar(500), Unit2Conv float, Unit3 varchar(500), Unit3BatchUnique varchar(500),
 Unit3Conv float, UnitConversion float DEFAULT 0, UnitConvID numeric(18,0) DEFAULT 0, UnitID numeric(18,0))
GO
CREATE TABLE tblLedger (LID numeric(18,0) NOT NULL PRIMARY KEY, AccountGroupID numeric(18,0), ActiveStatus numeric(18,0), address varchar(max),
 AppearIn varchar(500), Area varchar(500), AreaID numeric(18,0), BankAccountNo varchar(500), BankIFSCCode varchar(500), BankNote varchar(500),
 Blnbank numeric(18,0), BlnBillwise numeric(18,0), blnCoupon numeric(18,0), blnSMSWelcome numeric(18,0), BlnWallet numeric(18,0), CCIDS varchar(max),
 CGSTTaxPer float, ContactPerson varchar(500), CreditDays float, CurrencyID numeric(18,0), CurrentBalance float DEFAULT 0, CustomerCardID numeric(18,0),
 DiscPer float, DLNO varchar(500), DOB datetime, DummyLName varchar(500), Email varchar(500), EmailAddress varchar(max), Entrydate datetime,
 Fax varchar(500), GroupName varchar(500), HSNCODE varchar(500), HSNID numeric(18,0), IGSTTaxPer float, InterestPer float, LaliasName varchar(500),
 LastUpdateDate datetime, LastUpdateTime datetime, LedgerAliasNameUnicode nvarchar(500), LedgerNameUnicode nvarchar(500), LName varchar(500),
 MobileNo varchar(500), Notes varchar(max), OpBalance float, Phone varchar(500), PLId numeric(18,0), RouteID numeric(18,0), SGSTTaxPer float,
 SMSSchID numeric(18,0), StateId numeric(18,0), SystemName varchar(50), targetAmt float, TaxParameter varchar(500), TaxParameterType varchar(500),
 TDS varchar(500), TDSPer float, TransComn float, Type varchar(500), UserID numeric(18,0), WhatsAppNo varchar(500),
 LedgerCode AS (LName), LedgerName AS (LAliasName))
GO
CREATE TABLE tblVchType (VchTypeID numeric(18,0) NOT NULL PRIMARY KEY, ActiveStatus numeric(18,0), AdvancedSearchSQLEnabled numeric(18,0),
 BillDiscountFrom float, BlnBillDiscAmtEntry numeric(18,0), BlnBillWiseDisc numeric(18,0), BlnEnableCustomFormColor numeric(18,0),
 BlnHideZeroQtyFromVirtuaSearch numeric(18,0), BlnItemWiseAmtDisc numeric(18,0), BlnItemWisePerDisc numeric(18,0), BLNLOCKAGENT numeric(18,0),
 BLNLOCKMOP numeric(18,0), BLNLOCKPRICELIST numeric(18,0), BLNLOCKPRINT numeric(18,0), BLNLOCKPRINT2 numeric(18,0), BLNLOCKSALESMAN numeric(18,0),
 BLNLOCKTAXMODE numeric(18,0), blnMobileVoucher numeric(18,0), blnRateDiscount numeric(18,0), BlnTouchScreen numeric(18,0), ColwidthStr varchar(max),
 ContrastBackColor varchar(50), CounterBilling varchar(200), CounterClosed varchar(200), CounterOpen varchar(200), CRateCalMethod float,
 CreditGroupIDs varchar(max), DebitGroupIDs varchar(max), DEFAGENTID numeric(18,0), DefaultCriteria varchar(500), DEFMOPID numeric(18,0),
 DEFPRICELISTID numeric(18,0), DEFPRINTID numeric(18,0), DEFPRINTID2 numeric(18,0), DEFSALESMANID numeric(18,0), DEFTAXMODEID numeric(18,0),
 EasyKey varchar(500), GeneralSettings varchar(max), GridAlternatCellColor varchar(50), GridBackColor varchar(50), GridCellColor varchar(50),
 gridColor varchar(50), GridFontColor varchar(50), gridHeaderColor varchar(50), GridHeaderFont varchar(50), gridselectedRow varchar(50),
 intDefaultFocusColumnID numeric(18,0), intEnterKeyBehavourMode numeric(18,0), ItemClassIDS varchar(max), ItemClassIDS2 varchar(500),
 ItemDiscountFrom float, LastUpdateDate datetime, LastUpdateTime datetime, MMRPSortOrder float, NegativeBalance float, NoteVchTypeIds varchar(max),
 numberingCode numeric(18,0), OrderVchTypeIds varchar(max), ParentID numeric(18,0), Prefix varchar(500), PrimaryCCIDS varchar(max),
 PrintCopies numeric(18,0), QuotationVchTypeIds varchar(max), returnVchtypeID numeric(18,0), RoundOffBlock float, RoundOffMode float,
 SearchSQL varchar(max), SearchSQLSettings varchar(max), SecondaryCCIDS varchar(max), ShortKey varchar(500), SmartSearchBehavourMode numeric(18,0),
 SortOrder numeric(18,0), StrCalculationFields varchar(max), StrTouchSetting varchar(max), Sufix varchar(500), SystemName varchar(50),
 UserID numeric(18,0), VchType varchar(500), Windowbackcolor varchar(50),
 DefaultGodownID numeric(18,0) CONSTRAINT DF_tblVchType_DefaultGodownID DEFAULT 0)
GO
-- The Transaction Transformation export reads every column of a voucher, its lines, item, stock and HSN rows (numbers with
-- Val): the ones no save writes start at 0 or ''.
CREATE TABLE tblSales (InvId numeric(18,0) NOT NULL PRIMARY KEY, AgentCommAmount float, AgentCommMode varchar(500), AgentID numeric(18,0),
 AgentLID numeric(18,0), AutoNum numeric(18,0), BillAmt float, BillTime datetime, BillType varchar(500), blnCashpaid numeric(18,0) DEFAULT 0,
 blnconverted numeric(18,0) DEFAULT 0, blnHold numeric(18,0), BlnStockInsert numeric(18,0), blnWaitforAuthorisation numeric(18,0) DEFAULT 0, Cancelled numeric(18,0),
 CardPaid float DEFAULT 0, CashDiscount float, CashPaid float DEFAULT 0, CCID numeric(18,0), CessAmountTot float, CGSTTotal float,
 ConvertedParentVchTypeID numeric(18,0), ConvertedVchID numeric(18,0) DEFAULT 0, ConvertedVchNo varchar(50), ConvertedVchTypeID numeric(18,0),
 CounterID numeric(18,0), CurrencyID numeric(18,0), CustomerpointsSettled float, DeliveryDetails varchar(max), DeliveryNoteDetails varchar(500),
 DespatchDetails varchar(max), DestCCID numeric(18,0), Discount float, DiscPer float, DPerType_ManualCalc_Customer varchar(500) DEFAULT '',
 EffectiveDate datetime, Email varchar(500), ExtraCharges float, FloodCessTot float, GiftVoucherAmount float, GiftVoucherNo varchar(50),
 GrossAmt float, GrossAmtraw float, GrossAmtScrap float, GSTTotal float, GSTTotalraw float, GSTTotalScrap float, GSTType varchar(500),
 IGSTTotal float, ImplementingStateCode varchar(500) DEFAULT '', IntegrityStatus varchar(50) DEFAULT '', InvDate datetime, InvNo varchar(500), ItemDiscountTotal float,
 LastUpdateDate datetime, LastUpdateTime datetime, LedgerId numeric(18,0), MobileNo varchar(500), MOP varchar(500), NetAmount float,
 NetAmountraw float, NetAmountScrap float, NonTaxable float, NonTaxableraw float, NonTaxableScrap float, OrderDetails varchar(500),
 originalsalesinvid numeric(18,0) DEFAULT 0, OtherExpense float, Party varchar(500), PartyAddress varchar(max), partyCode varchar(500),
 PARTYGSTIN varchar(500), Prefix varchar(500), PriceListID numeric(18,0), processed numeric(18,0) DEFAULT 0, PurchaseManID numeric(18,0),
 QtyCompCessAmount float, QtyTotal float DEFAULT 0, RefNo varchar(500), retuninvid numeric(18,0) DEFAULT 0, returnamount float DEFAULT 0, RoundOFF float, SalesManID numeric(18,0),
 SGSTTotal float, Sortnumber numeric(18,0), StateID numeric(18,0), SystemName varchar(50), Taxable float, Taxableraw float, TaxableScrap float,
 TaxAmt float, TaxModeID numeric(18,0), TaxType varchar(500) DEFAULT '', TermsOfDelivery varchar(max), UserID numeric(18,0), UserIDAuth numeric(18,0) DEFAULT 0,
 UserNarration varchar(max), VchType varchar(500) DEFAULT '', VchTypeID numeric(18,0))
GO
-- In tblPurchase, tblStockJournal and tblAccVoucher, EffectiveDate is text (the voucher windows test it against '' when they reopen
-- a voucher); their blnconverted, and DiscMode and srate1per..srate5per of their item lines, start at 0 (no save
-- writes them; the reopening reads them with Val).
CREATE TABLE tblPurchase (InvId numeric(18,0) NOT NULL PRIMARY KEY, AgentCommAmount float, AgentCommMode varchar(500), AgentID numeric(18,0),
 AgentLID numeric(18,0), AutoNum numeric(18,0), BillAmt float, BillTime datetime, BillType varchar(500), blnCashpaid numeric(18,0) DEFAULT 0,
 blnconverted numeric(18,0) DEFAULT 0, blnHold numeric(18,0), BlnStockInsert numeric(18,0), blnWaitforAuthorisation numeric(18,0) DEFAULT 0, Cancelled numeric(18,0),
 CardPaid float DEFAULT 0, CashDiscount float, CashPaid float DEFAULT 0, CCID numeric(18,0), CessAmountTot float, CGSTTotal float,
 ConvertedParentVchTypeID numeric(18,0), ConvertedVchID numeric(18,0) DEFAULT 0, ConvertedVchNo varchar(50), ConvertedVchTypeID numeric(18,0),
 CounterID numeric(18,0), CurrencyID numeric(18,0), CustomerpointsSettled float, DeliveryDetails varchar(max), DeliveryNoteDetails varchar(500),
 DespatchDetails varchar(max), DestCCID numeric(18,0), Discount float, DiscPer float, DPerType_ManualCalc_Customer varchar(500) DEFAULT '',
 EffectiveDate varchar(50), Email varchar(500), ExtraCharges float, FloodCessTot float, GiftVoucherAmount float, GiftVoucherNo varchar(50),
 GrossAmt float, GrossAmtraw float, GrossAmtScrap float, GSTTotal float, GSTTotalraw float, GSTTotalScrap float, GSTType varchar(500),
 IGSTTotal float, ImplementingStateCode varchar(500) DEFAULT '', IntegrityStatus varchar(50) DEFAULT '', InvDate datetime, InvNo varchar(500), ItemDiscountTotal float,
 LastUpdateDate datetime, LastUpdateTime datetime, LedgerId numeric(18,0), MobileNo varchar(500), MOP varchar(500), NetAmount float,
 NetAmountraw float, NetAmountScrap float, NonTaxable float, NonTaxableraw float, NonTaxableScrap float, OrderDetails varchar(500),
 originalsalesinvid numeric(18,0) DEFAULT 0, OtherExpense float, Party varchar(500), PartyAddress varchar(max), partyCode varchar(500),
 PARTYGSTIN varchar(500), Prefix varchar(500), PriceListID numeric(18,0), processed numeric(18,0) DEFAULT 0, PurchaseManID numeric(18,0),
 QtyCompCessAmount float, QtyTotal float DEFAULT 0, RefNo varchar(500), retuninvid numeric(18,0) DEFAULT 0, returnamount float DEFAULT 0, RoundOFF float, SalesManID numeric(18,0),
 SGSTTotal float, Sortnumber numeric(18,0), StateID numeric(18,0), SystemName varchar(50), Taxable float, Taxableraw float, TaxableScrap float,
 TaxAmt float, TaxModeID numeric(18,0), TaxType varchar(500) DEFAULT '', TermsOfDelivery varchar(max), UserID numeric(18,0), UserIDAuth numeric(18,0) DEFAULT 0,
 UserNarration varchar(max), VchType varchar(500) DEFAULT '', VchTypeID numeric(18,0))
GO
CREATE TABLE tblStockJournal (InvId numeric(18,0) NOT NULL PRIMARY KEY, AgentCommAmount float, AgentCommMode varchar(500), AgentID numeric(18,0),
 AgentLID numeric(18,0), AutoNum numeric(18,0), BillAmt float, BillTime datetime, BillType varchar(500), blnCashpaid numeric(18,0),
 blnconverted numeric(18,0) DEFAULT 0, blnHold numeric(18,0), BlnStockInsert numeric(18,0), blnWaitforAuthorisation numeric(18,0), Cancelled numeric(18,0),
 CardPaid float, CashDiscount float, CashPaid float, CCID numeric(18,0), CessAmountTot float, CGSTTotal float,
 ConvertedParentVchTypeID numeric(18,0), ConvertedVchID numeric(18,0), ConvertedVchNo varchar(50), ConvertedVchTypeID numeric(18,0),
 CounterID numeric(18,0), CurrencyID numeric(18,0), CustomerpointsSettled float, DeliveryDetails varchar(max), DeliveryNoteDetails varchar(500),
 DespatchDetails varchar(max), DestCCID numeric(18,0), Discount float, DiscPer float, DPerType_ManualCalc_Customer varchar(500),
 EffectiveDate varchar(50), Email varchar(500), ExtraCharges float, FloodCessTot float, GiftVoucherAmount float, GiftVoucherNo varchar(50),
 GrossAmt float, GrossAmtraw float, GrossAmtScrap float, GSTTotal float, GSTTotalraw float, GSTTotalScrap float, GSTType varchar(500),
 IGSTTotal float, ImplementingStateCode varchar(500), IntegrityStatus varchar(50), InvDate datetime, InvNo varchar(500), ItemDiscountTotal float,
 LastUpdateDate datetime, LastUpdateTime datetime, LedgerId numeric(18,0), MobileNo varchar(500), MOP varchar(500), NetAmount float,
 NetAmountraw float, NetAmountScrap float, NonTaxable float, NonTaxableraw float, NonTaxableScrap float, OrderDetails varchar(500),
 originalsalesinvid numeric(18,0), OtherExpense float, Party varchar(500), PartyAddress varchar(max), partyCode varchar(500),
 PARTYGSTIN varchar(500), Prefix varchar(500), PriceListID numeric(18,0), processed numeric(18,0), PurchaseManID numeric(18,0),
 QtyCompCessAmount float, QtyTotal float, RefNo varchar(500), retuninvid numeric(18,0), returnamount float, RoundOFF float, SalesManID numeric(18,0),
 SGSTTotal float, Sortnumber numeric(18,0), StateID numeric(18,0), SystemName varchar(50), Taxable float, Taxableraw float, TaxableScrap float,
 TaxAmt float, TaxModeID numeric(18,0), TaxType varchar(500), TermsOfDelivery varchar(max), UserID numeric(18,0), UserIDAuth numeric(18,0),
 UserNarration varchar(max), VchType varchar(500), VchTypeID numeric(18,0))
GO
CREATE TABLE tblOrder (InvId numeric(18,0) NOT NULL PRIMARY KEY, AgentCommAmount float, AgentCommMode varchar(500), AgentID numeric(18,0),
 AgentLID numeric(18,0), AutoNum numeric(18,0), BillAmt float, BillTime datetime, BillType varchar(500), blnCashpaid numeric(18,0),
 blnconverted numeric(18,0) DEFAULT 0, blnHold numeric(18,0), BlnStockInsert numeric(18,0), blnWaitforAuthorisation numeric(18,0), Cancelled numeric(18,0),
 CardPaid float, CashDiscount float, CashPaid float, CCID numeric(18,0), CessAmountTot float, CGSTTotal float,
 ConvertedParentVchTypeID numeric(18,0), ConvertedVchID numeric(18,0), ConvertedVchNo varchar(50), ConvertedVchTypeID numeric(18,0),
 CounterID numeric(18,0), CurrencyID numeric(18,0), CustomerpointsSettled float, DeliveryDetails varchar(max), DeliveryNoteDetails varchar(500),
 DespatchDetails varchar(max), DestCCID numeric(18,0), Discount float, DiscPer float, DPerType_ManualCalc_Customer varchar(500),
 EffectiveDate datetime, Email varchar(500), ExtraCharges float, FloodCessTot float, GiftVoucherAmount float, GiftVoucherNo varchar(50),
 GrossAmt float, GrossAmtraw float, GrossAmtScrap float, GSTTotal float, GSTTotalraw float, GSTTotalScrap float, GSTType varchar(500),
 IGSTTotal float, ImplementingStateCode varchar(500), IntegrityStatus varchar(50), InvDate datetime, InvNo varchar(500), ItemDiscountTotal float,
 LastUpdateDate datetime, LastUpdateTime datetime, LedgerId numeric(18,0), MobileNo varchar(500), MOP varchar(500), NetAmount float,
 NetAmountraw float, NetAmountScrap float, NonTaxable float, NonTaxableraw float, NonTaxableScrap float, OrderDetails varchar(500),
 originalsalesinvid numeric(18,0), OtherExpense float, Party varchar(500), PartyAddress varchar(max), partyCode varchar(500),
 PARTYGSTIN varchar(500), Prefix varchar(500), PriceListID numeric(18,0), processed numeric(18,0), PurchaseManID numeric(18,0),
 QtyCompCessAmount float, QtyTotal float, RefNo varchar(500), retuninvid numeric(18,0), returnamount float, RoundOFF float, SalesManID numeric(18,0),
 SGSTTotal float, Sortnumber numeric(18,0), StateID numeric(18,0), SystemName varchar(50), Taxable float, Taxableraw float, TaxableScrap float,
 TaxAmt float, TaxModeID numeric(18,0), TaxType varchar(500), TermsOfDelivery varchar(max), UserID numeric(18,0), UserIDAuth numeric(18,0),
 UserNarration varchar(max), VchType varchar(500), VchTypeID numeric(18,0))
GO
CREATE TABLE tblSalesItem (invid numeric(18,0), SlNo numeric(18,0), BalQty float, BaseCRate float, Batch varchar(50), BatchCode varchar(500),
 BatchUnique varchar(500), blnCessOnTax numeric(18,0) DEFAULT 0, blndelete numeric(18,0), BlnOfferItem numeric(18,0), blnQtyIN numeric(18,0), cgsttaxamt float,
 CGSTTaxPer float, Costrate float DEFAULT 0, CostValue float DEFAULT 0, CRate float, CRateTaxInclusive float, DiscMode float DEFAULT 0, Discount float, EnteredQty float,
 Expiry datetime, FinishedItemID numeric(18,0), FinishedItemStockID numeric(18,0), Free float, GrossAmount float, GroupItemID numeric(18,0),
 GSTTaxAmt float, GSTTaxPer float, IAgentCommPercent float, iCessAmt float, iCessOnTax float DEFAULT 0, IcessPercent float,
 Id numeric(18,0) IDENTITY(1,1) NOT NULL, iFloodCessAmt float, IFloodCessPer float, igsttaxamt float, IGSTTaxPer float, INetAmount float,
 InonTaxableAmount float, intItemType numeric(18,0), IQtyCompCessAmt float, IQtyCompCessPer float, iRateDiscount float, iRateDiscPer float,
 ITaxableAmount float, ItemDiscount float, ItemDiscountPer float, ItemId numeric(18,0), ItemStockID numeric(18,0), MRP float, Prate float,
 Profit float DEFAULT 0, ProfitPer float DEFAULT 0, Qty float, Rate float, RateInclusive numeric(18,0), SerialNos varchar(500), sgsttaxamt float, SGSTTaxPer float,
 srate1 float DEFAULT 0, srate1per float DEFAULT 0, srate2 float DEFAULT 0, srate2per float DEFAULT 0, srate3 float DEFAULT 0, srate3per float DEFAULT 0, srate4 float DEFAULT 0, srate4per float DEFAULT 0, srate5 float DEFAULT 0,
 srate5per float DEFAULT 0, StockMRP float, StockQty float, StrOfferDetails varchar(max), TaxAmount float, TaxPer float, Unit varchar(500),
 UnitId numeric(18,0))
GO
CREATE TABLE tblPurchaseItem (invid numeric(18,0), SlNo numeric(18,0), BalQty float, BaseCRate float, Batch varchar(50), BatchCode varchar(500),
 BatchUnique varchar(500), blnCessOnTax numeric(18,0) DEFAULT 0, blndelete numeric(18,0), BlnOfferItem numeric(18,0), blnQtyIN numeric(18,0), cgsttaxamt float,
 CGSTTaxPer float, Costrate float DEFAULT 0, CostValue float DEFAULT 0, CRate float, CRateTaxInclusive float, DiscMode float DEFAULT 0, Discount float, EnteredQty float,
 Expiry datetime, FinishedItemID numeric(18,0), FinishedItemStockID numeric(18,0), Free float, GrossAmount float, GroupItemID numeric(18,0),
 GSTTaxAmt float, GSTTaxPer float, IAgentCommPercent float, iCessAmt float, iCessOnTax float DEFAULT 0, IcessPercent float,
 Id numeric(18,0) IDENTITY(1,1) NOT NULL, iFloodCessAmt float, IFloodCessPer float, igsttaxamt float, IGSTTaxPer float, INetAmount float,
 InonTaxableAmount float, intItemType numeric(18,0), IQtyCompCessAmt float, IQtyCompCessPer float, iRateDiscount float, iRateDiscPer float,
 ITaxableAmount float, ItemDiscount float, ItemDiscountPer float, ItemId numeric(18,0), ItemStockID numeric(18,0), MRP float, Prate float,
 Profit float DEFAULT 0, ProfitPer float DEFAULT 0, Qty float, Rate float, RateInclusive numeric(18,0), SerialNos varchar(500), sgsttaxamt float, SGSTTaxPer float,
 srate1 float DEFAULT 0, srate1per float DEFAULT 0, srate2 float DEFAULT 0, srate2per float DEFAULT 0, srate3 float DEFAULT 0, srate3per float DEFAULT 0, srate4 float DEFAULT 0, srate4per float DEFAULT 0, srate5 float DEFAULT 0,
 srate5per float DEFAULT 0, StockMRP float, StockQty float, StrOfferDetails varchar(max), TaxAmount float, TaxPer float, Unit varchar(500),
 UnitId numeric(18,0))
GO
CREATE TABLE tblStockJournalItem (invid numeric(18,0), SlNo numeric(18,0), BalQty float, BaseCRate float, Batch varchar(50), BatchCode varchar(500),
 BatchUnique varchar(500), blnCessOnTax numeric(18,0), blndelete numeric(18,0), BlnOfferItem numeric(18,0), blnQtyIN numeric(18,0), cgsttaxamt float,
 CGSTTaxPer float, Costrate float, CostValue float, CRate float, CRateTaxInclusive float, DiscMode float DEFAULT 0, Discount float, EnteredQty float,
 Expiry datetime, FinishedItemID numeric(18,0), FinishedItemStockID numeric(18,0), Free float, GrossAmount float, GroupItemID numeric(18,0),
 GSTTaxAmt float, GSTTaxPer float, IAgentCommPercent float, iCessAmt float, iCessOnTax float, IcessPercent float,
 Id numeric(18,0) IDENTITY(1,1) NOT NULL, iFloodCessAmt float, IFloodCessPer float, igsttaxamt float, IGSTTaxPer float, INetAmount float,
 InonTaxableAmount float, intItemType numeric(18,0), IQtyCompCessAmt float, IQtyCompCessPer float, iRateDiscount float, iRateDiscPer float,
 ITaxableAmount float, ItemDiscount float, ItemDiscountPer float, ItemId numeric(18,0), ItemStockID numeric(18,0), MRP float, Prate float,
 Profit float, ProfitPer float, Qty float, Rate float, RateInclusive numeric(18,0), SerialNos varchar(500), sgsttaxamt float, SGSTTaxPer float,
 srate1 float, srate1per float DEFAULT 0, srate2 float, srate2per float DEFAULT 0, srate3 float, srate3per float DEFAULT 0, srate4 float, srate4per float DEFAULT 0, srate5 float,
 srate5per float DEFAULT 0, StockMRP float, StockQty float, StrOfferDetails varchar(max), TaxAmount float, TaxPer float, Unit varchar(500),
 UnitId numeric(18,0))
GO
CREATE TABLE tblOrderItem (invid numeric(18,0), SlNo numeric(18,0), BalQty float, BaseCRate float, Batch varchar(50), BatchCode varchar(500),
 BatchUnique varchar(500), blnCessOnTax numeric(18,0), blndelete numeric(18,0), BlnOfferItem numeric(18,0), blnQtyIN numeric(18,0), cgsttaxamt float,
 CGSTTaxPer float, Costrate float, CostValue float, CRate float, CRateTaxInclusive float, DiscMode float, Discount float, EnteredQty float,
 Expiry datetime, FinishedItemID numeric(18,0), FinishedItemStockID numeric(18,0), Free float, GrossAmount float, GroupItemID numeric(18,0),
 GSTTaxAmt float, GSTTaxPer float, IAgentCommPercent float, iCessAmt float, iCessOnTax float, IcessPercent float,
 Id numeric(18,0) IDENTITY(1,1) NOT NULL, iFloodCessAmt float, IFloodCessPer float, igsttaxamt float, IGSTTaxPer float, INetAmount float,
 InonTaxableAmount float, intItemType numeric(18,0), IQtyCompCessAmt float, IQtyCompCessPer float, iRateDiscount float, iRateDiscPer float,
 ITaxableAmount float, ItemDiscount float, ItemDiscountPer float, ItemId numeric(18,0), ItemStockID numeric(18,0), MRP float, Prate float,
 Profit float, ProfitPer float, Qty float, Rate float, RateInclusive numeric(18,0), SerialNos varchar(500), sgsttaxamt float, SGSTTaxPer float,
 srate1 float, srate1per float, srate2 float, srate2per float, srate3 float, srate3per float, srate4 float, srate4per float, srate5 float,
 srate5per float, StockMRP float, StockQty float, StrOfferDetails varchar(max), TaxAmount float, TaxPer float, Unit varchar(500),
 UnitId numeric(18,0))
GO
CREATE TABLE tblHSNCode (HSNID numeric(18,0) NOT NULL PRIMARY KEY, blnSlabSystem numeric(18,0), DEMOHSNID numeric(18,0), HSNCODE varchar(500),
 HSNCodeUnique varchar(500), HSNDECRIPTION varchar(500), LastUpdateDate datetime, LastUpdateTime datetime, NoofTaxClass float,
 slabtaxString varchar(max), StockOrService varchar(500), SystemName varchar(50), TaxClassID numeric(18,0), TaxClassID1 float DEFAULT 0, TaxClassID2 float DEFAULT 0,
 TaxClassID3 float DEFAULT 0, TaxClassID4 float DEFAULT 0, UserID numeric(18,0), ValueEndSB1 float DEFAULT 0, ValueEndSB2 float DEFAULT 0, ValueEndSB3 float DEFAULT 0, ValueEndSB4 float DEFAULT 0,
 ValueStartSB1 float DEFAULT 0, ValueStartSB2 float DEFAULT 0, ValueStartSB3 float DEFAULT 0, ValueStartSB4 float DEFAULT 0)
GO
CREATE TABLE tblHSNCodeDetail (BlnEffectiveDate numeric(18,0), blnSlabSystem numeric(18,0), EffectiveDate datetime, HSNID numeric(18,0),
 slabtaxString varchar(max), TaxClass varchar(500), TaxClassID numeric(18,0), TaxClassID1 float, TaxClassID2 float, TaxClassID3 float,
 TaxClassID4 float, ValueENDSB1 float, ValueENDSB2 float, ValueENDSB3 float, ValueENDSB4 float, ValueStartSB1 float, ValueStartSB2 float,
 ValueStartSB3 float, ValueStartSB4 float)
GO
CREATE TABLE tblCategories (CategoryID numeric(18,0) NOT NULL PRIMARY KEY, CatDiscPer float, Category varchar(500), HID varchar(500),
 LastUpdateDate datetime, LastUpdateTime datetime, onlineCategoryID numeric(18,0), ParentID numeric(18,0), Remarks varchar(max),
 SystemName varchar(50), UserID numeric(18,0))
GO
CREATE TABLE tblCostCentre (CCID numeric(18,0) NOT NULL PRIMARY KEY, CCName varchar(500), Description1 varchar(max), Description2 varchar(max),
 Description3 varchar(max), LastUpdateDate datetime, LastUpdateTime datetime, SystemName varchar(50), UserID numeric(18,0))
GO
CREATE TABLE tblTaxClass (TaxClassID numeric(18,0) NOT NULL PRIMARY KEY, ActiveStatus numeric(18,0), blnCessOntax numeric(18,0), CessOnTax float,
 CessPer float, CGSTTaxPer float, CompCessQty float, ExciseDutyPer float, FloodCessPer float, IGSTTaxPer float, LastUpdateDate datetime,
 LastUpdateTime datetime, PSTPer float, RateInclusive float, RateInclusivePurchase float, SGSTTaxPer float, SystemName varchar(50),
 TaxClass varchar(500), TaxName varchar(500), UserID numeric(18,0), VAT float)
GO
CREATE TABLE tblTaxMode (TaxModeID numeric(18,0) NOT NULL PRIMARY KEY, ActiveStatus numeric(18,0), CalculationID numeric(18,0),
 LastUpdateDate datetime, LastUpdateTime datetime, SortNo numeric(18,0), SystemName varchar(50), TaxMode varchar(500), UserID numeric(18,0))
GO
CREATE TABLE tblManufacturer (MnfID numeric(18,0) NOT NULL PRIMARY KEY, DiscPer float, LastUpdateDate datetime, LastUpdateTime datetime,
 MnfName varchar(500), onlineMnfID numeric(18,0), SystemName varchar(50), UserID numeric(18,0))
GO
CREATE TABLE tblProductGroup (PGID numeric(18,0) NOT NULL PRIMARY KEY, LastUpdateDate datetime, LastUpdateTime datetime, PGDiscPer float,
 PGName varchar(500), SystemName varchar(50), UserID numeric(18,0))
GO
CREATE TABLE tblUnit (UnitID numeric(18,0) NOT NULL PRIMARY KEY, Alter2UnitConv float, Alter2UnitName varchar(500), AlterUnitConv float,
 AlterUnitName varchar(500), DefaultUnitConv float, DefaultUnitName varchar(500), LastUpdateDate datetime, LastUpdateTime datetime,
 NoOfUnit numeric(18,0), SystemName varchar(50), UnitName varchar(50), UserID numeric(18,0))
GO
CREATE TABLE tblArea (AreaID numeric(18,0) NOT NULL PRIMARY KEY, Area varchar(500), LastUpdateDate datetime, LastUpdateTime datetime,
 ParentID numeric(18,0), Remarks varchar(max), SystemName varchar(50), UserID numeric(18,0))
GO
CREATE TABLE tblAgent (AgentID numeric(18,0) NOT NULL PRIMARY KEY, ADDRESS varchar(max), AgentCode varchar(500), AgentDiscount float,
 AgentName varchar(500), Area varchar(500) DEFAULT '', blnItemwiseCommission numeric(18,0), Commission float, EMAIL varchar(500), LastUpdateDate datetime,
 LastUpdateTime datetime, LID numeric(18,0), LOCATION varchar(500), PHONE varchar(500), SystemName varchar(50), UserID numeric(18,0),
 WEBSITE varchar(500))
GO
CREATE TABLE tblEmployee (EmpID numeric(18,0) NOT NULL PRIMARY KEY, Active numeric(18,0), Address varchar(max), BankAccNo varchar(500),
 blnSalesStaff numeric(18,0), blnStatus numeric(18,0), BloodGroup varchar(500), CategoryID numeric(18,0), Commission float, CommissionAmt float,
 DateofPromotion datetime, DateofRetirement datetime, Designation varchar(500), DOB datetime, DOI datetime, DOJ datetime,
 DrivingLicenceExpiry datetime, DrivingLicenceNo varchar(500), EmpCode varchar(500), EnrollNo varchar(500), GISAccNo varchar(500),
 GPFAccNo varchar(500), GSLIAccNo varchar(500), Holidays varchar(500), IncentivePer float, InsCompany varchar(500), LastUpdateDate datetime,
 LastUpdateTime datetime, LICDateofMaturity datetime, LICMonthlyPremium varchar(500), LICPolicyNo varchar(500), LID numeric(18,0),
 MaritialStatus varchar(500), Name varchar(500), NameOfFather varchar(500), NameOFNominee varchar(500), NoOfFamilyMembers varchar(500),
 OwnerOfResidence numeric(18,0), PANNo varchar(500), PassportExpiry datetime, PassportNo varchar(500), PensionAccNo varchar(500), PhNo varchar(500),
 PhotoPath varchar(500), PWD varchar(500), Qualification varchar(500), salarypermonth float, Sex varchar(500), SortOrder numeric(18,0),
 Spouse varchar(500), SpouseEmployed numeric(18,0), SystemName varchar(50), TargetAmount float, UserID numeric(18,0))
GO
CREATE TABLE tblAccountGroup (AccountGroupID numeric(18,0) NOT NULL PRIMARY KEY, AccountGroup varchar(500), ACTIVESTATUS numeric(18,0),
 HID varchar(500), LastUpdateDate datetime, LastUpdateTime datetime, MaintainBudget numeric(18,0), Nature varchar(500), ParentID numeric(18,0),
 SortOrder numeric(18,0), SystemName varchar(50), UserID numeric(18,0))
GO
CREATE TABLE tblStates (stateid numeric(18,0) NOT NULL PRIMARY KEY, Country varchar(500), CountryID numeric(18,0), LastUpdateDate datetime,
 LastUpdateTime datetime, State varchar(500), StateCode varchar(500), StateType varchar(500), SystemName varchar(50), UserID numeric(18,0))
GO
CREATE TABLE tblCountry (CountryID numeric(18,0) NOT NULL PRIMARY KEY, Country varchar(500))
GO
CREATE TABLE tblCurrency (CurrencyID numeric(18,0) NOT NULL PRIMARY KEY, blnMillion numeric(18,0), Conversion float, CurrencySymbol varchar(500),
 Description varchar(500), FormalName varchar(500), LastUpdateDate datetime, LastUpdateTime datetime, MajorSymbol varchar(500),
 MinirSymbol varchar(500), SystemName varchar(50), UserID numeric(18,0))
GO
CREATE TABLE tblCurrencyDetail (CurrencyDetailID numeric(18,0) NOT NULL PRIMARY KEY, Conversion float, CurrencyID numeric(18,0),
 LastUpdateDate datetime, LastUpdateTime datetime, SystemName varchar(50), UserID numeric(18,0), VchDate datetime)
GO
CREATE TABLE tblPayCategories (CategoryID numeric(18,0) NOT NULL PRIMARY KEY, Category varchar(500), LastUpdateDate datetime,
 LastUpdateTime datetime, Remarks varchar(max), SystemName varchar(50), UserID numeric(18,0))
GO
CREATE TABLE tblUserMaster (UserID int NOT NULL PRIMARY KEY, AccountsVchtypeIDs varchar(50), ActiveCounterID numeric(18,0),
 changepwdonlogon numeric(18,0), CostCentre varchar(500), GroupID numeric(18,0), HintAnswer varchar(500), HintQuestion varchar(500),
 ID numeric(18,0), LastUpdateDate datetime, LastUpdateTime datetime, OrderVchtypeIDs varchar(50), Pwd varchar(500),
 SalesReturnVchtypeIDs varchar(50), SalesVchtypeIDs varchar(50), SelectedCCID numeric(18,0), Status numeric(18,0), SystemName varchar(50),
 userledgerID numeric(18,0), UserName varchar(500), WorkingDays varchar(500))
GO
CREATE TABLE tblUserGroupMaster (ID numeric(18,0) NOT NULL PRIMARY KEY, GroupName varchar(500), LastUpdateDate datetime, LastUpdateTime datetime,
 SystemName varchar(50), UserID numeric(18,0))
GO
CREATE TABLE tblvchtypeGenSettings (BlnEnabled numeric(18,0), LastUpdateDate datetime, LastUpdateTime datetime, SettingsDescription varchar(max),
 SettingsName varchar(max), SystemName varchar(50), UserID numeric(18,0), UserID1 numeric(18,0), VchTypeID numeric(18,0))
GO
CREATE TABLE tblPriceList (PLID numeric(18,0) NOT NULL PRIMARY KEY, ActiveStatus numeric(18,0), PriceList varchar(500), PriceListName varchar(500))
GO
CREATE TABLE tblCompanyMaster (Address varchar(max), CDKEY varchar(50), City varchar(500), CompanyCode varchar(500), CompanyId numeric(18,0),
 CompanyName varchar(500), ContactPersonName varchar(500), ContactPersonUnicodeName varchar(500), Country varchar(500), cst varchar(500),
 Email_id varchar(500), FaxNumber varchar(500), FyEndDate datetime, FystartDate datetime, kgst varchar(500), MobileNumber varchar(500),
 PhoneNumber varchar(500), PostalCode varchar(500), RegNo varchar(500), SoftwareType varchar(50), StateOrProvince varchar(500))
GO
CREATE TABLE tblAppSettings (KeyName varchar(500), valueName varchar(500))
GO
CREATE TABLE tblMessagingMaster (UniQueID numeric(18,0) NOT NULL, ActiveStatus numeric(18,0), API varchar(500),
 ExportFileType varchar(500), LastUpdateDate datetime, LastUpdateTime datetime, MessageBody varchar(max), MessageSubject varchar(max),
 MessagingAppName varchar(500), Password varchar(500), SendingScenarios varchar(500), SystemName varchar(50), UserID numeric(18,0),
 UserName varchar(500), vchtypeids varchar(max))
GO
CREATE TABLE tblReportXML (ReportID numeric(18,0) IDENTITY(1,1) NOT NULL PRIMARY KEY, blnDontSplitItemToNextLine numeric(18,0),
 blnItemBottomBorder bit, blnItemLeftBorder bit, blnItemRightBorder bit, blnItemTopBorder bit,
 blnShowDescription numeric(18,0), BlnShowSerialNo numeric(18,0), blnTemplateFile numeric(18,0), BottomBorder varchar(500),
 BottomMargin varchar(500), CharWidth numeric(18,0), CharWidthSerialNo numeric(18,0), DesignData varchar(max), DesignerHeight float,
 FileData nvarchar(max), isBarcode numeric(18,0), ItemCaptionBold varchar(500), ItemCaptionSize varchar(500), LeftBorder varchar(500),
 LeftMargin varchar(500), NoOfItems numeric(18,0), PaperHeight varchar(500), PaperWidth varchar(500), ReportData varchar(max),
 ReportName varchar(500), RightBorder varchar(500), RightMargin varchar(500), TemplateFileName varchar(500), TopBorder varchar(500),
 TopMargin varchar(500), VchtypeID numeric(18,0), HeaderHeight varchar(500), FooterHeight varchar(500), ItemHeight varchar(500))
GO
CREATE TABLE tblDeviceConfig (BCQtyFieldVal varchar(50) DEFAULT '', BCQtyFieldValQR varchar(50) DEFAULT '', BCString varchar(max) DEFAULT '',
 BCWeightFieldVal varchar(500) DEFAULT '', BCWeightFieldValQR varchar(50) DEFAULT '', BDeviceModelNo varchar(500) DEFAULT '',
 BlnBarcode varchar(50) DEFAULT '0', blnInvoice varchar(50) DEFAULT '0', blnPole varchar(50) DEFAULT '0', BlnQRcode varchar(50) DEFAULT '0',
 blnWeighingmachine varchar(50) DEFAULT '0', CharacterWidth numeric(18,0) DEFAULT 0, ComputerName varchar(50), ConversionFactor float DEFAULT 0,
 ConversionFactorQR float DEFAULT 0, FourthFieldLen numeric(18,0) DEFAULT 0, FourthFieldLenQR numeric(18,0) DEFAULT 0,
 FourthFieldVal varchar(500) DEFAULT '', FourthFieldValQR varchar(50) DEFAULT '', INcheckDigit varchar(500) DEFAULT '',
 INDeviceModelNo varchar(500) DEFAULT '', INFirstFieldlen varchar(500) DEFAULT '', INFirstFieldVal varchar(500) DEFAULT '',
 INSecondFieldLen numeric(18,0) DEFAULT 0, INSecondFieldVal varchar(500) DEFAULT '', InString varchar(max) DEFAULT '',
 INThirdFieldLen numeric(18,0) DEFAULT 0, INThirdFieldVal varchar(500) DEFAULT '', PDBPS numeric(18,0) DEFAULT 0, PDdatabits varchar(500) DEFAULT '',
 PDDisplayLine numeric(18,0) DEFAULT 0, PDFlowControl varchar(500) DEFAULT '', PDParity varchar(500) DEFAULT '', PDPORT varchar(500) DEFAULT '',
 PDStopBits varchar(500) DEFAULT '', QRCodeIdentify varchar(50) DEFAULT '', QRCODEString varchar(500) DEFAULT '',
 QRDeviceModel varchar(50) DEFAULT '', QueryForCSV varchar(500) DEFAULT '', SecondFieldLen numeric(18,0) DEFAULT 0,
 SecondFieldLenQR numeric(18,0) DEFAULT 0, SecondFieldVal varchar(500) DEFAULT '', SecondFieldValQR varchar(50) DEFAULT '',
 SixthFieldLen varchar(50) DEFAULT '', SixthFieldLenQR numeric(18,0) DEFAULT 0, SixthFieldVal varchar(50) DEFAULT '',
 SixthFieldValQR varchar(50) DEFAULT '', TerminalConfigID numeric(18,0) IDENTITY(1,1) NOT NULL, TestMessage varchar(500) DEFAULT '',
 ThirdFieldLen numeric(18,0) DEFAULT 0, ThirdFieldLenQR numeric(18,0) DEFAULT 0, ThirdFieldVal varchar(50) DEFAULT '',
 ThirdFieldValQR varchar(50) DEFAULT '', vchtypeID numeric(18,0), WMBPS numeric(18,0) DEFAULT 0, WMdatabits varchar(500) DEFAULT '',
 WMFlowControl varchar(500) DEFAULT '', WMParity varchar(500) DEFAULT '', WMPORT varchar(500) DEFAULT '', WMStopBits varchar(500) DEFAULT '')
GO
CREATE TABLE tblOffer (ID numeric(18,0) NOT NULL PRIMARY KEY, activestatus numeric(18,0), BlnDefaultOffer numeric(18,0), blnPoints numeric(18,0),
 blnSaleCateWise numeric(18,0), BoundaryFromTime datetime, BoundaryToTime datetime, CCID varchar(500), DayBoundary varchar(1000),
 DiscountAmount float, Discountpercentage float, LastUpdateDate datetime, LastUpdateTime datetime, MaxRedeemablePoints float, OfferEndDate datetime,
 OfferName varchar(500), OfferStartDate datetime, POintsperSalesValue float, PointsValue float, RedeemableCategoryID varchar(2000), SalesValue float,
 SetTimeBoundary numeric(18,0), SystemName varchar(50), TargetPoints float, UserID numeric(18,0), vchno varchar(500), WhatToDoOntarget varchar(500))
GO
CREATE TABLE tblOfferItems (BuyQty float, FixedRate float, FreeQty float, ID numeric(18,0), MaxRationing float, OfferItemId numeric(18,0),
 OfferStockID numeric(18,0), OfferType varchar(500), RateDisPer float, SellingItemId numeric(18,0), SellingStockID numeric(18,0),
 WhenBillAmtGreaterThan float)
GO
CREATE TABLE tblCashDeskdetails (ID numeric(18,0) NOT NULL PRIMARY KEY, AEDAmount float, BalanceAmount float, BankTransferAmount float,
 BanktransferCommision float, BankTransferLID numeric(18,0), BankTransfernotes varchar(max), bhdAmount float, BillAmount float, CardAmount float,
 CardCommision float, CardLID numeric(18,0), CardNotes varchar(max), Cash float, ChequeAmount float, ChequeDate varchar(500),
 ChequeLID numeric(18,0), ChequeNotes varchar(max), CouponsAmount float, CouponsLID numeric(18,0), CouponsNotes varchar(max), CreditAmount float,
 CreditLID numeric(18,0), CreditNotes varchar(max), CurrencyTotal float, Exchangebalance float, ExchangeShort float, InvID numeric(18,0),
 KWDAmount float, MObileNo varchar(20), OMRAmount float, SARamount float, USDAmount float, VchTypeID numeric(18,0), WalletsAmount float,
 WalletsCommision float, WalletsLID numeric(18,0), WalletsNotes varchar(max), CashAmount AS ([cash]+[BalanceAmount]))
GO
CREATE TABLE tblCashCustomerData (Address varchar(max), customercode varchar(max), CustomerName varchar(max), Email varchar(max),
 MobileNo varchar(500), TaxNo varchar(500))
GO
CREATE TABLE tblCCardLedger (BillAmount float, CCID numeric(18,0), CrPoint float, CustomerID numeric(18,0), DrPoint float, Invdate datetime,
 INVID numeric(18,0), OfferID numeric(18,0), VchTypeID numeric(18,0))
GO
CREATE TABLE tblAccVoucher (InvId numeric(18,0) NOT NULL PRIMARY KEY, ACCLedgerID numeric(18,0), AdavancedMode varchar(50), AutoNum numeric(18,0),
 BankName varchar(500), BillAmt float, BillTime datetime, BillType varchar(500), blnHold numeric(18,0), Cancelled numeric(18,0), CashDiscount float,
 CCID numeric(18,0), CGSTTotal float, ChequeDate datetime, ChequeNo varchar(500), CounterID numeric(18,0), DebitCredit varchar(500),
 EffectiveDate varchar(50), Email varchar(500), GrossAmt float, GSTType varchar(500), IGSTTotal float, InvDate datetime, InvNo varchar(500),
 LastUpdateDate datetime, LastUpdateTime datetime, LedgerId numeric(18,0), MobileNo varchar(500), NetAmount float, NonTaxable float,
 Party varchar(500), PartyAddress varchar(max), partyCode varchar(500), PartyGSTIN varchar(500), Prefix varchar(500), QtyTotal float,
 REconciled numeric(18,0), RefNo varchar(500), SalesManID numeric(18,0), SalesTaxtype varchar(500), SGSTTotal float, SortNumber numeric(18,0),
 StateID numeric(18,0), Status varchar(500), SystemName varchar(50), Taxable float, TaxAmt float, TaxModeID numeric(18,0), TaxType varchar(500),
 TransType varchar(500), UserID numeric(18,0), UserNarration varchar(max), VchType varchar(500), VchTypeID numeric(18,0))
GO
CREATE TABLE tblAccVoucherItem (InvID numeric(18,0), SlNo numeric(18,0), Amount float, CGSTTaxAmt float, CGSTTaxPer float, IGSTTaxAmt float,
 IGSTTaxPer float, INetAmount float, ITaxableAmount float, LID numeric(18,0), Qty float, SGSTTaxAmt float, SGSTTaxPer float, TaxAmount float,
 TaxPer float)
GO
CREATE TABLE tblBatchShift (InvId numeric(18,0) NOT NULL PRIMARY KEY, AutoNum numeric(18,0), BatchCode varchar(500), BatchID numeric(18,0),
 BatchUnique varchar(500), BillTime datetime, Cancelled numeric(18,0), CCID numeric(18,0), Crate float, Expirydate datetime, InvDate datetime,
 InvNo varchar(500), ItemID numeric(18,0), ItemStockGroupId numeric(18,0), ItemStockID numeric(18,0), MRP float, Narration varchar(max),
 OldBatchCode varchar(500), OldBatchUnique varchar(500), OldCrate float, OldExpirydate datetime, OldMRP float, OldPrate float, OldSrate1 float,
 OldSrate2 float, OldSrate3 float, OldSrate4 float, OldSrate5 float, Prate float, Prefix varchar(500), RefNo varchar(500), SalesManID numeric(18,0),
 SortNumber numeric(18,0), Srate1 float, Srate2 float, Srate3 float, Srate4 float, Srate5 float, Unit varchar(500), UserID numeric(18,0),
 UserNarration varchar(max), VchTYpeID numeric(18,0))
GO
CREATE TABLE tblvouchermaster (AgentID numeric(18,0), AmountC float, AmountD float, CCID numeric(18,0), Conversion float, CrLID numeric(18,0),
 CurrencyID numeric(18,0), DrLID numeric(18,0), Optional numeric(18,0), Reconciled numeric(18,0), ReconcileDate datetime, refid numeric(18,0),
 SalesManID numeric(18,0), userNarration varchar(max), VchDate datetime, VchID numeric(18,0), VCHNO varchar(500), vchTime datetime,
 vchtypeID numeric(18,0))
GO
CREATE TABLE tbluserLog (Action varchar(500), ActionDescription varchar(max), DateOf date, Deleted varchar(50), NewData varchar(max),
 parentVchtypeId numeric(18,0), RefId numeric(18,0), SystemName varchar(500), Timeof datetime, UniqueFiledValue varchar(500), UserId numeric(18,0),
 Username varchar(500), VchtypeId numeric(18,0), WindowName varchar(500))
GO
CREATE TABLE tblBoardRateMaster (Invid numeric(18,0) NOT NULL PRIMARY KEY, AutoNum numeric(18,0), CCID numeric(18,0), InvDate datetime,
 InvNo varchar(500), invtime datetime, MachineModel varchar(500), UserID numeric(18,0), VchTypeID numeric(18,0))
GO
CREATE TABLE tblBoardRatedETAIL (BatchUnique varchar(500), invid numeric(18,0), itemid numeric(18,0), MRP float, Srate1 float, Srate2 float,
 Srate3 float, Srate4 float, Srate5 float)
GO
CREATE TABLE tblStockAvgPerday (BatchUnique varchar(500), CCID numeric(18,0), id numeric(18,0), itemId numeric(18,0), vchdate datetime, WACrate float)
GO
CREATE TABLE tblItemStockBaseRate (BASEbatchunique varchar(500), BASEMRP float, CCID numeric(18,0), ItemId numeric(18,0), Qty float)
GO
CREATE TABLE tblItemHistory (BaseBatchCrate float, basebatchunique varchar(500), BatchCode varchar(500), BatchUnique varchar(500),
 blncancel numeric(18,0), CartonQtyIn float, CartonQtyOut float, CCID numeric(18,0), Crate float, Expiry datetime, GodownID numeric(18,0),
 ID numeric(18,0), ItemID numeric(18,0), lastInvDate datetime, lastInvNo varchar(150), LastSupplierID numeric(18,0), MRP float, PackQtyIn float,
 PackQtyOut float, PieceQtyIn float, PieceQtyOut float, Prate float, QtyIN float, QtyOut float, RefId numeric(18,0), Slno numeric(18,0), Srate float,
 stockgroupid numeric(18,0), STOCKHISID numeric(18,0), TotalPieceQtyIn float, TotalPieceQtyOut float, UniqueID numeric(18,0), VchDate datetime,
 Vchtype varchar(500), VchTypeID numeric(18,0))
GO

-- Tables other jobs read or write that no upgrade step creates.
CREATE TABLE migratedata (MigrateID numeric(18,0) IDENTITY(1,1) NOT NULL, QOH float)
CREATE TABLE tblImageData (TemplateID numeric(18,0), ImageName varchar(200), SourceWindow varchar(100), ImageData varbinary(max))
CREATE TABLE JHMA_Logs (ID numeric(18,0), MachineNo varchar(50), BillNo numeric(18,0), BillDate datetime, BarCodeInLabel varchar(100), Itemcode varchar(100), BarCode varchar(100), PluNo varchar(50), Qty float, Price float, Total float, InvNo varchar(50))
CREATE TABLE tbltransSMSScheme (SMSSchID numeric(18,0) NOT NULL PRIMARY KEY, SMSName varchar(100), APIString varchar(max))
CREATE TABLE tblRegnDetails (CDKEY varchar(100), RegnCode varchar(500), AuthCode varchar(500), HDDSerialNo varchar(100), HDDModelNo varchar(100), HDDfirmWare varchar(100), MBserialNo varchar(100), CPUSerialNo varchar(100))
CREATE TABLE tblReportFields (ReportName varchar(200), KeyName varchar(200), ListString varchar(max))
GO
-- Search list of the explorer's quick keys: voucher types open by id, master windows by name.
CREATE VIEW VwMainSearch AS
SELECT CASE WHEN VchTypeID BETWEEN 500 AND 999 THEN 'MasterVoucherType' ELSE 'VoucherType' END AS SettingsType,
 CASE WHEN VchTypeID BETWEEN 500 AND 999 THEN VchType ELSE CAST(VchTypeID AS varchar(20)) END AS VchtypeID,
 ParentID, VchType AS Vchtype, VchType AS Description, VchType AS Metatag, ISNULL(EasyKey, '') AS EasyKey
FROM tblVchType WHERE ActiveStatus = 1
GO
-- Account group tree: one row per group, CH1 its root down to the group itself, each "ID*Name".
CREATE VIEW VWLEDGERTREE AS
SELECT t.AccountGroupID,
 CASE t.Depth WHEN 0 THEN CAST(t.AccountGroupID AS varchar(20)) + '*' + t.AccountGroup WHEN 1 THEN CAST(t.id1 AS varchar(20)) + '*' + t.nm1 WHEN 2 THEN CAST(t.id2 AS varchar(20)) + '*' + t.nm2 WHEN 3 THEN CAST(t.id3 AS varchar(20)) + '*' + t.nm3 WHEN 4 THEN CAST(t.id4 AS varchar(20)) + '*' + t.nm4 WHEN 5 THEN CAST(t.id5 AS varchar(20)) + '*' + t.nm5 WHEN 6 THEN CAST(t.id6 AS varchar(20)) + '*' + t.nm6 END AS CH1,
 CASE t.Depth WHEN 1 THEN CAST(t.AccountGroupID AS varchar(20)) + '*' + t.AccountGroup WHEN 2 THEN CAST(t.id1 AS varchar(20)) + '*' + t.nm1 WHEN 3 THEN CAST(t.id2 AS varchar(20)) + '*' + t.nm2 WHEN 4 THEN CAST(t.id3 AS varchar(20)) + '*' + t.nm3 WHEN 5 THEN CAST(t.id4 AS varchar(20)) + '*' + t.nm4 WHEN 6 THEN CAST(t.id5 AS varchar(20)) + '*' + t.nm5 END AS CH2,
 CASE t.Depth WHEN 2 THEN CAST(t.AccountGroupID AS varchar(20)) + '*' + t.AccountGroup WHEN 3 THEN CAST(t.id1 AS varchar(20)) + '*' + t.nm1 WHEN 4 THEN CAST(t.id2 AS varchar(20)) + '*' + t.nm2 WHEN 5 THEN CAST(t.id3 AS varchar(20)) + '*' + t.nm3 WHEN 6 THEN CAST(t.id4 AS varchar(20)) + '*' + t.nm4 END AS CH3,
 CASE t.Depth WHEN 3 THEN CAST(t.AccountGroupID AS varchar(20)) + '*' + t.AccountGroup WHEN 4 THEN CAST(t.id1 AS varchar(20)) + '*' + t.nm1 WHEN 5 THEN CAST(t.id2 AS varchar(20)) + '*' + t.nm2 WHEN 6 THEN CAST(t.id3 AS varchar(20)) + '*' + t.nm3 END AS CH4,
 CASE t.Depth WHEN 4 THEN CAST(t.AccountGroupID AS varchar(20)) + '*' + t.AccountGroup WHEN 5 THEN CAST(t.id1 AS varchar(20)) + '*' + t.nm1 WHEN 6 THEN CAST(t.id2 AS varchar(20)) + '*' + t.nm2 END AS CH5,
 CASE t.Depth WHEN 5 THEN CAST(t.AccountGroupID AS varchar(20)) + '*' + t.AccountGroup WHEN 6 THEN CAST(t.id1 AS varchar(20)) + '*' + t.nm1 END AS CH6,
 CASE t.Depth WHEN 6 THEN CAST(t.AccountGroupID AS varchar(20)) + '*' + t.AccountGroup END AS CH7
FROM (SELECT g.AccountGroupID, g.AccountGroup, a1.AccountGroupID AS id1, a1.AccountGroup AS nm1, a2.AccountGroupID AS id2, a2.AccountGroup AS nm2, a3.AccountGroupID AS id3, a3.AccountGroup AS nm3, a4.AccountGroupID AS id4, a4.AccountGroup AS nm4, a5.AccountGroupID AS id5, a5.AccountGroup AS nm5, a6.AccountGroupID AS id6, a6.AccountGroup AS nm6, CASE WHEN a1.AccountGroupID IS NULL THEN 0 WHEN a2.AccountGroupID IS NULL THEN 1 WHEN a3.AccountGroupID IS NULL THEN 2 WHEN a4.AccountGroupID IS NULL THEN 3 WHEN a5.AccountGroupID IS NULL THEN 4 WHEN a6.AccountGroupID IS NULL THEN 5 ELSE 6 END AS Depth FROM tblAccountGroup g LEFT JOIN tblAccountGroup a1 ON a1.AccountGroupID = g.ParentID LEFT JOIN tblAccountGroup a2 ON a2.AccountGroupID = a1.ParentID LEFT JOIN tblAccountGroup a3 ON a3.AccountGroupID = a2.ParentID LEFT JOIN tblAccountGroup a4 ON a4.AccountGroupID = a3.ParentID LEFT JOIN tblAccountGroup a5 ON a5.AccountGroupID = a4.ParentID LEFT JOIN tblAccountGroup a6 ON a6.AccountGroupID = a5.ParentID) t
GO
-- Auto-complete lists of the voucher windows.
CREATE PROCEDURE sp_read AS
SELECT ItemCode, CAST(NULL AS varchar(100)) AS LedgerCode FROM tblItemMaster WHERE ActiveStatus = 1
UNION ALL SELECT NULL, LedgerCode FROM tblLedger WHERE ActiveStatus = 1
GO
CREATE PROCEDURE sp_readledger AS
SELECT LID, LName, LAliasName FROM tblLedger WHERE ActiveStatus = 1 ORDER BY LAliasName
GO
CREATE PROCEDURE spq_readledger AS
SELECT LID, LName, LAliasName FROM tblLedger WHERE ActiveStatus = 1 ORDER BY LAliasName
GO
-- Keeps the field list last chosen for a report.
CREATE PROCEDURE sp_readReportFields @name varchar(200), @keyname varchar(200), @liststring varchar(max) AS
BEGIN
 UPDATE tblReportFields SET ReportName = @name, ListString = @liststring WHERE KeyName = @keyname
 IF @@ROWCOUNT = 0 INSERT INTO tblReportFields (ReportName, KeyName, ListString) VALUES (@name, @keyname, @liststring)
END
GO
-- Cost rate of a stock row's unit brought down to the base (piece) unit of its stock group.
CREATE FUNCTION dbo.GetBaseCrate (@ItemStockID numeric(18,0), @CRate float) RETURNS float AS
BEGIN
 DECLARE @UnitID numeric(18,0), @GroupID numeric(18,0), @Factor float
 SELECT @UnitID = UnitID, @GroupID = itemStockGroupId FROM tblItemStock WHERE ItemStockID = @ItemStockID
 SELECT @Factor = CASE @UnitID WHEN 1 THEN ISNULL(Unit2Conv, 1) * ISNULL(Unit1Conv, 1) WHEN 2 THEN ISNULL(Unit3Conv, 1) * ISNULL(Unit2Conv, 1) * ISNULL(Unit1Conv, 1) ELSE 1 END
 FROM tblItemStock WHERE itemStockGroupId = @GroupID AND UnitID = 0
 IF ISNULL(@Factor, 0) = 0 SET @Factor = 1
 RETURN ISNULL(@CRate, 0) / @Factor
END
GO
-- A piece quantity in unit level @Level (0 pieces, 1 packs, 2 cartons) of the batch's stock group.
CREATE FUNCTION dbo.FNQTYCONVERSION (@ItemID numeric(18,0), @batchunique varchar(150), @QTY float, @Level numeric(18,0)) RETURNS float AS
BEGIN
 DECLARE @GroupID numeric(18,0), @BaseUnit float, @BoxUnit float, @CartonUnit float
 SELECT @GroupID = itemStockGroupId FROM tblItemStock WHERE BatchUnique = @batchunique AND ItemID = @ItemID
 SELECT @BaseUnit = ISNULL(Unit1Conv, 1), @BoxUnit = ISNULL(Unit2Conv, 1), @CartonUnit = ISNULL(Unit3Conv, 1)
 FROM tblItemStock WHERE ItemID = @ItemID AND UnitID = 0 AND itemStockGroupId = @GroupID
 IF ISNULL(@QTY, 0) = 0 RETURN 0
 IF @Level = 0 RETURN @QTY
 IF @Level = 1 RETURN @QTY / (ISNULL(@BoxUnit, 1) * ISNULL(@BaseUnit, 1))
 IF @Level = 2 RETURN @QTY / (ISNULL(@CartonUnit, 1) * ISNULL(@BoxUnit, 1) * ISNULL(@BaseUnit, 1))
 RETURN 0
END
GO
-- Stock history: every item line of a purchase, purchase return, note, stock journal or repacking, while its voucher
-- moves stock (BlnStockInsert, not cancelled), is one tblItemHistory row (UniqueID = the line's Id): inward
-- lines (blnQtyIN 1) in QtyIN, outward lines (0) in QtyOut, a transfer line (-1) out of CCID and into
-- DestCCID; TotalPieceQty* in pieces of the batch's stock group. Sp_InsertItemStock sums these rows after each
-- line it saves.
CREATE TRIGGER Trg_PurchaseItemHistory ON tblPurchaseItem FOR INSERT, UPDATE, DELETE AS
BEGIN
 SET NOCOUNT ON
 DELETE FROM tblItemHistory WHERE EXISTS (SELECT 1 FROM deleted d INNER JOIN tblPurchase m ON m.InvId = d.invid
  WHERE tblItemHistory.UniqueID = d.Id AND tblItemHistory.RefId = d.invid AND tblItemHistory.VchTypeID = m.VchTypeID)
 INSERT INTO tblItemHistory (ID, RefId, Slno, UniqueID, ItemID, VchTypeID, Vchtype, VchDate, CCID, GodownID, BatchCode, BatchUnique,
  basebatchunique, stockgroupid, Expiry, MRP, Prate, Srate, Crate, BaseBatchCrate, QtyIN, QtyOut, PieceQtyIn, PieceQtyOut,
  TotalPieceQtyIn, TotalPieceQtyOut, blncancel)
 SELECT (SELECT ISNULL(MAX(ID), 0) FROM tblItemHistory) + ROW_NUMBER() OVER (ORDER BY x.Id), x.invid, x.SlNo, x.Id, x.ItemId, x.VchTypeID,
  x.VchType, x.InvDate, x.HisCCID, 0, x.BatchCode, x.BatchUnique, x.BaseBatch, x.GroupID, x.Expiry, x.MRP, x.Prate, x.Rate, x.CRate, x.BaseCRate,
  x.QIn, x.QOut, x.QIn * x.Factor, x.QOut * x.Factor, x.QIn * x.Factor, x.QOut * x.Factor, 0
 FROM (SELECT i.*, m.VchTypeID, v.VchType, m.InvDate, m.CCID AS HisCCID, ISNULL(b.BatchUnique, i.BatchUnique) AS BaseBatch, s.itemStockGroupId AS GroupID,
   CASE WHEN i.blnQtyIN = 1 THEN i.Qty + ISNULL(i.Free, 0) ELSE 0 END AS QIn, CASE WHEN i.blnQtyIN = 1 THEN 0 ELSE i.Qty + ISNULL(i.Free, 0) END AS QOut,
   CASE s.UnitID WHEN 1 THEN ISNULL(NULLIF(b.Unit2Conv, 0), 1) * ISNULL(NULLIF(b.Unit1Conv, 0), 1)
    WHEN 2 THEN ISNULL(NULLIF(b.Unit3Conv, 0), 1) * ISNULL(NULLIF(b.Unit2Conv, 0), 1) * ISNULL(NULLIF(b.Unit1Conv, 0), 1) ELSE 1 END AS Factor
  FROM inserted i INNER JOIN tblPurchase m ON m.InvId = i.invid LEFT JOIN tblVchType v ON v.VchTypeID = m.VchTypeID
   LEFT JOIN tblItemStock s ON s.ItemStockID = i.ItemStockID
   LEFT JOIN tblItemStock b ON b.ItemID = s.ItemID AND b.itemStockGroupId = s.itemStockGroupId AND b.UnitID = 0
  WHERE ISNULL(m.BlnStockInsert, 0) <> 0 AND ISNULL(m.Cancelled, 0) = 0) x
 -- A line taken out of its voucher gives its batch and item their stock back from the history left.
 UPDATE tblItemStock SET Qty = (SELECT ISNULL(SUM(ISNULL(h.QtyIN, 0) - ISNULL(h.QtyOut, 0)), 0) FROM tblItemHistory h
  WHERE h.ItemID = tblItemStock.ItemID AND h.BatchUnique = tblItemStock.BatchUnique AND ISNULL(h.blncancel, 0) = 0)
 WHERE EXISTS (SELECT 1 FROM deleted d WHERE d.ItemId = tblItemStock.ItemID AND d.BatchUnique = tblItemStock.BatchUnique AND d.Id NOT IN (SELECT Id FROM inserted))
 UPDATE tblItemMaster SET Qty = (SELECT ISNULL(SUM(ISNULL(h.TotalPieceQtyIn, 0) - ISNULL(h.TotalPieceQtyOut, 0)), 0) FROM tblItemHistory h
  WHERE h.ItemID = tblItemMaster.ItemID AND ISNULL(h.blncancel, 0) = 0)
 WHERE ItemID IN (SELECT ItemId FROM deleted WHERE Id NOT IN (SELECT Id FROM inserted))
END
GO
-- A physical stock line holds the signed difference counted - stock (outward when negative), so it goes out by its size.
CREATE TRIGGER Trg_StockJournalItemHistory ON tblStockJournalItem FOR INSERT, UPDATE, DELETE AS
BEGIN
 SET NOCOUNT ON
 DELETE FROM tblItemHistory WHERE EXISTS (SELECT 1 FROM deleted d INNER JOIN tblStockJournal m ON m.InvId = d.invid
  WHERE tblItemHistory.UniqueID = d.Id AND tblItemHistory.RefId = d.invid AND tblItemHistory.VchTypeID = m.VchTypeID)
 INSERT INTO tblItemHistory (ID, RefId, Slno, UniqueID, ItemID, VchTypeID, Vchtype, VchDate, CCID, GodownID, BatchCode, BatchUnique,
  basebatchunique, stockgroupid, Expiry, MRP, Prate, Srate, Crate, BaseBatchCrate, QtyIN, QtyOut, PieceQtyIn, PieceQtyOut,
  TotalPieceQtyIn, TotalPieceQtyOut, blncancel)
 SELECT (SELECT ISNULL(MAX(ID), 0) FROM tblItemHistory) + ROW_NUMBER() OVER (ORDER BY x.Id), x.invid, x.SlNo, x.Id, x.ItemId, x.VchTypeID,
  x.VchType, x.InvDate, x.HisCCID, 0, x.BatchCode, x.BatchUnique, x.BaseBatch, x.GroupID, x.Expiry, x.MRP, x.Prate, x.Rate, x.CRate, x.BaseCRate,
  x.QIn, x.QOut, x.QIn * x.Factor, x.QOut * x.Factor, x.QIn * x.Factor, x.QOut * x.Factor, 0
 FROM (SELECT i.*, m.VchTypeID, v.VchType, m.InvDate, m.CCID AS HisCCID, ISNULL(b.BatchUnique, i.BatchUnique) AS BaseBatch, s.itemStockGroupId AS GroupID,
   CASE WHEN i.blnQtyIN = 1 THEN i.Qty + ISNULL(i.Free, 0) ELSE 0 END AS QIn, CASE WHEN i.blnQtyIN = 1 THEN 0 ELSE ABS(i.Qty) + ISNULL(i.Free, 0) END AS QOut,
   CASE s.UnitID WHEN 1 THEN ISNULL(NULLIF(b.Unit2Conv, 0), 1) * ISNULL(NULLIF(b.Unit1Conv, 0), 1)
    WHEN 2 THEN ISNULL(NULLIF(b.Unit3Conv, 0), 1) * ISNULL(NULLIF(b.Unit2Conv, 0), 1) * ISNULL(NULLIF(b.Unit1Conv, 0), 1) ELSE 1 END AS Factor
  FROM inserted i INNER JOIN tblStockJournal m ON m.InvId = i.invid LEFT JOIN tblVchType v ON v.VchTypeID = m.VchTypeID
   LEFT JOIN tblItemStock s ON s.ItemStockID = i.ItemStockID
   LEFT JOIN tblItemStock b ON b.ItemID = s.ItemID AND b.itemStockGroupId = s.itemStockGroupId AND b.UnitID = 0
  WHERE ISNULL(m.BlnStockInsert, 0) <> 0 AND ISNULL(m.Cancelled, 0) = 0
  UNION ALL SELECT i.*, m.VchTypeID, v.VchType, m.InvDate, m.DestCCID AS HisCCID, ISNULL(b.BatchUnique, i.BatchUnique) AS BaseBatch, s.itemStockGroupId AS GroupID,
   i.Qty + ISNULL(i.Free, 0) AS QIn, 0 AS QOut,
   CASE s.UnitID WHEN 1 THEN ISNULL(NULLIF(b.Unit2Conv, 0), 1) * ISNULL(NULLIF(b.Unit1Conv, 0), 1)
    WHEN 2 THEN ISNULL(NULLIF(b.Unit3Conv, 0), 1) * ISNULL(NULLIF(b.Unit2Conv, 0), 1) * ISNULL(NULLIF(b.Unit1Conv, 0), 1) ELSE 1 END AS Factor
  FROM inserted i INNER JOIN tblStockJournal m ON m.InvId = i.invid LEFT JOIN tblVchType v ON v.VchTypeID = m.VchTypeID
   LEFT JOIN tblItemStock s ON s.ItemStockID = i.ItemStockID
   LEFT JOIN tblItemStock b ON b.ItemID = s.ItemID AND b.itemStockGroupId = s.itemStockGroupId AND b.UnitID = 0
  WHERE ISNULL(m.BlnStockInsert, 0) <> 0 AND ISNULL(m.Cancelled, 0) = 0 AND i.blnQtyIN = -1) x
 -- A line taken out of its voucher gives its batch and item their stock back from the history left.
 UPDATE tblItemStock SET Qty = (SELECT ISNULL(SUM(ISNULL(h.QtyIN, 0) - ISNULL(h.QtyOut, 0)), 0) FROM tblItemHistory h
  WHERE h.ItemID = tblItemStock.ItemID AND h.BatchUnique = tblItemStock.BatchUnique AND ISNULL(h.blncancel, 0) = 0)
 WHERE EXISTS (SELECT 1 FROM deleted d WHERE d.ItemId = tblItemStock.ItemID AND d.BatchUnique = tblItemStock.BatchUnique AND d.Id NOT IN (SELECT Id FROM inserted))
 UPDATE tblItemMaster SET Qty = (SELECT ISNULL(SUM(ISNULL(h.TotalPieceQtyIn, 0) - ISNULL(h.TotalPieceQtyOut, 0)), 0) FROM tblItemHistory h
  WHERE h.ItemID = tblItemMaster.ItemID AND ISNULL(h.blncancel, 0) = 0)
 WHERE ItemID IN (SELECT ItemId FROM deleted WHERE Id NOT IN (SELECT Id FROM inserted))
END
GO
-- The repacking lines (finished goods in, raw materials out, scrap in), as the upgrade and the critical update leave
-- them, with the Free the print reads;
-- made here so that their history trigger can be, and the upgrade's own CREATE passes over it.
CREATE TABLE tblRepackingItem (InvID numeric(18,0) NOT NULL, ItemId numeric(18,0), Qty float, Rate float, UnitId numeric(18,0), Batch varchar(50),
 TaxPer float, TaxAmount float, MRP float, SlNo numeric(18,0), Prate float, SerialNos varchar(5000), BatchCode varchar(50), iCessOnTax float,
 blnCessOnTax numeric(18,0), Expiry datetime, RateInclusive numeric(18,0), ITaxableAmount float, INetAmount float, GSTTaxPer float, GSTTaxAmt float,
 BatchUnique varchar(150), blnQtyIN numeric(18,0), CRate float, Unit varchar(50), ItemStockID numeric(18,0), IcessPercent float, IcessAmt float,
 IQtyCompCessPer float, IQtyCompCessAmt float, StockMRP float, BaseCRate float, InonTaxableAmount float, IAgentCommPercent float,
 StrOfferDetails varchar(100), BlnOfferItem float, BlnDelete numeric(18,0), Id numeric(18,0) IDENTITY(1,1) NOT NULL, intItemType numeric(18,0),
 FinishedItemID numeric(18,0), FinishedItemStockID numeric(18,0), GroupItemID numeric(18,0), Free float)
GO
CREATE TRIGGER Trg_RepackingItemHistory ON tblRepackingItem FOR INSERT, UPDATE, DELETE AS
BEGIN
 SET NOCOUNT ON
 DELETE FROM tblItemHistory WHERE EXISTS (SELECT 1 FROM deleted d INNER JOIN tblRepacking m ON m.InvId = d.InvID
  WHERE tblItemHistory.UniqueID = d.Id AND tblItemHistory.RefId = d.invid AND tblItemHistory.VchTypeID = m.VchTypeID)
 INSERT INTO tblItemHistory (ID, RefId, Slno, UniqueID, ItemID, VchTypeID, Vchtype, VchDate, CCID, GodownID, BatchCode, BatchUnique,
  basebatchunique, stockgroupid, Expiry, MRP, Prate, Srate, Crate, BaseBatchCrate, QtyIN, QtyOut, PieceQtyIn, PieceQtyOut,
  TotalPieceQtyIn, TotalPieceQtyOut, blncancel)
 SELECT (SELECT ISNULL(MAX(ID), 0) FROM tblItemHistory) + ROW_NUMBER() OVER (ORDER BY x.Id), x.invid, x.SlNo, x.Id, x.ItemId, x.VchTypeID,
  x.VchType, x.InvDate, x.HisCCID, 0, x.BatchCode, x.BatchUnique, x.BaseBatch, x.GroupID, x.Expiry, x.MRP, x.Prate, x.Rate, x.CRate, x.BaseCRate,
  x.QIn, x.QOut, x.QIn * x.Factor, x.QOut * x.Factor, x.QIn * x.Factor, x.QOut * x.Factor, 0
 FROM (SELECT i.*, m.VchTypeID, v.VchType, m.InvDate, m.CCID AS HisCCID, ISNULL(b.BatchUnique, i.BatchUnique) AS BaseBatch, s.itemStockGroupId AS GroupID,
   CASE WHEN i.blnQtyIN = 1 THEN i.Qty ELSE 0 END AS QIn, CASE WHEN i.blnQtyIN = 1 THEN 0 ELSE i.Qty END AS QOut,
   CASE s.UnitID WHEN 1 THEN ISNULL(NULLIF(b.Unit2Conv, 0), 1) * ISNULL(NULLIF(b.Unit1Conv, 0), 1)
    WHEN 2 THEN ISNULL(NULLIF(b.Unit3Conv, 0), 1) * ISNULL(NULLIF(b.Unit2Conv, 0), 1) * ISNULL(NULLIF(b.Unit1Conv, 0), 1) ELSE 1 END AS Factor
  FROM inserted i INNER JOIN tblRepacking m ON m.InvId = i.InvID LEFT JOIN tblVchType v ON v.VchTypeID = m.VchTypeID
   LEFT JOIN tblItemStock s ON s.ItemStockID = i.ItemStockID
   LEFT JOIN tblItemStock b ON b.ItemID = s.ItemID AND b.itemStockGroupId = s.itemStockGroupId AND b.UnitID = 0
  WHERE ISNULL(m.BlnStockInsert, 0) <> 0 AND ISNULL(m.Cancelled, 0) = 0) x
 -- A line taken out of its voucher gives its batch and item their stock back from the history left.
 UPDATE tblItemStock SET Qty = (SELECT ISNULL(SUM(ISNULL(h.QtyIN, 0) - ISNULL(h.QtyOut, 0)), 0) FROM tblItemHistory h
  WHERE h.ItemID = tblItemStock.ItemID AND h.BatchUnique = tblItemStock.BatchUnique AND ISNULL(h.blncancel, 0) = 0)
 WHERE EXISTS (SELECT 1 FROM deleted d WHERE d.ItemId = tblItemStock.ItemID AND d.BatchUnique = tblItemStock.BatchUnique AND d.Id NOT IN (SELECT Id FROM inserted))
 UPDATE tblItemMaster SET Qty = (SELECT ISNULL(SUM(ISNULL(h.TotalPieceQtyIn, 0) - ISNULL(h.TotalPieceQtyOut, 0)), 0) FROM tblItemHistory h
  WHERE h.ItemID = tblItemMaster.ItemID AND ISNULL(h.blncancel, 0) = 0)
 WHERE ItemID IN (SELECT ItemId FROM deleted WHERE Id NOT IN (SELECT Id FROM inserted))
END
GO
-- A batch shift gives the shifted stock row its new batch code, MRP, rates and expiry, and moves the batch's history
-- (and so its stock) to the new batch.
CREATE TRIGGER Trg_BatchShift ON tblBatchShift FOR INSERT, UPDATE AS
BEGIN
 SET NOCOUNT ON
 UPDATE h SET BatchUnique = i.BatchUnique, BatchCode = i.BatchCode FROM tblItemHistory h INNER JOIN inserted i ON h.ItemID = i.ItemID AND h.BatchUnique = i.OldBatchUnique
 UPDATE h SET basebatchunique = i.BatchUnique FROM tblItemHistory h INNER JOIN inserted i ON h.ItemID = i.ItemID AND h.basebatchunique = i.OldBatchUnique
 UPDATE s SET BatchUnique = i.BatchUnique, BatchCode = i.BatchCode, MRP = i.MRP, Prate = i.Prate, Crate = i.Crate, Srate1 = i.Srate1, Srate2 = i.Srate2,
  Srate3 = i.Srate3, Srate4 = i.Srate4, Srate5 = i.Srate5, Expirydate = i.Expirydate FROM tblItemStock s INNER JOIN inserted i ON s.ItemStockID = i.ItemStockID
END
GO
-- The postings (a voucher's pair of rows: DrLID the ledger, CrLID its contra), as the upgrade leaves them, made here so
-- that their trigger can be; the upgrade's own CREATE passes over it, and its ALTERs add the defaults.
CREATE TABLE tblVoucher (MainID numeric(18,0) IDENTITY(1,1) NOT NULL, VchID numeric(18,0), VchDate datetime, vchTime datetime, DrLID numeric(18,0),
 CrLID numeric(18,0), RefID numeric(18,0), AmountD float, AmountC float, AgentID numeric(18,0), SalesManID numeric(9,0), SortOrder numeric(18,0),
 UserNarration varchar(200), [Optional] numeric(18,0), Reconciled numeric(18,0), ReconcileDate datetime, CurrencyID numeric(18,0), Conversion float,
 VchTypeID numeric(8,0), CCID numeric(8,0), VchNo varchar(500), Mynarration varchar(5000))
GO
-- A ledger's CurrentBalance (the voucher windows' ledger balance, the ledger search lists) follows its postings as they
-- are saved, changed or deleted: its debits less its credits, rounded to 3 places, as the critical update works it out.
CREATE TRIGGER Trg_VoucherLedgerBalance ON tblVoucher FOR INSERT, UPDATE, DELETE AS
BEGIN
 SET NOCOUNT ON
 UPDATE tblLedger SET CurrentBalance = ISNULL(ROUND((SELECT SUM(ISNULL(v.AmountD, 0)) - SUM(ISNULL(v.AmountC, 0)) FROM tblVoucher v WHERE v.DrLID = tblLedger.LID), 3), 0)
 WHERE LID IN (SELECT DrLID FROM inserted UNION SELECT DrLID FROM deleted)
END
GO
-- Weighted average cost per piece of a base batch in a cost centre on each day it moves: all its inward pieces up to
-- that day at their base cost rate (BaseBatchCrate). MyStockHistory values stock (BaseWACrate) at these rates.
CREATE PROCEDURE Sp_StockAvgPerDay @ItemID numeric(18,0), @BatchUnique varchar(500), @CCID numeric(18,0) AS
BEGIN
 SET NOCOUNT ON
 DELETE FROM tblStockAvgPerday WHERE itemId = @ItemID AND BatchUnique = @BatchUnique AND CCID = @CCID
 INSERT INTO tblStockAvgPerday (id, itemId, BatchUnique, CCID, vchdate, WACrate)
 SELECT (SELECT ISNULL(MAX(id), 0) FROM tblStockAvgPerday) + ROW_NUMBER() OVER (ORDER BY d.VchDate), @ItemID, @BatchUnique, @CCID, d.VchDate, d.WACrate
 FROM (SELECT v.VchDate, (SELECT SUM(h.TotalPieceQtyIn * ISNULL(h.BaseBatchCrate, 0)) / SUM(h.TotalPieceQtyIn) FROM tblItemHistory h
   WHERE h.ItemID = @ItemID AND h.basebatchunique = @BatchUnique AND h.CCID = @CCID AND ISNULL(h.blncancel, 0) = 0
   AND h.TotalPieceQtyIn > 0 AND h.VchDate <= v.VchDate) AS WACrate
  FROM (SELECT DISTINCT VchDate FROM tblItemHistory WHERE ItemID = @ItemID AND basebatchunique = @BatchUnique AND CCID = @CCID
   AND ISNULL(blncancel, 0) = 0) v) d
 WHERE d.WACrate IS NOT NULL
END
GO
CREATE TRIGGER Trig_InsertAvgStockPerDay ON tblItemHistory FOR INSERT AS
BEGIN
 SET NOCOUNT ON
 DECLARE @I numeric(18,0), @B varchar(500), @C numeric(18,0)
 DECLARE curInsertAvg CURSOR LOCAL FOR SELECT DISTINCT ItemID, basebatchunique, CCID FROM inserted
 OPEN curInsertAvg
 FETCH NEXT FROM curInsertAvg INTO @I, @B, @C
 WHILE @@FETCH_STATUS = 0
 BEGIN
  EXEC Sp_StockAvgPerDay @I, @B, @C
  FETCH NEXT FROM curInsertAvg INTO @I, @B, @C
 END
 CLOSE curInsertAvg
 DEALLOCATE curInsertAvg
END
GO
CREATE TRIGGER Trig_UpdateAvgStockPerDay ON tblItemHistory FOR UPDATE AS
BEGIN
 SET NOCOUNT ON
 DECLARE @I numeric(18,0), @B varchar(500), @C numeric(18,0)
 DECLARE curUpdateAvg CURSOR LOCAL FOR SELECT DISTINCT ItemID, basebatchunique, CCID FROM inserted UNION SELECT ItemID, basebatchunique, CCID FROM deleted
 OPEN curUpdateAvg
 FETCH NEXT FROM curUpdateAvg INTO @I, @B, @C
 WHILE @@FETCH_STATUS = 0
 BEGIN
  EXEC Sp_StockAvgPerDay @I, @B, @C
  FETCH NEXT FROM curUpdateAvg INTO @I, @B, @C
 END
 CLOSE curUpdateAvg
 DEALLOCATE curUpdateAvg
END
GO
CREATE TRIGGER Trig_DeleteAvgStockPerDay ON tblItemHistory FOR DELETE AS
BEGIN
 SET NOCOUNT ON
 DECLARE @I numeric(18,0), @B varchar(500), @C numeric(18,0)
 DECLARE curDeleteAvg CURSOR LOCAL FOR SELECT DISTINCT ItemID, basebatchunique, CCID FROM deleted
 OPEN curDeleteAvg
 FETCH NEXT FROM curDeleteAvg INTO @I, @B, @C
 WHILE @@FETCH_STATUS = 0
 BEGIN
  EXEC Sp_StockAvgPerDay @I, @B, @C
  FETCH NEXT FROM curDeleteAvg INTO @I, @B, @C
 END
 CLOSE curDeleteAvg
 DEALLOCATE curDeleteAvg
END
GO
-- Seed rows the program expects in every new company (the upgrade routine adds department 1,
-- price list 6 and the GST unit names itself).
-- The ledger window finds the customers' and suppliers' groups (10, 11) by the names CUSTOMER and SUPPLIER, and gives
-- them HSN -1 (NOT APPLICABLE). New groups and ledgers take the highest ID + 1 (GetMaxID), and only those above 100 and
-- 1001 can be deleted (DeletemasterTrans): group 100 and ledger 1001 hold those places.
INSERT INTO tblAccountGroup (AccountGroupID, AccountGroup, ParentID, HID, Nature, SortOrder, MaintainBudget, ACTIVESTATUS) VALUES
 (1,'CAPITAL ACCOUNT',0,',0,','Capital',1,0,1), (2,'CURRENT ASSETS',0,',0,','Current Assets',2,0,1),
 (3,'CURRENT LIABILITIES',0,',0,','Current Liability',3,0,1), (4,'FIXED ASSETS',0,',0,','Fixed Assets',4,0,1),
 (5,'INVESTMENTS',0,',0,','Investments',5,0,1), (6,'PURCHASE ACCOUNTS',0,',0,','Purchase',6,0,1),
 (7,'SALES ACCOUNTS',0,',0,','Sales',7,0,1), (8,'DIRECT EXPENSES',0,',0,','Direct Expense',8,0,1),
 (9,'INDIRECT EXPENSES',0,',0,','InDirect Expense',9,0,1), (24,'INDIRECT INCOME',0,',0,','InDirect Income',10,0,1),
 (10,'CUSTOMER',2,',2,0,','Current Assets',1,0,1), (16,'BANK ACCOUNTS',2,',2,0,','Current Assets',2,0,1),
 (17,'CASH-IN-HAND',2,',2,0,','Current Assets',3,0,1), (11,'SUPPLIER',3,',3,0,','Current Liability',1,0,1),
 (15,'DUTIES AND TAXES',3,',3,0,','Current Liability',2,0,1), (30,'DEPOSITS',5,',5,0,','Investments',1,0,1),
 (12,'PURCHASE',6,',6,0,','Purchase',1,0,1), (28,'PURCHASE RETURN',6,',6,0,','Purchase',2,0,1),
 (31,'AGENT COMMISION PAYABLE',6,',6,0,','Purchase',3,0,1), (32,'PURCHASE EXPENSES',6,',6,0,','Purchase',4,0,1),
 (13,'SALES',7,',7,0,','Sales',1,0,1), (27,'SALES RETURN',7,',7,0,','Sales',2,0,1),
 (20,'STAFF',9,',9,0,','InDirect Expense',1,0,1), (100,'<RESERVED>',0,',0,','',11,0,0)
GO
INSERT INTO tblLedger (LID, LName, LAliasName, AccountGroupID, GroupName, Blnbank, TaxParameter, TaxParameterType, IGSTTaxPer, CGSTTaxPer, SGSTTaxPer) VALUES
 (0,'OPENING BALANCE','OPENING BALANCE',0,'LEDGER',0,'DEFAULT','',0,0,0),
 (3,'CASH','CASH',17,'LEDGER',0,'DEFAULT','',0,0,0), (4,'BANK','BANK',16,'LEDGER',1,'DEFAULT','',0,0,0),
 (20,'ROUND OFF','ROUND OFF',9,'LEDGER',0,'DEFAULT','',0,0,0),
 (38,'CashDiscount Paid','CashDiscount Paid',9,'LEDGER',0,'DEFAULT','',0,0,0),
 (39,'CashDiscount Received','CashDiscount Received',7,'LEDGER',0,'DEFAULT','',0,0,0),
 (40,'EXCEMPTED SALES','EXCEMPTED SALES',13,'LEDGER',0,'EXCEMPTED','SALES',0,0,0),
 (41,'EXCEMPTED SALES RETURN','EXCEMPTED SALES RETURN',27,'LEDGER',0,'EXCEMPTED','SALESRETURN',0,0,0),
 (42,'EXCEMPTED PURCHASE','EXCEMPTED PURCHASE',12,'LEDGER',0,'EXCEMPTED','PURCHASE',0,0,0),
 (43,'EXCEMPTED PURCHASE RETURN','EXCEMPTED PURCHASE RETURN',28,'LEDGER',0,'EXCEMPTED','PURCHASERETURN',0,0,0),
 (44,'Agent Commission','Agent Commission',31,'LEDGER',0,'DEFAULT','',0,0,0),
 (50,'SALES 5%','SALES 5%',13,'LEDGER',0,'TAXABLE','SALES',5,0,0), (51,'OUTPUT TAX 5%','OUTPUT TAX 5%',15,'LEDGER',0,'TAX','SALES',5,0,0),
 (52,'OUTPUT CGST 2.5%','OUTPUT CGST 2.5%',15,'LEDGER',0,'TAXCGST','SALES',2.5,2.5,0), (53,'OUTPUT SGST 2.5%','OUTPUT SGST 2.5%',15,'LEDGER',0,'TAXSGST','SALES',2.5,0,2.5),
 (54,'OUTPUT IGST 5%','OUTPUT IGST 5%',15,'LEDGER',0,'TAXIGST','SALES',5,0,0), (55,'OUTPUT CESS','OUTPUT CESS',15,'LEDGER',0,'TAXCESS','SALES',0,0,0),
 (56,'OUTPUT COMP CESS','OUTPUT COMP CESS',15,'LEDGER',0,'TAXCOMPCESS','SALES',0,0,0), (57,'OUTPUT FLOOD CESS','OUTPUT FLOOD CESS',15,'LEDGER',0,'TAXFLOODCESS','SALES',0,0,0),
 (60,'PURCHASE 5%','PURCHASE 5%',12,'LEDGER',0,'TAXABLE','PURCHASE',5,0,0), (61,'INPUT TAX 5%','INPUT TAX 5%',15,'LEDGER',0,'TAX','PURCHASE',5,0,0),
 (62,'INPUT CGST 2.5%','INPUT CGST 2.5%',15,'LEDGER',0,'TAXCGST','PURCHASE',2.5,2.5,0), (63,'INPUT SGST 2.5%','INPUT SGST 2.5%',15,'LEDGER',0,'TAXSGST','PURCHASE',2.5,0,2.5),
 (64,'INPUT IGST 5%','INPUT IGST 5%',15,'LEDGER',0,'TAXIGST','PURCHASE',5,0,0), (65,'INPUT CESS','INPUT CESS',15,'LEDGER',0,'TAXCESS','PURCHASE',0,0,0),
 (66,'INPUT COMP CESS','INPUT COMP CESS',15,'LEDGER',0,'TAXCOMPCESS','PURCHASE',0,0,0), (67,'INPUT FLOOD CESS','INPUT FLOOD CESS',15,'LEDGER',0,'TAXFLOODCESS','PURCHASE',0,0,0),
 (70,'SALES RETURN 5%','SALES RETURN 5%',27,'LEDGER',0,'TAXABLE','SALESRETURN',5,0,0), (71,'SALES RETURN TAX 5%','SALES RETURN TAX 5%',15,'LEDGER',0,'TAX','SALESRETURN',5,0,0),
 (72,'SALES RETURN CGST 2.5%','SALES RETURN CGST 2.5%',15,'LEDGER',0,'TAXCGST','SALESRETURN',2.5,2.5,0), (73,'SALES RETURN SGST 2.5%','SALES RETURN SGST 2.5%',15,'LEDGER',0,'TAXSGST','SALESRETURN',2.5,0,2.5),
 (74,'SALES RETURN IGST 5%','SALES RETURN IGST 5%',15,'LEDGER',0,'TAXIGST','SALESRETURN',5,0,0), (75,'SALES RETURN CESS','SALES RETURN CESS',15,'LEDGER',0,'TAXCESS','SALESRETURN',0,0,0),
 (76,'SALES RETURN COMP CESS','SALES RETURN COMP CESS',15,'LEDGER',0,'TAXCOMPCESS','SALESRETURN',0,0,0), (77,'SALES RETURN FLOOD CESS','SALES RETURN FLOOD CESS',15,'LEDGER',0,'TAXFLOODCESS','SALESRETURN',0,0,0),
 (80,'PURCHASE RETURN 5%','PURCHASE RETURN 5%',28,'LEDGER',0,'TAXABLE','PURCHASERETURN',5,0,0), (81,'PURCHASE RETURN TAX 5%','PURCHASE RETURN TAX 5%',15,'LEDGER',0,'TAX','PURCHASERETURN',5,0,0),
 (82,'PURCHASE RETURN CGST 2.5%','PURCHASE RETURN CGST 2.5%',15,'LEDGER',0,'TAXCGST','PURCHASERETURN',2.5,2.5,0), (83,'PURCHASE RETURN SGST 2.5%','PURCHASE RETURN SGST 2.5%',15,'LEDGER',0,'TAXSGST','PURCHASERETURN',2.5,0,2.5),
 (84,'PURCHASE RETURN IGST 5%','PURCHASE RETURN IGST 5%',15,'LEDGER',0,'TAXIGST','PURCHASERETURN',5,0,0), (85,'PURCHASE RETURN CESS','PURCHASE RETURN CESS',15,'LEDGER',0,'TAXCESS','PURCHASERETURN',0,0,0),
 (86,'PURCHASE RETURN COMP CESS','PURCHASE RETURN COMP CESS',15,'LEDGER',0,'TAXCOMPCESS','PURCHASERETURN',0,0,0), (87,'PURCHASE RETURN FLOOD CESS','PURCHASE RETURN FLOOD CESS',15,'LEDGER',0,'TAXFLOODCESS','PURCHASERETURN',0,0,0),
 (100,'<GENERAL SUPPLIER>','<GENERAL SUPPLIER>',11,'SUPPLIER',0,'DEFAULT','',0,0,0),
 (101,'<GENERAL CUSTOMER>','<GENERAL CUSTOMER>',10,'CUSTOMER',0,'DEFAULT','',0,0,0),
 (1001,'<RESERVED>','<RESERVED>',0,'LEDGER',0,'DEFAULT','',0,0,0)
GO
UPDATE tblLedger SET ActiveStatus = CASE WHEN LID IN (41, 1001) THEN 0 ELSE 1 END, StateId = 32, AreaID = 1, PLId = 1, HSNID = 1, CustomerCardID = 0, CurrencyID = 0,
 Type = 'Debit (Customers, Assets)', OpBalance = 0, CurrentBalance = 0, CreditDays = 0, targetAmt = 0, DiscPer = 0, TransComn = 0, BlnBillwise = 0, BlnWallet = 0,
 blnCoupon = 0, blnSMSWelcome = 0, address = '', Phone = '', MobileNo = '', EmailAddress = '', Email = '', Fax = '', DLNO = '', TDS = '0', HSNCODE = '',
 ContactPerson = '', LedgerNameUnicode = N'', LedgerAliasNameUnicode = N'', BankAccountNo = '', BankIFSCCode = '', BankNote = '', WhatsAppNo = '', Notes = '',
 AppearIn = '', Area = '', DummyLName = '', CCIDS = '', DOB = '01-Jan-2000', Entrydate = '01-Jan-2000', UserID = 1
GO
INSERT INTO tblCostCentre (CCID, CCName, Description1, Description2, Description3) VALUES (1,'MAIN','','','')
INSERT INTO tblUnit (UnitID, UnitName, DefaultUnitName, DefaultUnitConv, AlterUnitName, AlterUnitConv, Alter2UnitName, Alter2UnitConv, NoOfUnit) VALUES (1,'Default','NOS',1,'',0,'',0,1)
INSERT INTO tblArea (AreaID, Area, ParentID, Remarks) VALUES (1,'<DEFAULT>',0,'')
INSERT INTO tblManufacturer (MnfID, MnfName, DiscPer) VALUES (1,'<DEFAULT>',0)
INSERT INTO tblCategories (CategoryID, Category, ParentID, HID, Remarks, CatDiscPer) VALUES (1,'<DEFAULT>',0,',0,','',0)
INSERT INTO tblProductGroup (PGID, PGName, PGDiscPer) VALUES (1,'<DEFAULT>',0)
INSERT INTO tblAgent (AgentID, AgentName, AgentCode, LID, ADDRESS, LOCATION, PHONE, EMAIL, WEBSITE, Commission, AgentDiscount, blnItemwiseCommission) VALUES (1,'<NONE>','<NONE>',44,'','','','','',0,0,0)
INSERT INTO tblEmployee (EmpID, Name, EmpCode, LID, Address, Designation, PhNo, PWD, Active, blnSalesStaff, blnStatus, CategoryID, SortOrder, Commission, CommissionAmt, TargetAmount, IncentivePer)
 VALUES (1,'<DEFAULT>','<DEFAULT>',0,'','','','',1,1,1,0,1,0,0,0,0)
INSERT INTO tblTaxMode (TaxModeID, TaxMode, CalculationID, SortNo, ActiveStatus) VALUES (1,'GST',2,1,1), (2,'VAT',1,2,1), (3,'NONE',0,3,1), (4,'EXPORT',0,4,1)
INSERT INTO tblTaxClass (TaxClassID, TaxName, VAT, CGSTTaxPer, SGSTTaxPer, IGSTTaxPer, CessPer, CompCessQty, FloodCessPer, ExciseDutyPer, blnCessOntax, RateInclusive, RateInclusivePurchase, ActiveStatus)
 VALUES (1,'GST 0%',0,0,0,0,0,0,0,0,0,0,0,1), (2,'GST 5%',5,2.5,2.5,5,0,0,0,0,0,0,0,1)
INSERT INTO tblHSNCode (HSNID, HSNCODE, HSNDECRIPTION, HSNCodeUnique, TaxClassID, NoofTaxClass, StockOrService, blnSlabSystem, slabtaxString, DEMOHSNID) VALUES (1,'0000','DEFAULT','0000',1,1,'Stock',0,'',0),
 (-1,'NOT APPLICABLE','','NOT APPLICABLE',1,0,'Service',0,'',0)
INSERT INTO tblHSNCodeDetail (HSNID, TaxClassID, TaxClass, BlnEffectiveDate, EffectiveDate, blnSlabSystem, slabtaxString) VALUES (1,1,'GST 0%',0,'01-Apr-2017',0,'')
INSERT INTO tblPriceList (PLID, PriceList, PriceListName, ActiveStatus) VALUES (1,'SRate1','SRate1',1), (2,'SRate2','SRate2',1), (3,'SRate3','SRate3',1), (4,'SRate4','SRate4',1), (5,'SRate5','SRate5',1), (6,'MRP','MRP',1)
-- The options the login takes when their row is missing, so that Application Settings shows and saves them back.
INSERT INTO tblAppSettings (KeyName, valueName) VALUES ('TaxAndDutiesSettings','GST'), ('MajorCurrency','Rupees'), ('MinorCurrency','Paise'),
 ('Language','English'), ('AlternateLanguage','English'), ('CurrencyDecimals','2'), ('QtyDecimalFormat','2')
INSERT INTO tblCountry (CountryID, Country) VALUES (0,'India')
-- The currencies the Currency Exchange window offers (the six of the Currency master and the cash desk).
INSERT INTO tblCurrency (CurrencyID, FormalName, CurrencySymbol) VALUES (1,'USD','USD'), (2,'SAR','SAR'), (3,'BHD','BHD'), (4,'AED','AED'), (5,'KWD','KWD'), (6,'OMR','OMR')
INSERT INTO tblStates (StateId, StateCode, State, StateType, Country, CountryID) VALUES
 (1,'01','Jammu and Kashmir','UT','India',0), (2,'02','Himachal Pradesh','State','India',0), (3,'03','Punjab','State','India',0), (4,'04','Chandigarh','UT','India',0),
 (5,'05','Uttarakhand','State','India',0), (6,'06','Haryana','State','India',0), (7,'07','Delhi','UT','India',0), (8,'08','Rajasthan','State','India',0),
 (9,'09','Uttar Pradesh','State','India',0), (10,'10','Bihar','State','India',0), (11,'11','Sikkim','State','India',0), (12,'12','Arunachal Pradesh','State','India',0),
 (13,'13','Nagaland','State','India',0), (14,'14','Manipur','State','India',0), (15,'15','Mizoram','State','India',0), (16,'16','Tripura','State','India',0),
 (17,'17','Meghalaya','State','India',0), (18,'18','Assam','State','India',0), (19,'19','West Bengal','State','India',0), (20,'20','Jharkhand','State','India',0),
 (21,'21','Odisha','State','India',0), (22,'22','Chhattisgarh','State','India',0), (23,'23','Madhya Pradesh','State','India',0), (24,'24','Gujarat','State','India',0),
 (26,'26','Dadra and Nagar Haveli and Daman and Diu','UT','India',0), (27,'27','Maharashtra','State','India',0), (29,'29','Karnataka','State','India',0),
 (30,'30','Goa','State','India',0), (31,'31','Lakshadweep','UT','India',0), (32,'32','Kerala','State','India',0), (33,'33','Tamil Nadu','State','India',0),
 (34,'34','Puducherry','UT','India',0), (35,'35','Andaman and Nicobar Islands','UT','India',0), (36,'36','Telangana','State','India',0),
 (37,'37','Andhra Pradesh','State','India',0), (38,'38','Ladakh','UT','India',0), (97,'97','Other Territory','UT','India',0)
INSERT INTO tblCompanyMaster (CompanyId, CompanyName, CompanyCode, Address, City, StateOrProvince, PostalCode, Country, PhoneNumber, MobileNumber, FaxNumber, Email_id, cst, kgst, RegNo, ContactPersonName, ContactPersonUnicodeName, FystartDate, FyEndDate)
 VALUES (1,'IBizNexeraDemo','IBizNexeraDemo','','','Kerala','','India','','','','','','','','','','01-Apr-2026','31-Mar-2027')
INSERT INTO tblUserGroupMaster (ID, GroupName) VALUES (1,'ADMINISTRATOR')
-- PWD '' is the stored form frmChangePassword reads as the default password "admin".
INSERT INTO tblUserMaster (UserID, UserName, Pwd, GroupID, Status, changepwdonlogon, CostCentre, HintQuestion, HintAnswer, WorkingDays, SelectedCCID, userledgerID, ActiveCounterID,
 OrderVchtypeIDs, SalesVchtypeIDs, SalesReturnVchtypeIDs, AccountsVchtypeIDs) VALUES (1,'ADMIN','',1,1,0,'1','','','',0,0,0,'','','','')
GO
-- Voucher types: every parent type the menus and LoadForm open, each its own parent.
INSERT INTO tblVchType (VchTypeID, VchType, ParentID, SortOrder) VALUES
 (1,'Sales',1,1), (2,'Purchase',2,2), (3,'Sales Return',3,3), (4,'Purchase Return',4,4), (5,'Delivery Note',5,5), (6,'Receipt Note',6,6),
 (7,'Receipt',7,7), (8,'Payment',8,8), (9,'Journal',9,9), (10,'Contra',10,10), (14,'Sales Order',14,14), (15,'Purchase Order',15,15),
 (16,'Stock Transfer',16,16), (18,'Quotation',18,18), (20,'Repacking',20,20), (40,'Board Rate',40,40), (41,'Physical Stock',41,41),
 (77,'Offers',77,77), (88,'Batch Shifting',88,88), (89,'Counter Master',89,89), (90,'Order',90,90), (102,'Centralised Cash Counter',102,102),
 (1005,'Opening Stock',1005,1005)
GO
-- Master windows (500-999): the name is the window's LoadForm key, GeneralSettings the features it shows.
INSERT INTO tblVchType (VchTypeID, VchType, ParentID, SortOrder) VALUES
 (501,'AGENT',501,0), (502,'ITEMMASTER',502,0), (503,'EMPLOYEE',503,0), (504,'LEDGER',504,0), (505,'TAXCLASS',505,0), (506,'ACCOUNTGROUP',506,0),
 (507,'COSTCENTRE',507,0), (508,'CURRENCY',508,0), (510,'VOUCHERTYPE',510,0), (511,'EMPLOYEECATEGORY',511,0), (512,'USER',512,0), (513,'USERGROUP',513,0),
 (514,'CATEGORY',514,0), (515,'UNIT',515,0), (516,'HSNCODE',516,0), (517,'PRODUCTGROUP',517,0), (518,'MANUFACTURER',518,0), (519,'CUSTOMER',519,0),
 (520,'SUPPLIER',520,0), (521,'AREA',521,0), (525,'STATE',525,0), (526,'TAXMODE',526,0), (527,'MESSAGINGMASTER',527,0), (528,'GROUPITEM',528,0),
 (529,'DEPARTMENT',529,0)
GO
UPDATE tblVchType SET ActiveStatus = 1, ShortKey = '', EasyKey = '', numberingCode = 0, Prefix = '', Sufix = '', DebitGroupIDs = '', CreditGroupIDs = '',
 ItemClassIDS = '', ItemClassIDS2 = '', PrimaryCCIDS = '', SecondaryCCIDS = '', BlnBillWiseDisc = 1, BlnItemWisePerDisc = 1, BlnItemWiseAmtDisc = 1,
 BlnBillDiscAmtEntry = 0, blnRateDiscount = 0, NegativeBalance = 0, RoundOffBlock = 0, RoundOffMode = 0, DEFMOPID = 0, DEFTAXMODEID = 1, DEFAGENTID = 1,
 DEFPRICELISTID = 1, DEFSALESMANID = 1, DEFPRINTID = 0, DEFPRINTID2 = 0, BLNLOCKMOP = 0, BLNLOCKTAXMODE = 0, BLNLOCKAGENT = 0, BLNLOCKPRICELIST = 0,
 BLNLOCKSALESMAN = 0, BLNLOCKPRINT = 0, BLNLOCKPRINT2 = 0, ColwidthStr = '', gridColor = 'White', gridHeaderColor = 'LightSteelBlue', gridselectedRow = 'LightBlue',
 GridHeaderFont = 'Black', GridBackColor = 'White', GridAlternatCellColor = 'WhiteSmoke', GridCellColor = 'White', GridFontColor = 'Black',
 Windowbackcolor = 'Control', ContrastBackColor = 'White', DefaultCriteria = '', SearchSQL = '', SearchSQLSettings = '', AdvancedSearchSQLEnabled = 0,
 SmartSearchBehavourMode = 0, intEnterKeyBehavourMode = 1, intDefaultFocusColumnID = 1, BlnTouchScreen = 0, StrTouchSetting = '', StrCalculationFields = '',
 CRateCalMethod = 0, MMRPSortOrder = 0, ItemDiscountFrom = 0, BillDiscountFrom = 0, OrderVchTypeIds = '', NoteVchTypeIds = '', QuotationVchTypeIds = '',
 PrintCopies = 1, BlnEnableCustomFormColor = 0, blnMobileVoucher = 0, BlnHideZeroQtyFromVirtuaSearch = 0, returnVchtypeID = 3, GeneralSettings = '',
 CounterOpen = 'Counter Open Ready to Bill', CounterClosed = 'Counter Closed ', CounterBilling = 'HI, Welcome Back Dear . Here is your Invoice summary',
 UserID = 1, SystemName = '', LastUpdateDate = '01-Jan-2000', LastUpdateTime = '00:00:00'
GO
UPDATE tblVchType SET returnVchtypeID = 4 WHERE ParentID IN (2, 4, 6, 15)
UPDATE tblVchType SET SearchSQL = 'select LedgerCode,LedgerName,AccountGroup,CurrentBalance, (cast(LedgerCode as varchar(50)) + cast(LedgerName as varchar(50)) + cast(AccountGroup as varchar(50)) + cast(CurrentBalance as varchar(50))) AS Anywhere,LedgerId from  VwLedgerBalance  order by LedgerCode,LedgerName,AccountGroup,CurrentBalance,LedgerId' WHERE ParentID IN (7, 8, 9, 10)
-- Printing as the voucher type window sets it up: the default print scheme of Sales, Purchase and Receipt is their
-- Windows layout (the Centralised Cash Counter's its DOS one), and they print on save and with F6.
INSERT INTO tblReportXML (ReportName, VchtypeID, isBarcode, ReportData, DesignData, CharWidthSerialNo, BlnShowSerialNo, blnShowDescription) VALUES
 ('Windows',1,0,'','',0,0,0), ('Windows',2,0,'','',0,0,0), ('Windows',7,0,'','',0,0,0), ('DOS',102,2,'','',0,0,0)
UPDATE tblVchType SET DEFPRINTID = (SELECT ReportID FROM tblReportXML r WHERE r.VchtypeID = tblVchType.VchTypeID) WHERE VchTypeID IN (1, 2, 7, 102)
INSERT INTO tblvchtypeGenSettings (VchTypeID, SettingsName, SettingsDescription, BlnEnabled, UserID) VALUES
 (1,'blnprintimmediately','Print Immediately After Save',1,1), (2,'blnprintimmediately','Print Immediately After Save',1,1),
 (7,'blnprintimmediately','Print Immediately After Save',1,1)
-- Their first Windows layouts, as the report designer makes them (the user designs them anew there): the company, the
-- voucher's name, number, date and party; its lines; the bill amount and its words (and a receipt's narration).
UPDATE tblReportXML SET ReportData = '<?xml version="1.0" encoding="utf-8"?><Report xmlns:rd="http://schemas.microsoft.com/SQLServer/reporting/reportdesigner" xmlns="http://schemas.microsoft.com/sqlserver/reporting/2008/01/reportdefinition"><DataSources><DataSource Name="IBizERPDemo36DataSet"><ConnectionProperties><DataProvider>System.Data.DataSet</DataProvider><ConnectString>/* Local Connection */</ConnectString></ConnectionProperties><rd:DataSourceID>49072f4b-846a-4a95-a366-09c58c4a316d</rd:DataSourceID></DataSource></DataSources><DataSets><DataSet Name="DSSales"><Query><DataSourceName>IBizERPDemo36DataSet</DataSourceName><CommandText>/* Local Query */</CommandText></Query><Fields><Field Name="SlNo"><DataField>SlNo</DataField><rd:TypeName>System.Decimal</rd:TypeName></Field><Field Name="HSNcode"><DataField>HSNcode</DataField><rd:TypeName>System.String</rd:TypeName></Field><Field Name="ItemCode"><DataField>ItemCode</DataField><rd:TypeName>System.String</rd:TypeName></Field><Field Name="ItemName"><DataField>ItemName</DataField><rd:TypeName>System.String</rd:TypeName></Field><Field Name="ItemNameUniCode"><DataField>ItemNameUniCode</DataField><rd:TypeName>System.String</rd:TypeName></Field><Field Name="ItemCodeUniCode"><DataField>ItemCodeUniCode</DataField><rd:TypeName>System.String</rd:TypeName></Field><Field Name="BatchCode"><DataField>BatchCode</DataField><rd:TypeName>System.String</rd:TypeName></Field><Field Name="Expiry"><DataField>Expiry</DataField><rd:TypeName>System.DateTime</rd:TypeName></Field><Field Name="Category"><DataField>Category</DataField><rd:TypeName>System.String</rd:TypeName></Field><Field Name="MnfName"><DataField>MnfName</DataField><rd:TypeName>System.String</rd:TypeName></Field><Field Name="Qty"><DataField>Qty</DataField><rd:TypeName>System.Double</rd:TypeName></Field><Field Name="Free"><DataField>Free</DataField><rd:TypeName>System.Double</rd:TypeName></Field><Field Name="Unit"><DataField>Unit</DataField><rd:TypeName>System.String</rd:TypeName></Field><Field Name="Rate"><DataField>Rate</DataField><rd:TypeName>System.Decimal</rd:TypeName></Field><Field Name="TaxPer"><DataField>TaxPer</DataField><rd:TypeName>System.Double</rd:TypeName></Field><Field Name="GrossAmount"><DataField>GrossAmount</DataField><rd:TypeName>System.Decimal</rd:TypeName></Field><Field Name="TaxAmount"><DataField>TaxAmount</DataField><rd:TypeName>System.Decimal</rd:TypeName></Field><Field Name="Discount"><DataField>Discount</DataField><rd:TypeName>System.Decimal</rd:TypeName></Field><Field Name="MRP"><DataField>MRP</DataField><rd:TypeName>System.Double</rd:TypeName></Field><Field Name="ItemDiscountPer"><DataField>ItemDiscountPer</DataField><rd:TypeName>System.Double</rd:TypeName></Field><Field Name="ItemDiscount"><DataField>ItemDiscount</DataField><rd:TypeName>System.Double</rd:TypeName></Field><Field Name="ITaxableAmount"><DataField>ITaxableAmount</DataField><rd:TypeName>System.Decimal</rd:TypeName></Field><Field Name="INetAmount"><DataField>INetAmount</DataField><rd:TypeName>System.Decimal</rd:TypeName></Field><Field Name="CGSTTaxPer"><DataField>CGSTTaxPer</DataField><rd:TypeName>System.Double</rd:TypeName></Field><Field Name="CGSTTaxAmt"><DataField>CGSTTaxAmt</DataField><rd:TypeName>System.Decimal</rd:TypeName></Field><Field Name="SGSTTaxPer"><DataField>SGSTTaxPer</DataField><rd:TypeName>System.Double</rd:TypeName></Field><Field Name="SGSTTaxAmt"><DataField>SGSTTaxAmt</DataField><rd:TypeName>System.Decimal</rd:TypeName></Field><Field Name="IGSTTaxPer"><DataField>IGSTTaxPer</DataField><rd:TypeName>System.Double</rd:TypeName></Field><Field Name="IGSTTaxAmt"><DataField>IGSTTaxAmt</DataField><rd:TypeName>System.Decimal</rd:TypeName></Field><Field Name="iRateDiscPer"><DataField>iRateDiscPer</DataField><rd:TypeName>System.Double</rd:TypeName></Field><Field Name="iRateDiscount"><DataField>iRateDiscount</DataField><rd:TypeName>System.Decimal</rd:TypeName></Field><Field Name="InvID"><DataField>InvID</DataField><rd:TypeName>System.Decimal</rd:TypeName></Field></Fields><rd:DataSetInfo><rd:DataSetName>IBizERPDemo36DataSet</rd:DataSetName><rd:SchemaPath>C:\DCSData\IBizERPDemo36DataSet.xsd</rd:SchemaPath><rd:TableName>SalesItem</rd:TableName><rd:TableAdapterName>SalesItemTableAdapter</rd:TableAdapterName></rd:DataSetInfo></DataSet></DataSets><Body><ReportItems><Tablix Name="tblItems"><TablixBody><TablixColumns><TablixColumn><Width>30pt</Width></TablixColumn><TablixColumn><Width>187.5pt</Width></TablixColumn><TablixColumn><Width>45pt</Width></TablixColumn><TablixColumn><Width>60pt</Width></TablixColumn><TablixColumn><Width>75pt</Width></TablixColumn></TablixColumns><TablixRows><TablixRow><Height>12.24pt</Height><TablixCells><TablixCell><CellContents><Textbox Name="cap_SlNo"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>SlNo</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>10pt</FontSize><Color>#000000</Color></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox></CellContents></TablixCell><TablixCell><CellContents><Textbox Name="cap_ItemName"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>ItemName</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>10pt</FontSize><Color>#000000</Color></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox></CellContents></TablixCell><TablixCell><CellContents><Textbox Name="cap_Qty"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>Qty</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>10pt</FontSize><Color>#000000</Color></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox></CellContents></TablixCell><TablixCell><CellContents><Textbox Name="cap_Rate"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>Rate</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>10pt</FontSize><Color>#000000</Color></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox></CellContents></TablixCell><TablixCell><CellContents><Textbox Name="cap_INetAmount"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>INetAmount</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>10pt</FontSize><Color>#000000</Color></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox></CellContents></TablixCell></TablixCells></TablixRow><TablixRow><Height>12.24pt</Height><TablixCells><TablixCell><CellContents><Textbox Name="fld_SlNo"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>=Fields!SlNo.Value</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>9.75pt</FontSize><Color>#000000</Color></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox></CellContents></TablixCell><TablixCell><CellContents><Textbox Name="fld_ItemName"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>=Fields!ItemName.Value</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>9.75pt</FontSize><Color>#000000</Color></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox></CellContents></TablixCell><TablixCell><CellContents><Textbox Name="fld_Qty"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>=Fields!Qty.Value</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>9.75pt</FontSize><Color>#000000</Color></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox></CellContents></TablixCell><TablixCell><CellContents><Textbox Name="fld_Rate"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>=Fields!Rate.Value</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>9.75pt</FontSize><Color>#000000</Color></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox></CellContents></TablixCell><TablixCell><CellContents><Textbox Name="fld_INetAmount"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>=Fields!INetAmount.Value</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>9.75pt</FontSize><Color>#000000</Color></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox></CellContents></TablixCell></TablixCells></TablixRow></TablixRows></TablixBody><TablixColumnHierarchy><TablixMembers><TablixMember /><TablixMember /><TablixMember /><TablixMember /><TablixMember /></TablixMembers></TablixColumnHierarchy><TablixRowHierarchy><TablixMembers><TablixMember><KeepWithGroup>After</KeepWithGroup></TablixMember><TablixMember><Group Name="Details" /></TablixMember></TablixMembers></TablixRowHierarchy><DataSetName>DSSales</DataSetName><Top>0pt</Top><Left>3.75pt</Left><Height>24.48pt</Height><Width>397.5pt</Width><Style /></Tablix></ReportItems><Height>30pt</Height><Style /></Body><ReportParameters><ReportParameter Name="CompanyName"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value> </Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>CompanyName</Prompt></ReportParameter><ReportParameter Name="CompanyAddress"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value> </Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>CompanyAddress</Prompt></ReportParameter><ReportParameter Name="ReportName"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>Windows</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>ReportName</Prompt></ReportParameter><ReportParameter Name="ReportCriteria"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>Kollam to Calicut</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>ReportCriteria</Prompt></ReportParameter><ReportParameter Name="Party"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>Party</Prompt></ReportParameter><ReportParameter Name="GStType"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>GStType</Prompt></ReportParameter><ReportParameter Name="PartyCode"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>PartyCode</Prompt></ReportParameter><ReportParameter Name="MobileNo"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>MobileNo</Prompt></ReportParameter><ReportParameter Name="email"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>email</Prompt></ReportParameter><ReportParameter Name="PartyAddress"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>PartyAddress</Prompt></ReportParameter><ReportParameter Name="PARTYGSTIN"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>PARTYGSTIN</Prompt></ReportParameter><ReportParameter Name="StateCode"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>StateCode</Prompt></ReportParameter><ReportParameter Name="StateName"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>StateName</Prompt></ReportParameter><ReportParameter Name="BillType"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>BillType</Prompt></ReportParameter><ReportParameter Name="PriceList"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>PriceList</Prompt></ReportParameter><ReportParameter Name="Costcentre"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>Costcentre</Prompt></ReportParameter><ReportParameter Name="AGENT"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>AGENT</Prompt></ReportParameter><ReportParameter Name="InvNo"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>InvNo</Prompt></ReportParameter><ReportParameter Name="InvNoBarcodeH"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>InvNoBarcodeH</Prompt></ReportParameter><ReportParameter Name="InvNoBarcodeF"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>InvNoBarcodeF</Prompt></ReportParameter><ReportParameter Name="InvDate"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>InvDate</Prompt></ReportParameter><ReportParameter Name="BillTime"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>BillTime</Prompt></ReportParameter><ReportParameter Name="MOP"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>MOP</Prompt></ReportParameter><ReportParameter Name="Taxmode"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>Taxmode</Prompt></ReportParameter><ReportParameter Name="SalesMan"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>SalesMan</Prompt></ReportParameter><ReportParameter Name="QtyTotal"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>QtyTotal</Prompt></ReportParameter><ReportParameter Name="GrossAmt"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>GrossAmt</Prompt></ReportParameter><ReportParameter Name="ItemDiscountTotal"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>ItemDiscountTotal</Prompt></ReportParameter><ReportParameter Name="TaxAmt"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>TaxAmt</Prompt></ReportParameter><ReportParameter Name="Taxable"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>Taxable</Prompt></ReportParameter><ReportParameter Name="NonTaxable"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>NonTaxable</Prompt></ReportParameter><ReportParameter Name="CGSTTotal"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>CGSTTotal</Prompt></ReportParameter><ReportParameter Name="SGSTTotal"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>SGSTTotal</Prompt></ReportParameter><ReportParameter Name="IGSTTotal"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>IGSTTotal</Prompt></ReportParameter><ReportParameter Name="FloodCessTot"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>FloodCessTot</Prompt></ReportParameter><ReportParameter Name="NetAmount"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>NetAmount</Prompt></ReportParameter><ReportParameter Name="OtherExpense"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>OtherExpense</Prompt></ReportParameter><ReportParameter Name="UserNarration"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>UserNarration</Prompt></ReportParameter><ReportParameter Name="DiscPer"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>DiscPer</Prompt></ReportParameter><ReportParameter Name="Discount"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>Discount</Prompt></ReportParameter><ReportParameter Name="CashDiscount"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>CashDiscount</Prompt></ReportParameter><ReportParameter Name="RoundOFF"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>RoundOFF</Prompt></ReportParameter><ReportParameter Name="EffectiveDate"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>EffectiveDate</Prompt></ReportParameter><ReportParameter Name="RefNo"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>RefNo</Prompt></ReportParameter><ReportParameter Name="BillAmt"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>BillAmt</Prompt></ReportParameter><ReportParameter Name="ReturnAmt"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>ReturnAmt</Prompt></ReportParameter><ReportParameter Name="DeliveryDetails"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>DeliveryDetails</Prompt></ReportParameter><ReportParameter Name="DespatchDetails"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>DespatchDetails</Prompt></ReportParameter><ReportParameter Name="termsOfDelivery"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>termsOfDelivery</Prompt></ReportParameter><ReportParameter Name="Outstanding"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>Outstanding</Prompt></ReportParameter><ReportParameter Name="CustomerPoints"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>CustomerPoints</Prompt></ReportParameter><ReportParameter Name="UserName"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>UserName</Prompt></ReportParameter><ReportParameter Name="SlNoTot"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>SlNoTot</Prompt></ReportParameter><ReportParameter Name="Savings"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>Savings</Prompt></ReportParameter><ReportParameter Name="CardAmount"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>CardAmount</Prompt></ReportParameter><ReportParameter Name="CardNotes"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>CardNotes</Prompt></ReportParameter><ReportParameter Name="CreditAmount"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>CreditAmount</Prompt></ReportParameter><ReportParameter Name="BankTransferAmount"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>BankTransferAmount</Prompt></ReportParameter><ReportParameter Name="ChequeAmount"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>ChequeAmount</Prompt></ReportParameter><ReportParameter Name="WalletsAmount"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>WalletsAmount</Prompt></ReportParameter><ReportParameter Name="Cash"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>Cash</Prompt></ReportParameter><ReportParameter Name="BalanceAmount"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>BalanceAmount</Prompt></ReportParameter><ReportParameter Name="TaxSplit"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>TaxSplit</Prompt></ReportParameter><ReportParameter Name="PrintCopy"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>PrintCopy</Prompt></ReportParameter><ReportParameter Name="InWords"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>InWords</Prompt></ReportParameter></ReportParameters><Width>7in</Width><Page><PageHeader><Height>135pt</Height><PrintOnFirstPage>true</PrintOnFirstPage><PrintOnLastPage>true</PrintOnLastPage><ReportItems><Textbox Name="txtHeaderCompanyName"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>=Parameters!CompanyName.Value</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>9.75pt</FontSize><Color>#000000</Color></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Top>0pt</Top><Left>0pt</Left><Height>12pt</Height><Width>300pt</Width><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox><Textbox Name="txtHeaderReportName"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>=Parameters!ReportName.Value</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>9.75pt</FontSize><Color>#000000</Color></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Top>15pt</Top><Left>0pt</Left><Height>12pt</Height><Width>150pt</Width><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox><Textbox Name="txtHeaderInvDate"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>=Parameters!InvDate.Value</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>9.75pt</FontSize><Color>#000000</Color></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Top>30pt</Top><Left>150pt</Left><Height>12pt</Height><Width>112.5pt</Width><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox><Textbox Name="txtHeaderInvNo"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>=Parameters!InvNo.Value</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>9.75pt</FontSize><Color>#000000</Color></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Top>30pt</Top><Left>0pt</Left><Height>12pt</Height><Width>112.5pt</Width><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox><Textbox Name="txtHeaderParty"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>=Parameters!Party.Value</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>9.75pt</FontSize><Color>#000000</Color></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Top>45pt</Top><Left>0pt</Left><Height>12pt</Height><Width>300pt</Width><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox></ReportItems><Style /></PageHeader><PageFooter><Height>108pt</Height><PrintOnFirstPage>true</PrintOnFirstPage><PrintOnLastPage>true</PrintOnLastPage><ReportItems><Textbox Name="txtFooterBillAmt"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>=Parameters!BillAmt.Value</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>9.75pt</FontSize><Color>#000000</Color></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Top>0pt</Top><Left>0pt</Left><Height>12pt</Height><Width>112.5pt</Width><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox><Textbox Name="txtFooterInWords"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>=Parameters!InWords.Value</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>9.75pt</FontSize><Color>#000000</Color></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Top>15pt</Top><Left>0pt</Left><Height>12pt</Height><Width>375pt</Width><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox><Textbox Name="txtPoweredBy"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>Powered by www.ZensaNo.example</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>6pt</FontSize><Color>#000000</Color><FontStyle>Italic</FontStyle></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Top>94.5pt</Top><Left>0pt</Left><Height>12.75pt</Height><Width>101.25pt</Width><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox></ReportItems><Style /></PageFooter><PageHeight>11in</PageHeight><PageWidth>8in</PageWidth><LeftMargin>0.5in</LeftMargin><RightMargin>0.5in</RightMargin><TopMargin>0.5in</TopMargin><BottomMargin>0.5in</BottomMargin><Style /></Page><rd:ReportUnitType>Inch</rd:ReportUnitType><rd:ReportID>a52234b8-7569-42c4-9a15-1b19be3c1bb3</rd:ReportID></Report>' WHERE VchtypeID IN (1, 2) AND ReportName = 'Windows'
UPDATE tblReportXML SET ReportData = '<?xml version="1.0" encoding="utf-8"?><Report xmlns:rd="http://schemas.microsoft.com/SQLServer/reporting/reportdesigner" xmlns="http://schemas.microsoft.com/sqlserver/reporting/2008/01/reportdefinition"><DataSources><DataSource Name="IBizERPDemo36DataSet"><ConnectionProperties><DataProvider>System.Data.DataSet</DataProvider><ConnectString>/* Local Connection */</ConnectString></ConnectionProperties><rd:DataSourceID>49072f4b-846a-4a95-a366-09c58c4a316d</rd:DataSourceID></DataSource></DataSources><DataSets><DataSet Name="DSSales"><Query><DataSourceName>IBizERPDemo36DataSet</DataSourceName><CommandText>/* Local Query */</CommandText></Query><Fields><Field Name="SlNo"><DataField>SlNo</DataField><rd:TypeName>System.Decimal</rd:TypeName></Field><Field Name="LAliasName"><DataField>LAliasName</DataField><rd:TypeName>System.String</rd:TypeName></Field><Field Name="LName"><DataField>LName</DataField><rd:TypeName>System.String</rd:TypeName></Field><Field Name="Qty"><DataField>Qty</DataField><rd:TypeName>System.Double</rd:TypeName></Field><Field Name="Amount"><DataField>Amount</DataField><rd:TypeName>System.Double</rd:TypeName></Field><Field Name="TaxPer"><DataField>TaxPer</DataField><rd:TypeName>System.Double</rd:TypeName></Field><Field Name="TaxAmount"><DataField>TaxAmount</DataField><rd:TypeName>System.Double</rd:TypeName></Field><Field Name="ITaxableAmount"><DataField>ITaxableAmount</DataField><rd:TypeName>System.Double</rd:TypeName></Field><Field Name="INetAmount"><DataField>INetAmount</DataField><rd:TypeName>System.Double</rd:TypeName></Field><Field Name="CGSTTaxPer"><DataField>CGSTTaxPer</DataField><rd:TypeName>System.Double</rd:TypeName></Field><Field Name="CGSTTaxAmt"><DataField>CGSTTaxAmt</DataField><rd:TypeName>System.Double</rd:TypeName></Field><Field Name="SGSTTaxPer"><DataField>SGSTTaxPer</DataField><rd:TypeName>System.Double</rd:TypeName></Field><Field Name="SGSTTaxAmt"><DataField>SGSTTaxAmt</DataField><rd:TypeName>System.Double</rd:TypeName></Field><Field Name="IGSTTaxPer"><DataField>IGSTTaxPer</DataField><rd:TypeName>System.Double</rd:TypeName></Field><Field Name="IGSTTaxAmt"><DataField>IGSTTaxAmt</DataField><rd:TypeName>System.Double</rd:TypeName></Field><Field Name="Discount"><DataField>Discount</DataField><rd:TypeName>System.Int32</rd:TypeName></Field></Fields><rd:DataSetInfo><rd:DataSetName>IBizERPDemo36DataSet</rd:DataSetName><rd:SchemaPath>C:\DCSData\IBizERPDemo36DataSet.xsd</rd:SchemaPath><rd:TableName>SalesItem</rd:TableName><rd:TableAdapterName>SalesItemTableAdapter</rd:TableAdapterName></rd:DataSetInfo></DataSet></DataSets><Body><ReportItems><Tablix Name="tblItems"><TablixBody><TablixColumns><TablixColumn><Width>30pt</Width></TablixColumn><TablixColumn><Width>225pt</Width></TablixColumn><TablixColumn><Width>75pt</Width></TablixColumn></TablixColumns><TablixRows><TablixRow><Height>12.24pt</Height><TablixCells><TablixCell><CellContents><Textbox Name="cap_SlNo"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>SlNo</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>10pt</FontSize><Color>#000000</Color></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox></CellContents></TablixCell><TablixCell><CellContents><Textbox Name="cap_LName"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>LName</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>10pt</FontSize><Color>#000000</Color></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox></CellContents></TablixCell><TablixCell><CellContents><Textbox Name="cap_Amount"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>Amount</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>10pt</FontSize><Color>#000000</Color></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox></CellContents></TablixCell></TablixCells></TablixRow><TablixRow><Height>12.24pt</Height><TablixCells><TablixCell><CellContents><Textbox Name="fld_SlNo"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>=Fields!SlNo.Value</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>9.75pt</FontSize><Color>#000000</Color></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox></CellContents></TablixCell><TablixCell><CellContents><Textbox Name="fld_LName"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>=Fields!LName.Value</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>9.75pt</FontSize><Color>#000000</Color></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox></CellContents></TablixCell><TablixCell><CellContents><Textbox Name="fld_Amount"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>=Fields!Amount.Value</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>9.75pt</FontSize><Color>#000000</Color></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox></CellContents></TablixCell></TablixCells></TablixRow></TablixRows></TablixBody><TablixColumnHierarchy><TablixMembers><TablixMember /><TablixMember /><TablixMember /></TablixMembers></TablixColumnHierarchy><TablixRowHierarchy><TablixMembers><TablixMember><KeepWithGroup>After</KeepWithGroup></TablixMember><TablixMember><Group Name="Details" /></TablixMember></TablixMembers></TablixRowHierarchy><DataSetName>DSSales</DataSetName><Top>0pt</Top><Left>3.75pt</Left><Height>24.48pt</Height><Width>330pt</Width><Style /></Tablix></ReportItems><Height>30pt</Height><Style /></Body><ReportParameters><ReportParameter Name="CompanyName"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value> </Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>CompanyName</Prompt></ReportParameter><ReportParameter Name="CompanyAddress"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value> </Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>CompanyAddress</Prompt></ReportParameter><ReportParameter Name="ReportName"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>Windows</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>ReportName</Prompt></ReportParameter><ReportParameter Name="ReportCriteria"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>Kollam to Calicut</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>ReportCriteria</Prompt></ReportParameter><ReportParameter Name="Party"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>Party</Prompt></ReportParameter><ReportParameter Name="GStType"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>GStType</Prompt></ReportParameter><ReportParameter Name="PartyCode"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>PartyCode</Prompt></ReportParameter><ReportParameter Name="MobileNo"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>MobileNo</Prompt></ReportParameter><ReportParameter Name="email"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>email</Prompt></ReportParameter><ReportParameter Name="PartyAddress"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>PartyAddress</Prompt></ReportParameter><ReportParameter Name="PARTYGSTIN"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>PARTYGSTIN</Prompt></ReportParameter><ReportParameter Name="StateCode"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>StateCode</Prompt></ReportParameter><ReportParameter Name="BillType"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>BillType</Prompt></ReportParameter><ReportParameter Name="Costcentre"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>Costcentre</Prompt></ReportParameter><ReportParameter Name="LedgerName"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>LedgerName</Prompt></ReportParameter><ReportParameter Name="LedgerCode"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>LedgerCode</Prompt></ReportParameter><ReportParameter Name="ChequeNumber"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>ChequeNumber</Prompt></ReportParameter><ReportParameter Name="IssuingBank"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>IssuingBank</Prompt></ReportParameter><ReportParameter Name="InvNo"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>InvNo</Prompt></ReportParameter><ReportParameter Name="InvDate"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>InvDate</Prompt></ReportParameter><ReportParameter Name="BillTime"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>BillTime</Prompt></ReportParameter><ReportParameter Name="Taxmode"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>Taxmode</Prompt></ReportParameter><ReportParameter Name="SalesMan"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>SalesMan</Prompt></ReportParameter><ReportParameter Name="QtyTotal"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>QtyTotal</Prompt></ReportParameter><ReportParameter Name="GrossAmt"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>GrossAmt</Prompt></ReportParameter><ReportParameter Name="ItemDiscountTotal"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>ItemDiscountTotal</Prompt></ReportParameter><ReportParameter Name="TaxAmt"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>TaxAmt</Prompt></ReportParameter><ReportParameter Name="Taxable"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>Taxable</Prompt></ReportParameter><ReportParameter Name="NonTaxable"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>NonTaxable</Prompt></ReportParameter><ReportParameter Name="CGSTTotal"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>CGSTTotal</Prompt></ReportParameter><ReportParameter Name="SGSTTotal"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>SGSTTotal</Prompt></ReportParameter><ReportParameter Name="IGSTTotal"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>IGSTTotal</Prompt></ReportParameter><ReportParameter Name="NetAmount"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>NetAmount</Prompt></ReportParameter><ReportParameter Name="OtherExpense"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>OtherExpense</Prompt></ReportParameter><ReportParameter Name="UserNarration"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>UserNarration</Prompt></ReportParameter><ReportParameter Name="DiscPer"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>DiscPer</Prompt></ReportParameter><ReportParameter Name="Discount"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>Discount</Prompt></ReportParameter><ReportParameter Name="CashDiscount"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>CashDiscount</Prompt></ReportParameter><ReportParameter Name="RoundOFF"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>RoundOFF</Prompt></ReportParameter><ReportParameter Name="EffectiveDate"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>EffectiveDate</Prompt></ReportParameter><ReportParameter Name="RefNo"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>RefNo</Prompt></ReportParameter><ReportParameter Name="BillAmt"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>BillAmt</Prompt></ReportParameter><ReportParameter Name="Outstanding"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>Outstanding</Prompt></ReportParameter><ReportParameter Name="SlNoTot"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>SlNoTot</Prompt></ReportParameter><ReportParameter Name="Savings"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>Savings</Prompt></ReportParameter><ReportParameter Name="CardAmount"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>CardAmount</Prompt></ReportParameter><ReportParameter Name="CardNotes"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>CardNotes</Prompt></ReportParameter><ReportParameter Name="CreditAmount"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>CreditAmount</Prompt></ReportParameter><ReportParameter Name="BankTransferAmount"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>BankTransferAmount</Prompt></ReportParameter><ReportParameter Name="ChequeAmount"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>ChequeAmount</Prompt></ReportParameter><ReportParameter Name="WalletsAmount"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>WalletsAmount</Prompt></ReportParameter><ReportParameter Name="Cash"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>Cash</Prompt></ReportParameter><ReportParameter Name="BalanceAmount"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>BalanceAmount</Prompt></ReportParameter><ReportParameter Name="TaxSplit"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>TaxSplit</Prompt></ReportParameter><ReportParameter Name="UserName"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>UserName</Prompt></ReportParameter><ReportParameter Name="InWords"><DataType>String</DataType><Nullable>true</Nullable><DefaultValue><Values><Value>=Nothing</Value></Values></DefaultValue><AllowBlank>true</AllowBlank><Prompt>InWords</Prompt></ReportParameter></ReportParameters><Width>7in</Width><Page><PageHeader><Height>135pt</Height><PrintOnFirstPage>true</PrintOnFirstPage><PrintOnLastPage>true</PrintOnLastPage><ReportItems><Textbox Name="txtHeaderCompanyName"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>=Parameters!CompanyName.Value</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>9.75pt</FontSize><Color>#000000</Color></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Top>0pt</Top><Left>0pt</Left><Height>12pt</Height><Width>300pt</Width><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox><Textbox Name="txtHeaderReportName"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>=Parameters!ReportName.Value</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>9.75pt</FontSize><Color>#000000</Color></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Top>15pt</Top><Left>0pt</Left><Height>12pt</Height><Width>150pt</Width><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox><Textbox Name="txtHeaderInvDate"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>=Parameters!InvDate.Value</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>9.75pt</FontSize><Color>#000000</Color></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Top>30pt</Top><Left>150pt</Left><Height>12pt</Height><Width>112.5pt</Width><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox><Textbox Name="txtHeaderInvNo"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>=Parameters!InvNo.Value</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>9.75pt</FontSize><Color>#000000</Color></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Top>30pt</Top><Left>0pt</Left><Height>12pt</Height><Width>112.5pt</Width><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox></ReportItems><Style /></PageHeader><PageFooter><Height>108pt</Height><PrintOnFirstPage>true</PrintOnFirstPage><PrintOnLastPage>true</PrintOnLastPage><ReportItems><Textbox Name="txtFooterBillAmt"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>=Parameters!BillAmt.Value</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>9.75pt</FontSize><Color>#000000</Color></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Top>0pt</Top><Left>0pt</Left><Height>12pt</Height><Width>112.5pt</Width><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox><Textbox Name="txtFooterInWords"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>=Parameters!InWords.Value</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>9.75pt</FontSize><Color>#000000</Color></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Top>15pt</Top><Left>0pt</Left><Height>12pt</Height><Width>375pt</Width><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox><Textbox Name="txtFooterUserNarration"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>=Parameters!UserNarration.Value</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>9.75pt</FontSize><Color>#000000</Color></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Top>30pt</Top><Left>0pt</Left><Height>12pt</Height><Width>300pt</Width><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox><Textbox Name="txtPoweredBy"><CanGrow>true</CanGrow><KeepTogether>true</KeepTogether><Paragraphs><Paragraph><TextRuns><TextRun><Value>Powered by www.ZensaNo.example</Value><Style><FontFamily>DejaVu Sans</FontFamily><FontSize>6pt</FontSize><Color>#000000</Color><FontStyle>Italic</FontStyle></Style></TextRun></TextRuns><Style><TextAlign>Left</TextAlign></Style></Paragraph></Paragraphs><Top>94.5pt</Top><Left>0pt</Left><Height>12.75pt</Height><Width>101.25pt</Width><Style><PaddingLeft>2pt</PaddingLeft><PaddingRight>2pt</PaddingRight></Style></Textbox></ReportItems><Style /></PageFooter><PageHeight>11in</PageHeight><PageWidth>8in</PageWidth><LeftMargin>0.5in</LeftMargin><RightMargin>0.5in</RightMargin><TopMargin>0.5in</TopMargin><BottomMargin>0.5in</BottomMargin><Style /></Page><rd:ReportUnitType>Inch</rd:ReportUnitType><rd:ReportID>a52234b8-7569-42c4-9a15-1b19be3c1bb3</rd:ReportID></Report>' WHERE VchtypeID = 7 AND ReportName = 'Windows'
-- The repacking window sizes (and shows) its grid columns from these widths, as the voucher type window saves them.
UPDATE tblVchType SET ColwidthStr = '150;150;100;75;0;0;75;75;75;75;75;0;0;0;0;0;0;0;0;0;0;0;75' WHERE ParentID IN (20, 41)
-- The account vouchers' line grid: SlNo, ledger code and name, qty, amount, the tax columns (hidden) and net amount.
UPDATE tblVchType SET ColwidthStr = '0;150;150;75;100;0;0;0;0;0;0;100' WHERE ParentID IN (7, 8, 9, 10)
UPDATE tblVchType SET GeneralSettings = 'blnmanufacturer,blnCategory,blnDepartment,blnProductGroup,blnunit,blnUnicodeItemcode,blnUnicodeItemName,blnProductDescription,blnProductType,blnROL,blnPartNumber,blnUAC,blnNotes,blnImage,blnMinimumqty,blnMaximumqty,blnMinimumRate,blnMaximumRate,blnRack,blnAgentCommission,blnAdditionalCharge,blnNormalItemSingleBarcode,blnBoardRateProductSingleBarcode,blnBatchWithSingleMRP,blnBatchWithMultiMRP,blnBatchWithMultiMRP&Expiry' WHERE VchTypeID = 502
UPDATE tblVchType SET GeneralSettings = 'blnShowAddress,blnShowDesignation,blnShowPhone,blnShowPassword,blnShowEnrollNo,blnShowCategory,blnShowStaffLedger,blnShowPensionAc,blnShowInsuranceCompany,blnShowInsurancePolicyNo,blnShowInsuranceMonthlyAmount,blnShowGroupInsuranceScheduleNo,blnShowGPFAcNo,blnShowGSLIAccNo,blnShowDateofJoin,blnShowDateofBirth,blnShowInsuranceMaturity,blnShowDateofPromotion,blnShowDateofIncrement,blnShowDateofRetirement,blnShowSalaryPerMonth,blnShowPermisibleHolidays,blnShowSortID,blnShowEmployeeLedger,blnShowTargetAmount,blnShowIncentivePercentage,blnShowCommisionPercentage,blnShowcommisionAmount,blnShowQualification,blnShowNOofFamilyMembers,blnShowFather,blnShowBloodGroup,blnShowPanCard,blnShowDrivingLicenceNo,blnShowPassportNo,blnShowmaritalStatus,blnShowSex,blnShowNominee,blnShowSpouse,blnShowSpouseEmployed,blnShowOwnerofResidence,blnShowBankAccNo,blnShowDrivinglicenceExp,blnShowPassportExpiry,blnShowImage' WHERE VchTypeID = 503
UPDATE tblVchType SET GeneralSettings = 'blnUnicodeName,blnUnicodeAliasName,blnAccountGroupTree,blnAccountGroupList,blnShowBillWiseDiscount,blnShowBankLedger,blnShowWalletLedger,blnShowCouponLedger,blnShowTransCommission,blnShowOpeningBalance,blnShowOpeningType,blnShowAddress,blnShowEmail,blnShowMobileNumber,blnShowLandPhone,blnShowTaxRegistrationNo,blnShowDateofBirth,blnShowCreditDays,blnShowCreditAmount,blnShowCustomerCard,blnShowDiscountOnBill,blnShowTDSPercentage,blnShowSMSScheme,blnShowSendWelcomeSMS,blnShowLedgerNameUnicode,blnShowAliasNameUnicode,blnShowContactPerson,blnShowBankAccount,blnShowDrivingLicence,blnHSNCODE' WHERE VchTypeID = 504
GO
-- The sales lines (invoice out, return in, by blnQtyIN) keep their stock history as the purchase lines do; a quotation's
-- lines (blnQtyIN True, -1) move no stock.
CREATE TRIGGER Trg_SalesItemHistory ON tblSalesItem FOR INSERT, UPDATE, DELETE AS
BEGIN
 SET NOCOUNT ON
 DELETE FROM tblItemHistory WHERE EXISTS (SELECT 1 FROM deleted d INNER JOIN tblSales m ON m.InvId = d.invid
  WHERE tblItemHistory.UniqueID = d.Id AND tblItemHistory.RefId = d.invid AND tblItemHistory.VchTypeID = m.VchTypeID)
 INSERT INTO tblItemHistory (ID, RefId, Slno, UniqueID, ItemID, VchTypeID, Vchtype, VchDate, CCID, GodownID, BatchCode, BatchUnique,
  basebatchunique, stockgroupid, Expiry, MRP, Prate, Srate, Crate, BaseBatchCrate, QtyIN, QtyOut, PieceQtyIn, PieceQtyOut,
  TotalPieceQtyIn, TotalPieceQtyOut, blncancel)
 SELECT (SELECT ISNULL(MAX(ID), 0) FROM tblItemHistory) + ROW_NUMBER() OVER (ORDER BY x.Id), x.invid, x.SlNo, x.Id, x.ItemId, x.VchTypeID,
  x.VchType, x.InvDate, x.HisCCID, 0, x.BatchCode, x.BatchUnique, x.BaseBatch, x.GroupID, x.Expiry, x.MRP, x.Prate, x.Rate, x.CRate, x.BaseCRate,
  x.QIn, x.QOut, x.QIn * x.Factor, x.QOut * x.Factor, x.QIn * x.Factor, x.QOut * x.Factor, 0
 FROM (SELECT i.*, m.VchTypeID, v.VchType, m.InvDate, m.CCID AS HisCCID, ISNULL(b.BatchUnique, i.BatchUnique) AS BaseBatch, s.itemStockGroupId AS GroupID,
   CASE WHEN i.blnQtyIN = 1 THEN i.Qty + ISNULL(i.Free, 0) ELSE 0 END AS QIn, CASE WHEN i.blnQtyIN = 1 THEN 0 ELSE i.Qty + ISNULL(i.Free, 0) END AS QOut,
   CASE s.UnitID WHEN 1 THEN ISNULL(NULLIF(b.Unit2Conv, 0), 1) * ISNULL(NULLIF(b.Unit1Conv, 0), 1)
    WHEN 2 THEN ISNULL(NULLIF(b.Unit3Conv, 0), 1) * ISNULL(NULLIF(b.Unit2Conv, 0), 1) * ISNULL(NULLIF(b.Unit1Conv, 0), 1) ELSE 1 END AS Factor
  FROM inserted i INNER JOIN tblSales m ON m.InvId = i.invid LEFT JOIN tblVchType v ON v.VchTypeID = m.VchTypeID
   LEFT JOIN tblItemStock s ON s.ItemStockID = i.ItemStockID
   LEFT JOIN tblItemStock b ON b.ItemID = s.ItemID AND b.itemStockGroupId = s.itemStockGroupId AND b.UnitID = 0
  WHERE ISNULL(m.BlnStockInsert, 0) <> 0 AND ISNULL(m.Cancelled, 0) = 0 AND i.blnQtyIN IN (0, 1)) x
 -- A line taken out of its voucher gives its batch and item their stock back from the history left.
 UPDATE tblItemStock SET Qty = (SELECT ISNULL(SUM(ISNULL(h.QtyIN, 0) - ISNULL(h.QtyOut, 0)), 0) FROM tblItemHistory h
  WHERE h.ItemID = tblItemStock.ItemID AND h.BatchUnique = tblItemStock.BatchUnique AND ISNULL(h.blncancel, 0) = 0)
 WHERE EXISTS (SELECT 1 FROM deleted d WHERE d.ItemId = tblItemStock.ItemID AND d.BatchUnique = tblItemStock.BatchUnique AND d.Id NOT IN (SELECT Id FROM inserted))
 UPDATE tblItemMaster SET Qty = (SELECT ISNULL(SUM(ISNULL(h.TotalPieceQtyIn, 0) - ISNULL(h.TotalPieceQtyOut, 0)), 0) FROM tblItemHistory h
  WHERE h.ItemID = tblItemMaster.ItemID AND ISNULL(h.blncancel, 0) = 0)
 WHERE ItemID IN (SELECT ItemId FROM deleted WHERE Id NOT IN (SELECT Id FROM inserted))
END
GO
-- An HSN code takes its tax class, slab and count of classes from its detail rows: the row with the latest
-- effective date on or before today (GetTaxPer's choice), as the views that join tblHSNCode.TaxClassID read it.
CREATE TRIGGER Trg_HSNCodeDetailTax ON tblHSNCodeDetail FOR INSERT, UPDATE, DELETE AS
BEGIN
 SET NOCOUNT ON
 UPDATE tblHSNCode SET
  TaxClassID = (SELECT TOP 1 d.TaxClassID FROM tblHSNCodeDetail d WHERE d.HSNID = tblHSNCode.HSNID AND ISNULL(d.EffectiveDate, '01-Jan-1900') <= GETDATE() ORDER BY d.EffectiveDate DESC),
  blnSlabSystem = ISNULL((SELECT TOP 1 d.blnSlabSystem FROM tblHSNCodeDetail d WHERE d.HSNID = tblHSNCode.HSNID AND ISNULL(d.EffectiveDate, '01-Jan-1900') <= GETDATE() ORDER BY d.EffectiveDate DESC), 0),
  slabtaxString = ISNULL((SELECT TOP 1 d.slabtaxString FROM tblHSNCodeDetail d WHERE d.HSNID = tblHSNCode.HSNID AND ISNULL(d.EffectiveDate, '01-Jan-1900') <= GETDATE() ORDER BY d.EffectiveDate DESC), ''),
  NoofTaxClass = (SELECT COUNT(*) FROM tblHSNCodeDetail d WHERE d.HSNID = tblHSNCode.HSNID)
 WHERE HSNID IN (SELECT HSNID FROM inserted UNION SELECT HSNID FROM deleted)
END
GO
