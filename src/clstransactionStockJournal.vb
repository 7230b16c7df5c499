' Loads one voucher and its lines from the sales, purchase, stock-journal or order tables into
' memory, then maps it onto local master records, creating any that are missing. The loading
' constructor first reads the header row joined to its party ledger. It then reads one joined row
' per line, carrying item, stock, category, manufacturer, HSN, tax class and unit data, and adds
' each line to transItems. PrepareClassMapIDSandCreateMasters is then called on the loaded object.
' It resolves tax classes, HSN codes, units, manufacturers and categories, then items and their
' stock batches, then the party ledger, replacing carried IDs with local ones. Each step returns
' an empty string on success or a message, and the first message ends the chain.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports ZensaNo.sGODownIDETC

''' <summary>
''' Holds one voucher: its header as properties, its lines in transItems and a settings snapshot in
''' Mysettings. The header properties mirror master-table columns of the same names. A new header
''' column therefore needs a property here, a column in the header SELECT and an assignment in the
''' loading loop, or it is silently left at its default.
''' </summary>
Public Class clstransactionStockJournal

    ''' <summary>
    ''' Voucher key; the loading constructor sets it from the row it found, so it holds the InvID
    ''' argument only when a header row with that id exists and joins to a ledger.
    ''' </summary>
    Public Property InvId As Decimal
    Public Property InvNo As String
    Public Property AutoNum As Decimal
    Public Property Prefix As String

    Public Property InvDate As Date
    Public Property VchType As String
    Public Property MOP As String

    Public Property TaxModeID As Decimal

    ''' <summary>
    ''' Party ledger of the voucher; the loading constructor fills it by matching result-set column
    ''' names to clsLedger properties, and getLedgerID later replaces its LID with a local one.
    ''' </summary>
    Public Property Ledger As clsLedger
    Public Property Party As String
    Public Property Discount As Single
    Public Property TaxAmt As Single
    Public Property GrossAmt As Single
    Public Property BillAmt As Single
    Public Property Cancelled As Decimal
    Public Property OtherExpense As Single
    Public Property SalesManID As Decimal
    Public Property Taxable As Single
    Public Property NonTaxable As Single
    Public Property ItemDiscountTotal As Single
    Public Property RoundOff As Single
    Public Property UserNarration As String
    Public Property SortNumber As Decimal

    Public Property DiscPer As Single
    Public Property VchTypeID As Decimal
    Public Property CCID As Decimal
    Public Property CurrencyID As Decimal
    Public Property PartyAddress As String
    Public Property UserID As Integer
    Public Property AgentID As Decimal
    Public Property CashDiscount As Single

    Public Property DPerTypeManualCalcCustomer As Decimal
    Public Property NetAmount As Single
    Public Property RefNo As String
    Public Property CashPaid As Decimal
    Public Property CardPaid As Decimal
    Public Property blnWaitforAuthorisation As Decimal
    Public Property UserIDAuth As Decimal
    Public Property BillTime As Date
    Public Property StateID As Decimal

    Public Property ImplementingStateCode As String
    Public Property GSTType As String
    Public Property CGSTTotal As Single
    Public Property SGSTTotal As Single
    Public Property IGSTTotal As Single
    Public Property PartyGSTIN As String
    Public Property BillType As String
    Public Property blnHold As Decimal
    Public Property PriceListID As Decimal

    Public Property EffectiveDate As Date
    ''' <summary>
    ''' Held as text, but getLedgerID compares it numerically with 101 and overwrites it with the
    ''' local LID it finds or creates; the full constructor stores its Long LedgerID argument here
    ''' as text.
    ''' </summary>
    Public Property LedgerID As String
    Public Property partyCode As String
    Public Property MobileNo As String
    Public Property Email As String
    Public Property TaxType As String
    Public Property QtyTotal As Single
    Public Property DestCCID As Decimal

    Public Property AgentCommMode As String
    Public Property AgentCommAmount As Single
    Public Property AgentLID As Decimal
    Public Property BlnStockInsert As Decimal
    Public Property BlnConverted As Decimal
    Public Property ConvertedParentVchTypeID As Decimal
    Public Property ConvertedVchTypeID As Decimal
    Public Property ConvertedVchNo As String
    Public Property ConvertedVchID As Decimal

    Public Property DeliveryNoteDetails As String
    Public Property OrderDetails As String
    Public Property IntegrityStatus As String
    ''' <summary>
    ''' The header query selects the constant 0 under this name, so a voucher read by the loading
    ''' constructor always has BalQty 0 here, whatever its lines hold.
    ''' </summary>
    Public Property BalQty As Single

    Public Property CustomerpointsSettled As Single
    Public Property blnCashPaid As Decimal
    Public Property originalsalesinvid As Decimal
    Public Property retuninvid As Decimal
    Public Property returnamount As Single

    Public Property SystemName As String
    Public Property LastUpdateDate As Date
    Public Property LastUpdateTime As Date
    Public Property DeliveryDetails As String
    Public Property DespatchDetails As String
    Public Property TermsOfDelivery As String
    Public Property FloodCessTot As Single

    Public Property ExtraCharges As Single
    Public Property processed() As Decimal
    Public Property CessAmountTot As Single
    Public Property QtyCompCessAmount As Single
    Public Property GiftVoucherNo As String
    Public Property GiftVoucherAmount As Single
    Public Property CounterID As Decimal

    ''' <summary>
    ''' One entry per line row returned by the item query. Every constructor creates the list, so it
    ''' is never Nothing on a new object. The resolver methods walk it by index and rewrite the IDs
    ''' inside each entry in place.
    ''' </summary>
    Public transItems As List(Of clsStcokJournalItem)
    ''' <summary>
    ''' Settings snapshot built by the loading constructor from the DCSApp globals; the other two
    ''' constructors leave it unset.
    ''' </summary>
    Public Mysettings As clssourcesettings

    ''' <summary>
    ''' Empty voucher with an empty line list, so a caller can add lines to transItems straight
    ''' away.
    ''' </summary>
    Sub New()
        transItems = New List(Of clsStcokJournalItem)
    End Sub

    ''' <summary>
    ''' Reads voucher InvID from the table pair chosen by ParentVchtypeID and fills this object and
    ''' transItems. Errors are caught and shown in a message box, and the object keeps whatever was
    ''' filled before the error. The constructor returns nothing, so JsonCreatedSuccess on the
    ''' settings object built here is the only success signal: it becomes True only after every
    ''' header and line row has been read and the object serialised.
    ''' </summary>
    Sub New(InvID As Long, VchtypeID As Long, ParentVchtypeID As Long)
        transItems = New List(Of clsStcokJournalItem)
        Try
            Dim MasterTablename As String = ""
            Dim TransTablename As String = ""
            Dim Vchtypestr As String = ""
            ' Each family of operations reads one table pair; for example, Sales and SalesReturn
            ' both read tblSales and tblSalesItem, with VoucherType SALES. Any ParentVchtypeID
            ' outside these four lists leaves both table names empty, so the FROM clauses below
            ' name no table.
            Select Case ParentVchtypeID
                Case createGodownOperation.Sales, createGodownOperation.SalesReturn
                    MasterTablename = "tblSales"
                    TransTablename = "tblSalesItem"
                    Vchtypestr = "SALES"
                Case createGodownOperation.purchase, sGODownIDETC.createGodownOperation.PurchaseReturn
                    MasterTablename = "tblPurchase"
                    TransTablename = "tblPurchaseItem"
                    Vchtypestr = "PURCHASE"
                ' Six stock-movement operations share tblStockJournal and tblStockJournalItem, and
                ' all of them get the VoucherType text DELIVERYNOTERECEIPTNOTE, whichever one was
                ' asked for.
                Case createGodownOperation.DeliveryNoteReceiptNote, createGodownOperation.Stockjournal, createGodownOperation.MateriealReceiptDespatch, createGodownOperation.MaterialConversion, createGodownOperation.Reversejournal, createGodownOperation.physicalstock
                    MasterTablename = "tblStockJournal"
                    TransTablename = "tblStockJournalItem"
                    Vchtypestr = "DELIVERYNOTERECEIPTNOTE"
                Case createGodownOperation.Order, createGodownOperation.PurchaseOrder, createGodownOperation.Enquiry, createGodownOperation.Approve, createGodownOperation.Quotation, createGodownOperation.POSBILL
                    MasterTablename = "tblOrder"
                    TransTablename = "tblOrderItem"
                    Vchtypestr = "ORDER"
            End Select

            ' Mastercon walks header rows and con walks line rows; con is reopened for each
            ' header, so line reading always refers to the current header.
            Dim Mastercon As New sqlControl
            Dim con As New sqlControl
            ' The chosen master table is aliased tblStockJournal, so one column list serves all
            ' four families. Each of those master tables must therefore have every column named
            ' here. Because of the INNER JOIN, a voucher whose LedgerId has no tblLedger row
            ' returns no row, and the loop below then never runs, leaving the object empty but
            ' with the flag set True.
            Mastercon.Open("SELECT        tblStockJournal.InvId, tblStockJournal.InvNo, tblStockJournal.AutoNum, tblStockJournal.Prefix, tblStockJournal.InvDate, tblStockJournal.VchType, tblStockJournal.MOP, 
                         tblStockJournal.TaxModeID, tblStockJournal.LedgerId, tblStockJournal.Party, tblStockJournal.Discount, tblStockJournal.TaxAmt, tblStockJournal.GrossAmt, tblStockJournal.BillAmt, 
                         tblStockJournal.Cancelled, tblStockJournal.OtherExpense, tblStockJournal.SalesManID, tblStockJournal.Taxable, tblStockJournal.NonTaxable, tblStockJournal.ItemDiscountTotal, 
                         tblStockJournal.RoundOff, tblStockJournal.UserNarration, tblStockJournal.SortNumber, tblStockJournal.DiscPer, tblStockJournal.VchTypeID, tblStockJournal.CCID, tblStockJournal.CurrencyID, 
                         tblStockJournal.PartyAddress, tblStockJournal.UserID, tblStockJournal.AgentID, tblStockJournal.CashDiscount, tblStockJournal.DPerType_ManualCalc_Customer as DPerTypeManualCalcCustomer, tblStockJournal.NetAmount, 
                         tblStockJournal.RefNo, tblStockJournal.CashPaid, tblStockJournal.CardPaid, tblStockJournal.blnWaitforAuthorisation, tblStockJournal.UserIDAuth, tblStockJournal.BillTime, tblStockJournal.StateID, 
                         tblStockJournal.ImplementingStateCode, tblStockJournal.GSTType, tblStockJournal.CGSTTotal, tblStockJournal.SGSTTotal, tblStockJournal.IGSTTotal, tblStockJournal.PartyGSTIN, 
                         tblStockJournal.BillType, tblStockJournal.blnHold, tblStockJournal.PriceListID, tblStockJournal.EffectiveDate, tblStockJournal.partyCode, tblStockJournal.MobileNo, tblStockJournal.Email, 
                         tblStockJournal.TaxType, tblStockJournal.QtyTotal, tblStockJournal.DestCCID, tblStockJournal.AgentCommMode, tblStockJournal.AgentCommAmount, tblStockJournal.AgentLID, 
                         tblStockJournal.BlnStockInsert, tblStockJournal.BlnConverted, tblStockJournal.ConvertedParentVchTypeID, tblStockJournal.ConvertedVchTypeID, tblStockJournal.ConvertedVchNo, 
                         tblStockJournal.ConvertedVchID, tblStockJournal.DeliveryNoteDetails, tblStockJournal.OrderDetails, tblStockJournal.IntegrityStatus, 0 as BalQty, tblStockJournal.CustomerpointsSettled, 
                         tblStockJournal.blnCashPaid, tblStockJournal.originalsalesinvid, tblStockJournal.retuninvid, tblStockJournal.returnamount, tblStockJournal.SystemName, tblStockJournal.LastUpdateDate, 
                         tblStockJournal.LastUpdateTime, tblStockJournal.DeliveryDetails, tblStockJournal.DespatchDetails, tblStockJournal.TermsOfDelivery, tblStockJournal.FloodCessTot, tblStockJournal.ExtraCharges, 
                         tblStockJournal.processed, tblStockJournal.CessAmountTot, tblStockJournal.QtyCompCessAmount, tblStockJournal.GiftVoucherNo, tblStockJournal.GiftVoucherAmount, tblStockJournal.CounterID, 
                         tblLedger.LID, tblLedger.LName, tblLedger.LAliasName, tblLedger.GroupName, tblLedger.Type, tblLedger.OpBalance, tblLedger.AppearIn, tblLedger.Address, tblLedger.CreditDays, 
                         tblLedger.Phone, tblLedger.Fax, tblLedger.AccountGroupID, tblLedger.RouteID, tblLedger.Area, tblLedger.Notes, tblLedger.TargetAmt, tblLedger.SMSSchID, tblLedger.InterestPer, 
                         tblLedger.DummyLName, tblLedger.BlnBank, tblLedger.AreaID, tblLedger.PLID, tblLedger.ActiveStatus, tblLedger.EmailAddress, tblLedger.EntryDate, tblLedger.blnBillWise, 
                         tblLedger.CustomerCardID, tblLedger.TDSPer, tblLedger.DOB, tblLedger.CCIDS, tblLedger.CurrentBalance, tblLedger.LedgerName, tblLedger.LedgerCode, tblLedger.BlnWallet, 
                         tblLedger.blnCoupon, tblLedger.TransComn, tblLedger.BlnSmsWelcome, tblLedger.DLNO, tblLedger.TDS, tblLedger.LedgerNameUnicode, tblLedger.LedgerAliasNameUnicode, 
                         tblLedger.ContactPerson, tblLedger.TaxParameter, tblLedger.TaxParameterType, tblLedger.HSNCODE, tblLedger.CGSTTaxPer, tblLedger.SGSTTaxPer, tblLedger.IGSTTaxPer, tblLedger.HSNID, 
                         tblLedger.BankAccountNo, tblLedger.BankIFSCCode, tblLedger.BankNote, tblLedger.WhatsAppNo
FROM      " & MasterTablename & "  as     tblStockJournal INNER JOIN
                         tblLedger ON tblStockJournal.LedgerId = tblLedger.LID where tblStockJournal.invID=" & InvID)

            ' Settings are copied from the DCSApp globals at load time. JsonCreatedSuccess starts
            ' False and IMPORTSTATUS starts as //WAITING//, and VoucherType is the family text
            ' chosen above.
            Dim tmpsettings As New clssourcesettings


            tmpsettings.Blnarea = DCSApp.Blnarea
            tmpsettings.VersionNumber = DCSApp.VersionNumber
            tmpsettings.Blnarea = DCSApp.Blnarea
            tmpsettings.BlnCostCentre = DCSApp.BlnCostCentre
            tmpsettings.BlnPriceList = DCSApp.BlnPriceList
            tmpsettings.BlnExpiry = DCSApp.BlnExpiry

            tmpsettings.IntTaxmodeNONEVATGST = DCSApp.IntTaxmodeNONEVATGST
            tmpsettings.blnunit = DCSApp.blnunit
            tmpsettings.FyStartDate = DCSApp.FyStartDate
            tmpsettings.FyEndDate = DCSApp.FyEndDate
            tmpsettings.JsonCreatedSuccess = False
            tmpsettings.IMPORTSTATUS = "//WAITING//"
            tmpsettings.blnBatchCode = DCSApp.blnBatchCode
            tmpsettings.VoucherType = Vchtypestr

            tmpsettings.CompanyCode = DCSApp.CompanyCode
            tmpsettings.CompanyName = DCSApp.CompanyName
            ' Assigned before any row is read, so Mysettings is set even when a multi-unit item or
            ' an exception ends the load early.
            Mysettings = tmpsettings

            ' The WHERE clause picks a single InvID, so this loop runs once per matching header
            ' row, normally once. Each header's lines are all read before Mastercon moves on.
            While Not Mastercon.eof
                InvId = Mastercon("InvID")
                Me.InvId = Mastercon("InvId")
                InvNo = Mastercon("InvNo")
                AutoNum = Mastercon("AutoNum")
                Prefix = Mastercon("Prefix")

                InvDate = Mastercon("InvDate")
                VchType = Mastercon("VchType")
                MOP = Mastercon("MOP")

                TaxModeID = Mastercon("TaxModeID")
                Party = Mastercon("Party")
                ' Val turns numeric column values into numbers and returns 0 for text with no
                ' leading digits. Columns assigned without Val, such as Party or UserNarration, go
                ' straight into their properties.
                Discount = Val(Mastercon("Discount"))
                TaxAmt = Val(Mastercon("TaxAmt"))
                GrossAmt = Val(Mastercon("GrossAmt"))
                BillAmt = Val(Mastercon("BillAmt"))
                Cancelled = Val(Mastercon("Cancelled"))
                OtherExpense = Val(Mastercon("OtherExpense"))
                SalesManID = Val(Mastercon("SalesManID"))
                Taxable = Val(Mastercon("Taxable"))
                NonTaxable = Val(Mastercon("NonTaxable"))
                ItemDiscountTotal = Val(Mastercon("ItemDiscountTotal"))
                RoundOff = Val(Mastercon("RoundOff"))
                UserNarration = Mastercon("UserNarration")
                SortNumber = Val(Mastercon("SortNumber"))

                DiscPer = Val(Mastercon("DiscPer"))
                Me.VchTypeID = Val(Mastercon("VchTypeID"))
                CCID = Val(Mastercon("CCID"))

                PartyAddress = Mastercon("PartyAddress")
                UserID = Val(Mastercon("UserID"))
                AgentID = Val(Mastercon("AgentID"))
                CashDiscount = Val(Mastercon("CashDiscount"))

                DPerTypeManualCalcCustomer = Val(Mastercon("DPerTypeManualCalcCustomer"))
                NetAmount = Val(Mastercon("NetAmount"))
                RefNo = Mastercon("RefNo")
                CashPaid = Val(Mastercon("CashPaid"))
                CardPaid = Val(Mastercon("CardPaid"))
                blnWaitforAuthorisation = Val(Mastercon("blnWaitforAuthorisation"))
                UserIDAuth = Val(Mastercon("UserIDAuth"))
                BillTime = Mastercon("BillTime")
                StateID = Val(Mastercon("StateID"))

                ' The state code passes through Val before being stored as text, so a code written
                ' with a leading zero, such as 07, is stored as 7.
                ImplementingStateCode = Val(Mastercon("ImplementingStateCode"))
                GSTType = Mastercon("GSTType")
                CGSTTotal = Val(Mastercon("CGSTTotal"))
                SGSTTotal = Val(Mastercon("SGSTTotal"))
                IGSTTotal = Val(Mastercon("IGSTTotal"))
                PartyGSTIN = Mastercon("PartyGSTIN")

                BillType = Mastercon("BillType")
                blnHold = Mastercon("blnHold")

                PriceListID = Val(Mastercon("PriceListID"))

                EffectiveDate = Mastercon("EffectiveDate")
                partyCode = Mastercon("partyCode")
                LedgerID = Mastercon("LedgerID")
                ' The party ledger goes with the voucher, from the tblLedger columns of its row, so the import finds or makes it.
                Ledger = New clsLedger
                ' For every column of the joined row, a public clsLedger property of the same
                ' name, ignoring case, receives the column converted to the property's type;
                ' DBNull columns are skipped and keep the property's default. The row also carries
                ' the voucher's own columns, and the ledger list has no MobileNo, Email, DiscPer
                ' or StateID. So, if clsLedger declares these as properties, they take the
                ' voucher's values, and getLedgerID writes them into a new ledger.
                For f As Integer = 0 To Mastercon.FieldCount - 1
                    Dim p = GetType(clsLedger).GetProperty(Mastercon.FieldName(f), Reflection.BindingFlags.IgnoreCase Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance)
                    If p IsNot Nothing AndAlso Not IsDBNull(Mastercon(f)) Then p.SetValue(Ledger, CTypeDynamic(Mastercon(f), p.PropertyType))
                Next
                MobileNo = Mastercon("MobileNo")

                Email = Mastercon("Email")
                TaxType = Mastercon("TaxType")
                QtyTotal = Val(Mastercon("QtyTotal"))
                DestCCID = Val(Mastercon("DestCCID"))

                AgentCommMode = Mastercon("AgentCommMode")
                AgentCommAmount = Mastercon("AgentCommAmount")
                AgentLID = Val(Mastercon("AgentLID"))
                BlnStockInsert = Val(Mastercon("BlnStockInsert"))
                BlnConverted = Val(Mastercon("BlnConverted"))
                ConvertedParentVchTypeID = Val(Mastercon("ConvertedParentVchTypeID"))
                ConvertedVchTypeID = Val(Mastercon("ConvertedVchTypeID"))
                ConvertedVchNo = Mastercon("ConvertedVchNo")
                ConvertedVchID = Val(Mastercon("ConvertedVchID"))

                DeliveryNoteDetails = Mastercon("DeliveryNoteDetails")
                OrderDetails = Mastercon("OrderDetails")
                ' IntegrityStatus is a text property, so the Val result is stored as number text;
                ' non-numeric status text becomes 0.
                IntegrityStatus = Val(Mastercon("IntegrityStatus"))
                BalQty = Val(Mastercon("BalQty"))

                CustomerpointsSettled = Val(Mastercon("CustomerpointsSettled"))
                blnCashPaid = Val(Mastercon("blnCashPaid"))

                originalsalesinvid = Val(Mastercon("originalsalesinvid"))
                retuninvid = Val(Mastercon("retuninvid"))
                returnamount = Val(Mastercon("returnamount"))

                SystemName = Mastercon("SystemName")
                LastUpdateDate = Mastercon("LastUpdateDate")
                LastUpdateTime = Mastercon("LastUpdateTime")
                DeliveryDetails = Mastercon("DeliveryDetails")
                DespatchDetails = Mastercon("DespatchDetails")
                TermsOfDelivery = Mastercon("TermsOfDelivery")
                FloodCessTot = Val(Mastercon("FloodCessTot"))

                ExtraCharges = Val(Mastercon("ExtraCharges"))
                processed = Val(Mastercon("processed"))
                CessAmountTot = Val(Mastercon("CessAmountTot"))
                QtyCompCessAmount = Val(Mastercon("QtyCompCessAmount"))

                GiftVoucherNo = Mastercon("GiftVoucherNo")
                GiftVoucherAmount = Val(Mastercon("GiftVoucherAmount"))
                CounterID = Val(Mastercon("CounterID"))

                ' Line rows come from the chosen item table, aliased tblStockJournalItem. They are
                ' inner-joined to item master, category, stock (matched on both ItemID and
                ' BatchUnique), manufacturer, HSN, tax class and unit, so a line missing any of
                ' these rows is left out of transItems without notice. Stock and tax-class columns
                ' that clash with line columns are aliased, such as tblItemStockSrate1, so a plain
                ' name such as MRP or Srate1 below reads the line's own column.
                con.Open("SELECT     tblStockJournalItem.InvID, tblStockJournalItem.ItemId, tblStockJournalItem.Qty, tblStockJournalItem.Rate, tblStockJournalItem.UnitId, tblStockJournalItem.TaxPer, tblStockJournalItem.TaxAmount, 
                         tblStockJournalItem.Discount, tblStockJournalItem.MRP, tblStockJournalItem.SlNo, tblStockJournalItem.Prate, tblStockJournalItem.Free, tblStockJournalItem.SerialNos, 
                         tblStockJournalItem.ItemDiscount, tblStockJournalItem.BatchCode, tblStockJournalItem.iCessOnTax, tblStockJournalItem.blnCessOnTax, tblStockJournalItem.Expiry, 
                         tblStockJournalItem.ItemDiscountPer, tblStockJournalItem.RateInclusive, tblStockJournalItem.ITaxableAmount, tblStockJournalItem.INetAmount, tblStockJournalItem.CGSTTaxPer, 
                         tblStockJournalItem.CGSTTaxAmt, tblStockJournalItem.SGSTTaxPer, tblStockJournalItem.SGSTTaxAmt, tblStockJournalItem.IGSTTaxPer, tblStockJournalItem.IGSTTaxAmt, 
                         tblStockJournalItem.iRateDiscPer, tblStockJournalItem.iRateDiscount, tblStockJournalItem.BatchUnique, tblStockJournalItem.blnQtyIN, tblStockJournalItem.CRate, tblStockJournalItem.Unit, 
                         tblStockJournalItem.ItemStockID, tblStockJournalItem.IcessPercent, tblStockJournalItem.IcessAmt, tblStockJournalItem.IQtyCompCessPer, tblStockJournalItem.IQtyCompCessAmt, 
                         tblStockJournalItem.StockMRP, tblStockJournalItem.BaseCRate, tblStockJournalItem.InonTaxableAmount, tblStockJournalItem.IAgentCommPercent, tblStockJournalItem.BlnDelete, tblStockJournalItem.Id, 
                         tblStockJournalItem.StrOfferDetails, tblStockJournalItem.BlnOfferItem, tblStockJournalItem.BalQty,  tblStockJournalItem.GrossAmount, 
                         tblStockJournalItem.iFloodCessPer, tblStockJournalItem.iFloodCessAmt, tblStockJournalItem.DiscMode, tblStockJournalItem.Srate1Per, tblStockJournalItem.Srate2Per, tblStockJournalItem.Srate3Per, 
                         tblStockJournalItem.Srate4Per, tblStockJournalItem.Srate5Per, tblStockJournalItem.Srate1, tblStockJournalItem.Srate2, tblStockJournalItem.Srate3, tblStockJournalItem.Srate4, 
                         tblStockJournalItem.Srate5, tblStockJournalItem.Costrate, tblStockJournalItem.CostValue, tblStockJournalItem.Profit, tblStockJournalItem.ProfitPer, tblItemMaster.ItemID AS Expr1, 
                         tblItemMaster.ItemCode, tblItemMaster.ItemName, tblItemMaster.CategoryID, tblItemMaster.Description, tblItemMaster.ROL, tblItemMaster.Rack, tblItemMaster.Manufacturer, 
                         tblItemMaster.ActiveStatus, tblItemMaster.IntLocal, tblItemMaster.ProductType, tblItemMaster.ProductTypeID, tblItemMaster.LedgerID, tblItemMaster.Notes, tblItemMaster.agentCommPer, 
                         tblItemMaster.BlnExpiry, tblItemMaster.Coolie, tblItemMaster.FinishedGoodID, tblItemMaster.MinRate, tblItemMaster.MaxRate, tblItemMaster.PLUNo, tblItemMaster.HSNID, 
                         tblItemMaster.iCatDiscPer, tblItemMaster.IPGDiscPer, tblItemMaster.ImanDiscPer, tblItemMaster.ItemNameUniCode, tblItemMaster.Minqty, tblItemMaster.MNFID, tblItemMaster.PGID, 
                         tblItemMaster.ItemCodeUniCode, tblItemMaster.UPC, tblItemMaster.BatchMode, tblItemMaster.BlnExpiry, tblItemMaster.MaxQty, tblItemMaster.IntNoOrWeight, tblCategories.Category, 
                         tblCategories.Remarks, tblCategories.ParentID, tblCategories.HID, tblCategories.CatDiscPer, tblCategories.onlineCategoryID, tblItemStock.ItemStockID AS tblItemStockItemstockID, 
                         tblItemStock.BatchUnique AS tblItemStockbatchUnique, tblItemStock.BatchCode AS tblItemStockbatchCode, tblItemStock.MRP AS tblItemStockMRP, tblItemStock.Prate AS tblItemStockPrate, 
                         tblItemStock.Crate AS tblItemStockCrate, tblItemStock.Srate1 AS tblItemStockSrate1, tblItemStock.Srate2 AS tblItemStockSrate2, tblItemStock.Srate3 AS tblItemStockSrate3, 
                         tblItemStock.Srate4 AS tblItemStockSrate4, tblItemStock.Srate5 AS tblItemStockSrate5, tblItemStock.Srate1Per AS tblItemStocksrate1per, tblItemStock.Srate2Per AS tblItemStocksrate2per, 
                         tblItemStock.Srate3Per AS tblItemStocksrate3per, tblItemStock.Srate4Per AS tblItemStocksrate4per, tblItemStock.Srate5Per AS tblItemStocksrate5per, tblItemStock.Expirydate AS tblItemStockExpiryDate, 
                         tblItemStock.MRPPER AS tblItemStockMRPPER, tblItemStock.BatchID as tblitemstockbatchID, tblItemStock.DiscMode AS temStockDiscMode, tblItemStock.UnitConvID as tblitemstockUnitConvID, 
                         tblItemStock.UnitConversion as tblitemstockUnitConversion, tblItemStock.Unit1Conv, tblItemStock.Unit2Conv, tblItemStock.Unit3Conv, tblItemStock.Unit2BatchUnique, tblItemStock.Unit3BatchUnique, 
                         tblItemStock.Unit3, tblItemStock.Unit2, tblItemStock.Unit1, tblItemStock.ItemStockGroupId, tblManufacturer.MnfName, tblManufacturer.DiscPer, tblManufacturer.onlineMnfID, 
                         tblHSNCode.HSNCODE, tblHSNCode.HSNDECRIPTION, tblHSNCode.TaxClassID, tblHSNCode.StockOrService, tblHSNCode.TaxClassID1, tblHSNCode.TaxClassID2, tblHSNCode.TaxClassID3, 
                         tblHSNCode.TaxClassID4, tblHSNCode.ValueStartSB1, tblHSNCode.ValueStartSB2, tblHSNCode.ValueStartSB3, tblHSNCode.ValueStartSB4, tblHSNCode.ValueEndSB1, tblHSNCode.ValueEndSB2, 
                         tblHSNCode.ValueEndSB3, tblHSNCode.ValueEndSB4, tblHSNCode.blnSlabSystem, tblHSNCode.slabtaxString, tblHSNCode.HSNCODEUnique, tblHSNCode.NoofTaxClass, tblTaxClass.TaxName, 
                         tblTaxClass.RateInclusive AS tblTaxClassrateinclusive, tblTaxClass.RateInclusivePurchase as tblTaxClassRateInclusivePurchase, tblTaxClass.blnCessOnTax AS tblTaxClassblnCessonTax, tblTaxClass.ActiveStatus AS tblTaxClassactivestatus, 
                         tblTaxClass.CompCessQty as tblTaxClassCompCessQty, tblTaxClass.CGSTTaxPer AS tblTaxClassCGSTTaxPer, tblTaxClass.SGSTTaxPer AS tblTaxClassSGSTTaxPer, tblTaxClass.IGSTTaxPer AS tblTaxClassigsttaxper, 
                         tblTaxClass.CessPer as tblTaxClassCessPer, tblTaxClass.VAT as tblTaxClassvat, tblTaxClass.FloodCessPer as tblTaxClassFloodCessPer, tblTaxClass.ExciseDutyPer as tblTaxClassExciseDutyPer, tblUnit.UnitName, tblUnit.DefaultUnitName, tblUnit.DefaultUnitConv, 
                         tblUnit.AlterUnitName, tblUnit.AlterUnitConv, tblUnit.Alter2UnitName, tblUnit.Alter2UnitConv, tblUnit.NoOfUnit
                    FROM       " & TransTablename & "  as   tblStockJournalItem INNER JOIN
                         tblItemMaster ON tblStockJournalItem.ItemId = tblItemMaster.ItemID INNER JOIN
                         tblCategories ON tblItemMaster.CategoryID = tblCategories.CategoryID INNER JOIN
                         tblItemStock ON tblItemMaster.ItemID = tblItemStock.ItemID AND tblStockJournalItem.BatchUnique = dbo.tblItemStock.BatchUnique INNER JOIN
                         tblManufacturer ON tblItemMaster.MNFID = tblManufacturer.MnfID INNER JOIN
                         tblHSNCode ON tblItemMaster.HSNID = tblHSNCode.HSNID INNER JOIN
                         tblTaxClass ON tblHSNCode.TaxClassID = tblTaxClass.TaxClassID INNER JOIN
                         tblUnit ON tblItemMaster.UNITID = tblUnit.UnitID where INvID=" & Val(Mastercon("InvID")))
                ' Each line row becomes one clsStcokJournalItem. It holds a clsItemMaster with
                ' stock, category, manufacturer, unit and HSN-with-tax-class objects, all built
                ' from this single joined row.
                While Not con.eof
                    Dim tmptransItem As clsStcokJournalItem = New clsStcokJournalItem
                    Dim itm As New clsItemMaster

                    'Item Master Information
                    tmptransItem = New clsStcokJournalItem
                    ' The item master query selects no MRP or Qty, so the item's MRP and Qty here
                    ' are the line's own MRP and quantity; getitemmasterID later writes Qty 0 for
                    ' a newly created item anyway.
                    With itm
                        .ItemID = Val(con("ItemID"))
                        .ItemCode = con("ItemCode")
                        .ItemName = con("ItemName")
                        .Description = con("Description")
                        .MRP = Val(con("MRP"))
                        .ROL = Val(con("ROL"))
                        .Rack = con("Rack")
                        .ActiveStatus = con("ActiveStatus")
                        .IntLocal = Val(con("IntLocal"))
                        .ProductType = con("ProductType")

                        .ProductTypeID = Val(con("ProductTypeID"))
                        .LedgerID = Val(con("LedgerID"))
                        .Notes = con("Notes")
                        .agentCommPer = Val(con("agentCommPer"))
                        .BlnExpiry = Val(con("BlnExpiry"))
                        .Coolie = Val(con("Coolie"))
                        .FinishedGoodID = Val(con("FinishedGoodID"))
                        .MinRate = Val(con("MinRate"))
                        .MaxRate = Val(con("MaxRate"))
                        .PLUNo = con("PLUNo")
                        .HSNID = Val(con("HSNID"))
                        .iCatDiscPer = Val(con("iCatDiscPer"))
                        .IPGDiscPer = Val(con("IPGDiscPer"))
                        .ImanDiscPer = Val(con("ImanDiscPer"))
                        .ItemNameUniCode = con("ItemNameUniCode")
                        .Minqty = Val(con("Minqty"))
                        .MNFID = Val(con("MNFID"))
                        .PGID = Val(con("PGID"))
                        .ItemCodeUniCode = con("ItemCodeUniCode")
                        .UPC = con("UPC")
                        .BatchMode = con("BatchMode")
                        .BlnExpiry = Val(con("BlnExpiry"))
                        .Qty = Val(con("Qty"))
                        .MaxQty = Val(con("MaxQty"))
                        .IntNoOrWeight = Val(con("IntNoOrWeight"))
                    End With
                    tmptransItem.Item = itm


                    'ItemStock Info
                    Dim tmpitemstock As clsItemStock = New clsItemStock
                    tmpitemstock = New clsItemStock

                    Dim tmpitemstock2 As clsItemStock = New clsItemStock
                    tmpitemstock2 = New clsItemStock

                    Dim tmpitemstock3 As clsItemStock = New clsItemStock
                    tmpitemstock3 = New clsItemStock

                    ' The primary slot takes batch, barcode, rates, expiry and unit conversions
                    ' from the aliased stock columns of this row, so it describes the stock batch
                    ' the line was posted against.
                    With tmpitemstock
                        .ItemStockID = Val(con("itemstockID"))
                        .BatchUnique = con("tblitemstockBatchUnique")
                        .BatchCode = con("tblitemstockBatchCode")
                        .MRP = Val(con("tblitemstockMRP"))
                        .Prate = Val(con("tblitemstockPrate"))
                        .Crate = Val(con("tblitemstockCrate"))
                        .Srate1 = Val(con("tblitemstockSrate1"))
                        .Srate2 = Val(con("tblitemstockSrate2"))
                        .Srate3 = Val(con("tblitemstockSrate3"))
                        .Srate4 = Val(con("tblitemstockSrate4"))
                        .Srate5 = Val(con("tblitemstockSrate5"))
                        .Srate1Per = Val(con("tblitemstockSrate1Per"))
                        .Srate2Per = Val(con("tblitemstockSrate2Per"))
                        .Srate3Per = Val(con("tblitemstockSrate3Per"))
                        .Srate4Per = Val(con("tblitemstockSrate4Per"))
                        .Srate5Per = Val(con("tblitemstockSrate5Per"))
                        .DiscMode = Val(con("DiscMode"))
                        .UnitConvID = Val(con("tblitemstockUnitConvID"))
                        .UnitConversion = Val(con("tblitemstockUnitConversion"))
                        .Expirydate = con("tblitemstockExpirydate")
                        .ItemID = Val(con("ItemID"))
                        .UnitID = Val(con("UnitID"))

                        .Unit1Conv = Val(con("Unit1Conv"))
                        .Unit2Conv = Val(con("Unit2Conv"))
                        .Unit3Conv = Val(con("Unit3Conv"))
                        .Unit2BatchUnique = con("Unit2BatchUnique")
                        .Unit3BatchUnique = con("Unit3BatchUnique")

                        .Unit3 = con("Unit3")
                        .Unit2 = con("Unit2")
                        .Unit1 = con("Unit1")
                        .ItemStockGroupId = Val(con("ItemStockGroupId"))
                        .MRPPER = Val(con("tblItemStockMRPPER"))
                        .BatchID = Val(con("tblItemStockbatchID"))


                        ' Only for items whose unit record has more than one unit. The other stock
                        ' rows of the same ItemStockGroupId with a different UnitID are queried.
                        ' The second slot is filled when at least one such row exists, and the
                        ' third when a second one exists, each MoveNext stepping to the next row.
                        If Val(con("NoOfUnit")) > 1 Then
                            Dim Itemstockcon As New sqlControl
                            Itemstockcon.Open("SELECT ItemStockID,BatchUnique,BatchCode,MRP,Prate,Crate,Srate1,Srate2,Srate3,Srate4,Srate5,Srate1Per,Srate2Per,Srate3Per,Srate4Per,Srate5Per,DiscMode,UnitConvID,UnitConversion,Expirydate,SerialNo1,SerialNo2,SerialNo3,ItemID,Qty,ActiveStatus,UnitID,Unit1Conv,Unit2Conv,Unit3Conv,Unit2BatchUnique,Unit3BatchUnique,PieceQty,PackQty,CartonQty,Unit3,Unit2,Unit1,ItemStockGroupId,MRPPER,BatchID,LastSupplierID,lastInvDate,lastInvNo  FROM  tblItemStock  WHERE  ItemStockGroupId = " & Val(con("ItemStockGroupId")) & " AND UNITID <> " & Val(con("UnitID")))
                            If Not Itemstockcon.eof Then

                                With tmpitemstock2
                                    .ItemStockID = Val(con("itemstockID"))
                                    .BatchUnique = con("tblitemstockBatchUnique")
                                    .BatchCode = con("tblitemstockBatchCode")
                                    .MRP = Val(con("tblitemstockMRP"))
                                    .Prate = Val(con("tblitemstockPrate"))
                                    .Crate = Val(con("tblitemstockCrate"))
                                    .Srate1 = Val(con("tblitemstockSrate1"))
                                    .Srate2 = Val(con("tblitemstockSrate2"))
                                    .Srate3 = Val(con("tblitemstockSrate3"))
                                    .Srate4 = Val(con("tblitemstockSrate4"))
                                    .Srate5 = Val(con("tblitemstockSrate5"))
                                    .Srate1Per = Val(con("tblitemstockSrate1Per"))
                                    .Srate2Per = Val(con("tblitemstockSrate2Per"))
                                    .Srate3Per = Val(con("tblitemstockSrate3Per"))
                                    .Srate4Per = Val(con("tblitemstockSrate4Per"))
                                    .Srate5Per = Val(con("tblitemstockSrate5Per"))

                                    .DiscMode = Val(con("DiscMode"))
                                    .UnitConvID = Val(con("tblitemstockUnitConvID"))
                                    .UnitConversion = Val(con("tblitemstockUnitConversion"))
                                    .Expirydate = con("tblitemstockExpirydate")
                                    .ItemID = Val(con("ItemID"))
                                    .UnitID = Val(con("UnitID"))

                                    .Unit1Conv = Val(con("Unit1Conv"))
                                    .Unit2Conv = Val(con("Unit2Conv"))
                                    .Unit3Conv = Val(con("Unit3Conv"))
                                    .Unit2BatchUnique = con("Unit2BatchUnique")
                                    .Unit3BatchUnique = con("Unit3BatchUnique")

                                    .Unit3 = con("Unit3")
                                    .Unit2 = con("Unit2")
                                    .Unit1 = con("Unit1")
                                    .ItemStockGroupId = Val(con("ItemStockGroupId"))
                                    .MRPPER = Val(con("tblItemStockMRPPER"))
                                    .BatchID = Val(con("tblItemStockbatchID"))

                                End With
                                Itemstockcon.MoveNext()
                            End If

                            If Not Itemstockcon.eof Then

                                With tmpitemstock3
                                    .ItemStockID = Val(con("itemstockID"))
                                    .BatchUnique = con("tblitemstockBatchUnique")
                                    .BatchCode = con("tblitemstockBatchCode")
                                    .MRP = Val(con("tblitemstockMRP"))
                                    .Prate = Val(con("tblitemstockPrate"))
                                    .Crate = Val(con("tblitemstockCrate"))
                                    .Srate1 = Val(con("tblitemstockSrate1"))
                                    .Srate2 = Val(con("tblitemstockSrate2"))
                                    .Srate3 = Val(con("tblitemstockSrate3"))
                                    .Srate4 = Val(con("tblitemstockSrate4"))
                                    .Srate5 = Val(con("tblitemstockSrate5"))
                                    .Srate1Per = Val(con("tblitemstockSrate1Per"))
                                    .Srate2Per = Val(con("tblitemstockSrate2Per"))
                                    .Srate3Per = Val(con("tblitemstockSrate3Per"))
                                    .Srate4Per = Val(con("tblitemstockSrate4Per"))
                                    .Srate5Per = Val(con("tblitemstockSrate5Per"))

                                    .DiscMode = Val(con("DiscMode"))
                                    .UnitConvID = Val(con("tblitemstockUnitConvID"))
                                    .UnitConversion = Val(con("tblitemstockUnitConversion"))
                                    .Expirydate = con("tblitemstockExpirydate")
                                    .ItemID = Val(con("ItemID"))
                                    .UnitID = Val(con("UnitID"))

                                    .Unit1Conv = Val(con("Unit1Conv"))
                                    .Unit2Conv = Val(con("Unit2Conv"))
                                    .Unit3Conv = Val(con("Unit3Conv"))
                                    .Unit2BatchUnique = con("Unit2BatchUnique")
                                    .Unit3BatchUnique = con("Unit3BatchUnique")

                                    .Unit3 = con("Unit3")
                                    .Unit2 = con("Unit2")
                                    .Unit1 = con("Unit1")
                                    .ItemStockGroupId = Val(con("ItemStockGroupId"))
                                    .MRPPER = Val(con("tblItemStockMRPPER"))
                                    .BatchID = Val(con("tblItemStockbatchID"))


                                End With
                                Itemstockcon.MoveNext()
                            End If
                        End If
                    End With
                    ' The slots are attached after all three are built; for a one-unit item, the
                    ' second and third stay as freshly created objects.
                    itm.ItemStock = tmpitemstock
                    itm.ItemStock2 = tmpitemstock2
                    itm.ItemStock3 = tmpitemstock3
                    'Category Info
                    Dim obj As New clsCategories
                    obj = New clsCategories
                    With obj
                        .CategoryID = Val(con("CategoryID"))
                        .Category = con("Category")
                        ' Only Remarks is trimmed; the category name is kept exactly as stored,
                        ' and getcategoryID later matches on that exact text.
                        .Remarks = Trim(con("Remarks"))
                        .CatDiscPer = Val(con("CatDiscPer"))
                    End With
                    itm.Category = obj


                    ' Manufacturer Info
                    Dim obj2 As New clsManufacturer
                    obj2 = New clsManufacturer
                    With obj2
                        .MnfID = Val(con("MnfID"))
                        .MnfName = con("MnfName")
                        .DiscPer = Val(con("DiscPer"))

                    End With
                    itm.Manufacturer = obj2


                    'Unit Info
                    Dim obj3 As New clsUnit
                    obj3 = New clsUnit
                    With obj3
                        ' Unit IDs and names come from tblUnit joined on the item master's UNITID;
                        ' getUnitID later matches on UnitName alone, so the carried UnitID is only
                        ' a placeholder.
                        .UnitID = Val(con("UnitID"))
                        .UnitName = con("UnitName")
                        .DefaultUnitName = con("DefaultUnitName")
                        .DefaultUnitConv = Val(con("DefaultUnitConv"))
                        .AlterUnitName = con("AlterUnitName")
                        .AlterUnitConv = Val(con("AlterUnitConv"))
                        .Alter2UnitName = con("Alter2UnitName")
                        .Alter2UnitConv = Val(con("Alter2UnitConv"))
                        .NoOfUnit = Val(con("NoOfUnit"))
                        'if unit >1 then tell this functionalty is not supported
                        If Val(.NoOfUnit) > 1 Then
                            MsgBox("Item " & con("itemcode") & " is having multiple units. unable to export", MsgBoxStyle.Critical)
                            tmpsettings.JsonCreatedSuccess = False
                            Exit Sub
                        End If
                    End With
                    itm.UNIT = obj3


                    'HSN Info
                    Dim obj4 As New clsHSnCode
                    obj4 = New clsHSnCode
                    With obj4
                        .HSNID = con("HSNID")
                        .HSNCODE = con("HSNCODE")
                        .HSNDECRIPTION = con("HSNDECRIPTION")
                        .TaxClassID = Val(con("TaxClassID"))
                        .StockOrService = Val(con("StockOrService"))
                        .TaxClassID1 = Val(con("TaxClassID1"))
                        .TaxClassID2 = Val(con("TaxClassID2"))
                        .TaxClassID3 = Val(con("TaxClassID3"))
                        .TaxClassID4 = Val(con("TaxClassID4"))
                        .ValueStartSB1 = Val(con("ValueStartSB1"))
                        .ValueStartSB2 = Val(con("ValueStartSB2"))
                        .ValueStartSB3 = Val(con("ValueStartSB3"))
                        .ValueStartSB4 = Val(con("ValueStartSB4"))
                        .ValueEndSB1 = Val(con("ValueEndSB1"))
                        .ValueEndSB2 = Val(con("ValueEndSB2"))
                        .ValueEndSB3 = Val(con("ValueEndSB3"))
                        .ValueEndSB4 = Val(con("ValueEndSB4"))
                        .blnSlabSystem = Val(con("blnSlabSystem"))
                        .slabtaxString = con("slabtaxString")
                        .HSNCODEUnique = con("HSNCODEUnique")
                        .NoofTaxClass = Val(con("NoofTaxClass"))

                    End With

                    'TaxClass Info
                    Dim obj5 As New clstaxClass
                    obj5 = New clstaxClass
                    With obj5
                        ' ActiveStatus is fixed at 1 rather than read; getTaxClassID also inserts
                        ' any new class as active, so both sides agree.
                        .TaxClassID = Val(con("TaxClassID"))
                        .TaxName = con("TaxName")
                        .RateInclusive = Val(con("tblTaxClassRateInclusive"))
                        .RateInclusivePurchase = Val(con("tblTaxClassRateInclusivePurchase"))
                        .blnCessOnTax = Val(con("tblTaxClassblnCessOnTax"))
                        .ActiveStatus = 1
                        .CompCessQty = Val(con("tblTaxClassCompCessQty"))
                        .CGSTTaxPer = Val(con("tblTaxClasscgsttaxper"))
                        .SGSTTaxPer = Val(con("tblTaxClassSgsttaxper"))
                        .IGSTTaxPer = Val(con("tblTaxClassigsttaxper"))
                        .CessPer = Val(con("tblTaxClassCessPer"))
                        .VAT = Val(con("tblTaxClassVAT"))
                        .FloodCessPer = Val(con("tblTaxClassFloodCessPer"))
                        .ExciseDutyPer = Val(con("tblTaxClassExciseDutyPer"))
                    End With
                    ' The tax class hangs off the HSN object; getTaxClassID reaches it as
                    ' Item.HSN.TaxClass and writes the resolved id to Item.HSN.TaxClassID, which
                    ' the HSN insert then uses.
                    obj4.TaxClass = obj5
                    itm.HSN = obj4


                    tmptransItem.InvID = Mastercon("InvID")
                    tmptransItem.InvID = con("InvID")
                    tmptransItem.Qty = Val(con("Qty"))
                    tmptransItem.Rate = Val(con("Rate"))
                    tmptransItem.UnitId = Val(con("UnitId"))
                    ' Batch and BatchUnique both hold the line's BatchUnique, while BatchCode
                    ' holds the line's own BatchCode. getitemmasterID looks stock up by BatchCode
                    ' and checks barcode clashes by BatchUnique.
                    tmptransItem.Batch = con("BatchuNIQUE")
                    tmptransItem.TaxPer = Val(con("TaxPer"))
                    tmptransItem.TaxAmount = Val(con("TaxAmount"))
                    tmptransItem.Discount = Val(con("Discount"))
                    tmptransItem.MRP = Val(con("MRP"))
                    tmptransItem.SlNo = Val(con("SlNo"))
                    tmptransItem.Prate = Val(con("Prate"))
                    tmptransItem.Free = Val(con("Free"))
                    tmptransItem.SerialNos = con("SerialNos")
                    tmptransItem.ItemDiscount = Val(con("ItemDiscount"))
                    tmptransItem.BatchCode = con("BatchCode")
                    tmptransItem.iCessOnTax = Val(con("iCessOnTax"))
                    tmptransItem.blnCessOnTax = Val(con("blnCessOnTax"))
                    tmptransItem.Expiry = con("Expiry")
                    tmptransItem.ItemDiscountPer = Val(con("ItemDiscountPer"))
                    tmptransItem.RateInclusive = Val(con("RateInclusive"))
                    tmptransItem.ITaxableAmount = Val(con("ITaxableAmount"))
                    tmptransItem.INetAmount = Val(con("INetAmount"))
                    tmptransItem.CGSTTaxPer = Val(con("CGSTTaxPer"))
                    tmptransItem.CGSTTaxAmt = Val(con("CGSTTaxAmt"))
                    tmptransItem.SGSTTaxPer = Val(con("SGSTTaxPer"))
                    tmptransItem.SGSTTaxAmt = Val(con("SGSTTaxAmt"))
                    tmptransItem.IGSTTaxPer = Val(con("IGSTTaxPer"))
                    tmptransItem.IGSTTaxAmt = Val(con("IGSTTaxAmt"))
                    tmptransItem.iRateDiscPer = Val(con("iRateDiscPer"))
                    tmptransItem.iRateDiscount = Val(con("iRateDiscount"))
                    tmptransItem.BatchUnique = con("BatchUnique")
                    tmptransItem.blnQtyIN = Val(con("blnQtyIN"))
                    tmptransItem.CRate = Val(con("CRate"))
                    tmptransItem.Unit = con("Unit")
                    ' The line keeps its own ItemStockID next to the slot's; getitemmasterID
                    ' updates both when it finds or creates a local stock row.
                    tmptransItem.ItemStockID = Val(con("ItemStockID"))
                    tmptransItem.IcessPercent = Val(con("IcessPercent"))
                    tmptransItem.IcessAmt = Val(con("IcessAmt"))
                    tmptransItem.IQtyCompCessPer = Val(con("IQtyCompCessPer"))
                    tmptransItem.IQtyCompCessAmt = Val(con("IQtyCompCessAmt"))
                    tmptransItem.StockMRP = Val(con("StockMRP"))
                    tmptransItem.BaseCRate = Val(con("BaseCRate"))
                    tmptransItem.InonTaxableAmount = Val(con("InonTaxableAmount"))
                    tmptransItem.IAgentCommPercent = Val(con("IAgentCommPercent"))
                    tmptransItem.BlnDelete = Val(con("BlnDelete"))
                    tmptransItem.Id = Val(con("Id"))
                    tmptransItem.StrOfferDetails = Val(con("StrOfferDetails"))
                    tmptransItem.BlnOfferItem = Val(con("BlnOfferItem"))
                    tmptransItem.BalQty = Val(con("BalQty"))

                    tmptransItem.GrossAmount = Val(con("GrossAmount"))
                    tmptransItem.iFloodCessPer = Val(con("iFloodCessPer"))
                    tmptransItem.iFloodCessAmt = Val(con("iFloodCessAmt"))
                    tmptransItem.DiscMode = Val(con("DiscMode"))
                    tmptransItem.Srate1Per = Val(con("Srate1Per"))
                    tmptransItem.Srate2Per = Val(con("Srate2Per"))
                    tmptransItem.Srate3Per = Val(con("Srate3Per"))
                    tmptransItem.Srate4Per = Val(con("Srate4Per"))
                    tmptransItem.Srate5Per = Val(con("Srate5Per"))
                    tmptransItem.Srate1 = Val(con("Srate1"))
                    tmptransItem.Srate2 = Val(con("Srate2"))
                    tmptransItem.Srate3 = Val(con("Srate3"))
                    tmptransItem.Srate4 = Val(con("Srate4"))
                    tmptransItem.Srate5 = Val(con("Srate5"))
                    tmptransItem.Costrate = Val(con("Costrate"))
                    tmptransItem.CostValue = Val(con("CostValue"))
                    tmptransItem.Profit = Val(con("Profit"))
                    tmptransItem.ProfitPer = Val(con("ProfitPer"))

                    ' A line is added only after all its fields were read, so an exception on a
                    ' bad or missing column leaves it out and ends the load in the Catch.
                    transItems.Add(tmptransItem)
                    con.MoveNext()
                End While
                Mastercon.MoveNext()
            End While
            ' Serialising the whole object, lines included, runs before the flag is set, so a
            ' value JsonConvert cannot write leaves JsonCreatedSuccess False and lands in the
            ' Catch.
            Dim jsondata = JsonConvert.SerializeObject(Me)
            tmpsettings.JsonCreatedSuccess = True
        Catch ex As Exception
            ' Any failure, whether bad SQL, a missing column or a failed conversion, is shown to
            ' the user and not rethrown; the caller still gets a constructed object with whatever
            ' was read before it.
            MsgBox(ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Builds a voucher from values already in hand, with an empty line list and no settings; the
    ''' caller adds the lines. The LedgerID argument is a Long but is stored as text. CurrencyID,
    ''' which the loading constructor never reads, is set only by this constructor.
    ''' </summary>
    Sub New(InvId As Decimal, InvNo As String, AutoNum As Decimal, Prefix As String, InvDate As Date, VchType As String, MOP As String, TaxModeID As Decimal, Ledger As clsLedger, Party As String, Discount As Single, TaxAmt As Single, GrossAmt As Single, BillAmt As Single, Cancelled As Decimal, OtherExpense As Single, SalesManID As Decimal, Taxable As Single, NonTaxable As Single, ItemDiscountTotal As Single, RoundOff As Single, UserNarration As String, SortNumber As Decimal, DiscPer As Single, VchTypeID As Decimal, CCID As Decimal, CurrencyID As Decimal, PartyAddress As String, UserID As Integer, AgentID As Decimal, CashDiscount As Single, DPerTypeManualCalcCustomer As Decimal, NetAmount As Single, RefNo As String, CashPaid As Decimal, CardPaid As Decimal, blnWaitforAuthorisation As Decimal, UserIDAuth As Decimal, BillTime As Date, StateID As Decimal, ImplementingStateCode As String, GSTType As String, CGSTTotal As Single, SGSTTotal As Single, IGSTTotal As Single, PartyGSTIN As String, BillType As String, blnHold As Decimal, PriceListID As Decimal, EffectiveDate As Date, partyCode As String, MobileNo As String, Email As String, TaxType As String, QtyTotal As Single, DestCCID As Decimal, AgentCommMode As String, AgentCommAmount As Single, AgentLID As Decimal, BlnStockInsert As Decimal, BlnConverted As Decimal, ConvertedParentVchTypeID As Decimal, ConvertedVchTypeID As Decimal, ConvertedVchNo As String, ConvertedVchID As Decimal, DeliveryNoteDetails As String, OrderDetails As String, IntegrityStatus As String, BalQty As Single, CustomerpointsSettled As Single, blnCashPaid As Decimal, originalsalesinvid As Decimal, retuninvid As Decimal, returnamount As Single, SystemName As String, LastUpdateDate As Date, LastUpdateTime As Date, DeliveryDetails As String, DespatchDetails As String, TermsOfDelivery As String, FloodCessTot As Single, ExtraCharges As Single, processed As Decimal, CessAmountTot As Single, QtyCompCessAmount As Single, GiftVoucherNo As String, GiftVoucherAmount As Single, CounterID As Decimal, LedgerID As Long)
        transItems = New List(Of clsStcokJournalItem)

        Me.InvId = InvId
        Me.InvNo = InvNo
        Me.AutoNum = AutoNum
        Me.Prefix = Prefix

        Me.InvDate = InvDate
        Me.VchType = VchType
        Me.MOP = MOP

        Me.TaxModeID = TaxModeID

        Me.Ledger = Ledger
        Me.Party = Party
        Me.Discount = Discount
        Me.TaxAmt = TaxAmt
        Me.GrossAmt = GrossAmt
        Me.BillAmt = BillAmt
        Me.Cancelled = Cancelled
        Me.OtherExpense = OtherExpense
        Me.SalesManID = SalesManID
        Me.Taxable = Taxable
        Me.NonTaxable = NonTaxable
        Me.ItemDiscountTotal = ItemDiscountTotal
        Me.RoundOff = RoundOff
        Me.UserNarration = UserNarration
        Me.SortNumber = SortNumber

        Me.DiscPer = DiscPer
        Me.VchTypeID = VchTypeID
        Me.CCID = CCID
        Me.CurrencyID = CurrencyID
        Me.PartyAddress = PartyAddress
        Me.UserID = UserID
        Me.AgentID = AgentID
        Me.CashDiscount = CashDiscount

        Me.DPerTypeManualCalcCustomer = DPerTypeManualCalcCustomer
        Me.NetAmount = NetAmount
        Me.RefNo = RefNo
        Me.CashPaid = CashPaid
        Me.CardPaid = CardPaid
        Me.blnWaitforAuthorisation = blnWaitforAuthorisation
        Me.UserIDAuth = UserIDAuth
        Me.BillTime = BillTime
        Me.StateID = StateID

        Me.ImplementingStateCode = ImplementingStateCode
        Me.GSTType = GSTType
        Me.CGSTTotal = CGSTTotal
        Me.SGSTTotal = SGSTTotal
        Me.IGSTTotal = IGSTTotal
        Me.PartyGSTIN = PartyGSTIN
        Me.BillType = BillType
        Me.blnHold = blnHold
        Me.PriceListID = PriceListID

        Me.EffectiveDate = EffectiveDate
        Me.LedgerID = LedgerID
        Me.partyCode = partyCode
        Me.MobileNo = MobileNo
        Me.Email = Email
        Me.TaxType = TaxType
        Me.QtyTotal = QtyTotal
        Me.DestCCID = DestCCID

        Me.AgentCommMode = AgentCommMode
        Me.AgentCommAmount = AgentCommAmount
        Me.AgentLID = AgentLID
        Me.BlnStockInsert = BlnStockInsert
        Me.BlnConverted = BlnConverted
        Me.ConvertedParentVchTypeID = ConvertedParentVchTypeID
        Me.ConvertedVchTypeID = ConvertedVchTypeID
        Me.ConvertedVchNo = ConvertedVchNo
        Me.ConvertedVchID = ConvertedVchID

        Me.DeliveryNoteDetails = DeliveryNoteDetails
        Me.OrderDetails = OrderDetails
        Me.IntegrityStatus = IntegrityStatus
        Me.BalQty = BalQty

        Me.CustomerpointsSettled = CustomerpointsSettled
        Me.blnCashPaid = blnCashPaid
        Me.originalsalesinvid = originalsalesinvid
        Me.retuninvid = retuninvid
        Me.returnamount = returnamount

        Me.SystemName = SystemName
        Me.LastUpdateDate = LastUpdateDate
        Me.LastUpdateTime = LastUpdateTime
        Me.DeliveryDetails = DeliveryDetails
        Me.DespatchDetails = DespatchDetails
        Me.TermsOfDelivery = TermsOfDelivery
        Me.FloodCessTot = FloodCessTot

        Me.ExtraCharges = ExtraCharges
        Me.processed = processed
        Me.CessAmountTot = CessAmountTot
        Me.QtyCompCessAmount = QtyCompCessAmount

        Me.GiftVoucherNo = GiftVoucherNo
        Me.GiftVoucherAmount = GiftVoucherAmount
        Me.CounterID = CounterID

    End Sub

    ''' <summary>
    ''' Mapping entry point, to be called on a loaded voucher. Item-side masters and items are
    ''' handled first and the party ledger last. It returns an empty string when every step
    ''' succeeded; otherwise it returns the first message, and no later step runs, so a failing item
    ''' means the ledger is never resolved.
    ''' </summary>
    Function PrepareClassMapIDSandCreateMasters() As String
        Dim Msg As String = ""
        Msg = getitemmasterID()
        If Msg <> "" Then Return Msg

        Msg = getLedgerID()
        If Msg <> "" Then Return Msg

        Return ""
    End Function
    ''' <summary>
    ''' Replaces the carried ledger id with a local one, matched on the ledger alias name, and
    ''' creates the ledger when no alias matches. It returns an empty string on success, and the SQL
    ''' error, a fixed message or the exception text otherwise.
    ''' </summary>
    Private Function getLedgerID() As String
        Dim Msg As String = ""
        Try
            Dim ledgercon As New sqlControl
            Dim ledgercon1 As New sqlControl
            ' Only ids above 101 are mapped; 101 and below are kept as they are, with no lookup
            ' and no insert. For example, LedgerID 250 whose alias exists locally under LID 37
            ' leaves with LedgerID and Ledger.LID both 37, while LedgerID 100 stays 100.
            If Me.LedgerID > 101 Then
                ' Alias matching is exact text after doubling single quotes, so two ledgers whose
                ' aliases differ only in spacing or case are treated as different here.
                ledgercon.Open("Select LID From tblLedger Where LALiasName='" & Replace(Me.Ledger.LAliasName, "'", "''") & "'")
                If Not ledgercon.eof Then
                    Me.LedgerID = ledgercon("LID")
                    Me.Ledger.LID = ledgercon("LID")
                Else
                    ' No alias match: a new LID comes from GetMaxID on tblLedger, and the ledger
                    ' is inserted from the values the loading constructor put into Ledger. Text
                    ' values have single quotes doubled to stay inside their SQL literals. DOB is
                    ' written as dd-MMM-yyyy text, the entry date is DCSApp.AppDate, and user and
                    ' computer come from DCSApp.
                    Dim id As Double = GetMaxID("tblLedger", "LID", "")
                    Dim ledgerinsertstring As String = " Insert Into tblledger (lid,Lname,LaliasName,CreditDays,targetAmt,eMAILaDDRESS,PHONE,Mobileno,OpBalance,DiscPer,Fax,address,Blnbank,Type,ActiveStatus,DOB,BlnWallet ,blnCoupon ,TransComn,blnSMSWelcome,DLNO ,TDS ,AreaID,PLId,GroupName,AccountGroupId,BlnBillwise,LedgerNameUnicode,LedgerAliasNameUnicode,ContactPerson,StateId,HSNCODE,CGSTTaxPer,SGSTTaxPer,IGSTTaxPer,TaxParameter,TaxParameterType,HSNID,BankAccountNo,BankIFSCCode,BankNote,WhatsAppNo,Entrydate,CustomerCardID,UserID,SystemName,LastUpdateDate,LastUpdateTime) values (" & id & ",'" & Replace(Me.Ledger.LName, "'", "''") & "','" & Replace(Me.Ledger.LAliasName, "'", "''") & "'," & Val(Me.Ledger.CreditDays) & "," & Val(Me.Ledger.TargetAmt) & ",'" & Replace(Me.Ledger.Email, "'", "''") & "','" & Replace(Me.Ledger.Phone, "'", "''") & "','" & Replace(Me.Ledger.MobileNo, "'", "''") & "'," & Val(Me.Ledger.OpBalance) & "," & Val(Me.Ledger.DiscPer) & " ,'" & Replace(Me.Ledger.Fax, "'", "''") & "','" & Replace(Me.Ledger.Address, "'", "''") & "'," & Me.Ledger.BlnBank & ",'" & Replace(Me.Ledger.Type, "'", "''") & "'," & Me.Ledger.ActiveStatus & ",'" & Format(Me.Ledger.DOB, "dd-MMM-yyyy") & "'," & Me.Ledger.BlnWallet & "," & Me.Ledger.blnCoupon & "," & Val(Me.Ledger.TransComn) & "," & Me.Ledger.BlnSmsWelcome & ",'" & Replace(Me.Ledger.DLNO, "'", "''") & "','" & Me.Ledger.TDSPer & "'," & Val(Me.Ledger.AreaID) & "," & Val(Me.Ledger.PLID) & ",'" & Replace(Me.Ledger.GroupName, "'", "''") & "','" & Me.Ledger.AccountGroupID & "'," & Me.Ledger.blnBillWise & ",N'" & Replace(Me.Ledger.LedgerNameUnicode, "'", "''") & "',N'" & Replace(Me.Ledger.LedgerAliasNameUnicode, "'", "''") & "','" & Replace(Me.Ledger.ContactPerson, "'", "''") & "'," & Me.Ledger.StateID & ",'" & Replace(Me.Ledger.HSNCODE, "'", "''") & "'," & Val(Me.Ledger.CGSTTaxPer) & "," & Val(Me.Ledger.SGSTTaxPer) & "," & Val(Me.Ledger.IGSTTaxPer) & ",'" & Replace(Me.Ledger.TaxParameter, "'", "''") & "','" & Replace(Me.Ledger.TaxParameterType, "'", "''") & "'," & Me.Ledger.HSNID & " , '" & Replace(Me.Ledger.BankAccountNo, "'", "''") & "' , '" & Replace(Me.Ledger.BankIFSCCode, "'", "''") & "', '" & Replace(Me.Ledger.BankNote, "'", "''") & "'," & Val(Me.Ledger.WhatsAppNo) & ",'" & DCSApp.AppDate & "'," & Me.Ledger.CustomerCardID & "," & DCSApp.strUserID & " , '" & DCSApp.StrComputerName & "' , '" & Format(Now(), "dd/MMM/yyyy") & "','" & Format(Now(), "HH:mm:ss") & "')"

                    ledgercon1.Execute(ledgerinsertstring)
                    ' Success needs both empty Exception text and a positive RecordCount; only
                    ' then do LedgerID and Ledger.LID switch to the new id, so after a failure
                    ' both keep the carried id.
                    If ledgercon1.Exception <> "" Then
                        Return ledgercon1.Exception.ToString()
                    Else
                        If ledgercon1.RecordCount > 0 Then
                            Me.LedgerID = id
                            Me.Ledger.LID = id
                        Else
                            Return "Ledger creation failed. Reason unknown"
                        End If
                    End If

                End If
            End If

            ledgercon.Dispose()
            ledgercon1.Dispose()

            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' Gives each line a local ItemID and stock id, creating item master and stock rows where none
    ''' match. The referenced masters are resolved first, because the item insert writes
    ''' Category.CategoryID, Manufacturer.MnfID, UNIT.UnitID and HSN.HSNID. A message from any of
    ''' them returns before any item is touched.
    ''' </summary>
    Private Function getitemmasterID() As String
        Dim Msg As String = ""
        Try
            ' getHSNID resolves tax classes itself before HSN codes, so this order gives tax
            ' class, HSN, unit, manufacturer, category.
            Msg = getHSNID()
            If Msg <> "" Then
                Return Msg
            End If

            Msg = getUnitID()
            If Msg <> "" Then
                Return Msg
            End If

            Msg = getmnfID()
            If Msg <> "" Then
                Return Msg
            End If

            Msg = getcategoryID()
            If Msg <> "" Then
                Return Msg
            End If


        Catch ex As Exception
        End Try
        Try
            Dim i As Long = 0
            ' Carried item and stock ids are zeroed first, so an id left on a line's item
            ' afterwards was read from or written to the local tables, not brought from the source
            ' rows.
            For i = 0 To transItems.Count - 1
                transItems(i).Item.ItemStock.ItemStockID = 0
                transItems(i).Item.ItemID = 0
                Dim itemcon As New sqlControl
                ' Up to three lookups, each run only when the previous one found nothing. The
                ' first matches the line's BatchCode against local stock barcodes; the second
                ' matches the item code with any of its stock rows; the third matches the item
                ' code in the master alone and returns ItemstockID 0. So a known item with a new
                ' barcode matches the second query and takes that stock row's id, and a non-zero
                ' id there skips batch creation below.
                itemcon.Open("SELECT        dbo.tblItemStock.BatchCode, dbo.tblItemMaster.BlnExpiry, dbo.tblItemMaster.BatchMode, dbo.tblItemStock.ItemStockID, dbo.tblItemMaster.ItemID, dbo.tblItemMaster.ItemCode
                        FROM            dbo.tblItemStock INNER JOIN                          dbo.tblItemMaster ON dbo.tblItemStock.ItemID = dbo.tblItemMaster.ItemID WHERE        dbo.tblItemStock.BatchCode = '" & transItems(i).BatchCode.Replace("'", "''") & "'")

                If itemcon.eof Then
                    itemcon.Open("SELECT        dbo.tblItemStock.BatchCode, dbo.tblItemMaster.BlnExpiry, dbo.tblItemMaster.BatchMode, dbo.tblItemStock.ItemStockID, dbo.tblItemMaster.ItemID, dbo.tblItemMaster.ItemCode
                        FROM            dbo.tblItemStock INNER JOIN                          dbo.tblItemMaster ON dbo.tblItemStock.ItemID = dbo.tblItemMaster.ItemID WHERE        dbo.tblItemMaster.itemCode = '" & transItems(i).Item.ItemCode.Replace("'", "''") & "'")
                    If itemcon.eof Then
                        itemcon.Open("SELECT        BlnExpiry, BatchMode, ItemID, ItemCode , 0 as ItemstockID  FROM            dbo.tblItemMaster WHERE        (ItemCode = '" & transItems(i).Item.ItemCode.Replace("'", "''") & "')")
                    End If
                End If

                ' An item that exists locally must agree on BlnExpiry and BatchMode. A mismatch
                ' shows a message and returns it, stopping every remaining line and the ledger
                ' step.
                If Not itemcon.eof Then
                    If Val(itemcon("BlnExpiry")) <> transItems(i).Item.BlnExpiry Then
                        MsgBox("Item " & itemcon("ItemCode") & " created local system with different expiry settings. import aborted")
                        Return "Item " & itemcon("ItemCode") & " created local system with different expiry settings. import aborted"
                    End If

                    ' Both sides are upper-cased before comparing, so a BatchMode stored as abc
                    ' locally and ABC in the source counts as the same mode.
                    If UCase(itemcon("BatchMode")) <> transItems(i).Item.BatchMode.ToUpper Then
                        MsgBox("Item " & itemcon("ItemCode") & " created local system with different batch mode settings. import aborted")
                        Return "Item " & itemcon("ItemCode") & " created local system with different batch mode settings. import aborted"
                    End If
                End If

                ' A match gives the line its local ItemID and stock id, and both the line-level
                ' and the slot-level stock ids are set so they stay in step.
                If Not itemcon.eof Then
                    transItems(i).Item.ItemID = itemcon("ItemID")
                    transItems(i).ItemStockID = itemcon("ItemstockID")

                    transItems(i).Item.ItemStock.ItemStockID = itemcon("ItemstockID")
                    transItems(i).Item.ItemStock.ItemID = itemcon("ItemID")

                Else
                    ' No local item: a new ItemID from GetMaxID is used for the master insert,
                    ' taken through ItemStock.ItemID. ActiveStatus 1, IntLocal 0 and Qty 0 are
                    ' written whatever the source held. Both the Manufacturer and MNFID columns
                    ' get the resolved manufacturer id, and the Unit column gets the unit's name.
                    transItems(i).Item.ItemID = GetMaxID("tblItemMaster", "ItemID", "")
                    transItems(i).Item.ItemStock.ItemID = Val(transItems(i).Item.ItemID)


                    Dim insertcon As New sqlControl
                    insertcon.Execute("INSERT INTO [dbo].[tblItemMaster]            ([ItemID]
                                   ,[ItemCode]
                                   ,[ItemName]
                                   ,[CategoryID]
                                   ,[Description]
                                   ,[Unit]
                                   ,[MRP]
                                   ,[ROL]
                                   ,[Rack]
                                   ,[Manufacturer]
                                   ,[ActiveStatus]
                                   ,[IntLocal]
                                   ,[ProductType]
                                   ,[ProductTypeID]
                                   ,[LedgerID]
                                   ,[UNITID]
                                   ,[Notes]
                                   ,[agentCommPer]
                                   ,[Coolie]
                                   ,[FinishedGoodID]
                                   ,[MinRate]
                                   ,[MaxRate]
                                   ,[PLUNo]
                                   ,[HSNID]
                                   ,[iCatDiscPer]
                                   ,[IPGDiscPer]
                                   ,[ImanDiscPer]
                                   ,[ItemNameUniCode]
                                   ,[Minqty]
                                   ,[MNFID]
                                   ,[PGID]
                                   ,[ItemCodeUniCode]
                                   ,[UPC]
                                   ,[BatchMode]
                                   ,[BlnExpiry]
                                   ,[Qty]
                                   ,[MaxQty]
                                   ,[IntNoOrWeight]
                                   )
                             VALUES
                                   (" & transItems(i).Item.ItemStock.ItemID & "
                                   ,'" & transItems(i).Item.ItemCode.Replace("'", "''") & "'
                                   ,'" & transItems(i).Item.ItemName.Replace("'", "''") & "'
                                   ," & transItems(i).Item.Category.CategoryID & "
                                   ,'" & transItems(i).Item.Description.Replace("'", "''") & "'
                                   ,'" & transItems(i).Item.UNIT.UnitName.Replace("'", "''") & "'
                                   ," & transItems(i).Item.MRP & "
                                   ," & transItems(i).Item.ROL & "
                                   ,'" & transItems(i).Item.Rack.Replace("'", "''") & "'
                                   ," & transItems(i).Item.Manufacturer.MnfID & "
                                   ,1
                                   ,0
                                   ,'" & Replace(transItems(i).Item.ProductType, "'", "''") & "'
                                   ," & transItems(i).Item.ProductTypeID & "
                                   ," & transItems(i).Item.LedgerID & "
                                   ," & transItems(i).Item.UNIT.UnitID & "
                                   ,'" & transItems(i).Item.Notes.Replace("'", "''") & "'
                                   ," & transItems(i).Item.agentCommPer & "
                                   ," & transItems(i).Item.Coolie & "
                                   ," & transItems(i).Item.FinishedGoodID & "
                                   ," & transItems(i).Item.MinRate & "
                                   ," & transItems(i).Item.MaxRate & "
                                   ,'" & Replace(transItems(i).Item.PLUNo, "'", "''") & "'
                                   ," & transItems(i).Item.HSN.HSNID & "
                                   ," & transItems(i).Item.iCatDiscPer & "
                                   ," & transItems(i).Item.IPGDiscPer & "
                                   ," & transItems(i).Item.ImanDiscPer & "
                                   ,N'" & transItems(i).Item.ItemNameUniCode.Replace("'", "''") & "'
                                   ," & transItems(i).Item.Minqty & "
                                   ," & transItems(i).Item.Manufacturer.MnfID & "
                                   ," & transItems(i).Item.PGID & "
                                   ,N'" & transItems(i).Item.ItemCodeUniCode.Replace("'", "''") & "'
                                   ,'" & transItems(i).Item.UPC.Replace("'", "''") & "'
                                   ,'" & Replace(transItems(i).Item.BatchMode, "'", "''") & "'
                                   ," & transItems(i).Item.BlnExpiry & "
                                   ,0
                                   ," & transItems(i).Item.MaxQty & "
                                   ," & transItems(i).Item.IntNoOrWeight & ")")

                    ' As in every insert here, error text from sqlControl or a zero RecordCount
                    ' ends the mapping with a message.
                    If insertcon.Exception <> "" Then
                        Return insertcon.Exception
                    Else
                        If insertcon.RecordCount > 0 Then
                        Else
                            Return "Item creation failed. Reason unknown"
                        End If
                    End If
                End If

                ' A zero stock id means no lookup gave a batch: either the item is new, or it was
                ' found only by code with no stock row. A stock row is then created for the line.
                If transItems(i).Item.ItemStock.ItemStockID = 0 Then
                    'create batch. and update batch information

                    Dim cmd As New sqlControl
                    Dim brc As New clsBatchModes
                    Dim brccon As New sqlControl
                    ' Before creating, the line's BatchUnique is checked against every local stock
                    ' barcode. If any stock row already uses it, mapping stops, because the new
                    ' row would repeat that barcode.
                    brccon.Open("Select ItemCode from tblitemmaster , tblitemStock where tblitemStock.ItemId =tblitemmaster.ItemId  and  tblitemStock.BatchCode = '" & Replace(transItems(i).BatchUnique, "'", "''") & "'")
                    If Not brccon.eof Then
                        Return "Barcode already exist for " & brccon("ItemCode") & ". So can't create again."
                    End If

                    Dim con As New sqlControl

                    Dim itemstockgroupid As Long = 0
                    ' BatchMode picks the shape. A NormalItem or BoardRateProductSingleBarcode
                    ' item with exactly one unit gets a single stock row here. Such an item with
                    ' any other unit count, and every other mode, goes to the grouped path at
                    ' label 1.
                    Select Case transItems(i).Item.BatchMode.ToUpper
                        Case brc.NormalItem, brc.BoardRateProductSingleBarcode
                            If Val(transItems(i).Item.UNIT.NoOfUnit) = 1 Then
                                ' Each created stock row, or set of rows for one line, gets its
                                ' ItemStockGroupId from GetMaxID, so rows written for the same
                                ' line share one group.
                                itemstockgroupid = GetMaxID("tblItemStock", "ItemStockGroupId", "")


                                ' The row writes the item's MRP rather than the slot's, expiry as
                                ' dd-MMM-yyyy text and ActiveStatus 1, with quotes doubled in
                                ' every text value; its BatchCode comes from the stock slot, not
                                ' the line.
                                cmd.Execute(" INSERT INTO tblItemStock(ItemID,BatchUnique,BatchCode,MRP,Prate,Crate,Srate1,Srate2,Srate3,Srate4,Srate5,Srate1Per,Srate2Per,Srate3Per,Srate4Per,Srate5Per,mrpper,Unit1Conv,Expirydate,SerialNo1,SerialNo2,SerialNo3,UnitID,DiscMode,Unit2Conv,Unit3Conv,Unit2BatchUnique,Unit3BatchUnique,Unit1,Unit2,Unit3,ActiveStatus,itemStockGroupId,BatchID)            VALUES( " & Val(transItems(i).Item.ItemID) & ",'" & Replace(transItems(i).Item.ItemStock.BatchUnique, "'", "''") & "','" & Replace(transItems(i).Item.ItemStock.BatchCode, "'", "''") & "'," & Val(transItems(i).Item.MRP) & "," & Val(transItems(i).Item.ItemStock.Prate) & " ," & Val(transItems(i).Item.ItemStock.Crate) & "," & Val(transItems(i).Item.ItemStock.Srate1) & "," & Val(transItems(i).Item.ItemStock.Srate2) & "," & Val(transItems(i).Item.ItemStock.Srate3) & "," & Val(transItems(i).Item.ItemStock.Srate4) & "," & Val(transItems(i).Item.ItemStock.Srate5) & "," & Val(transItems(i).Item.ItemStock.Srate1Per) & "," & Val(transItems(i).Item.ItemStock.Srate2Per) & "," & Val(transItems(i).Item.ItemStock.Srate3Per) & "," & Val(transItems(i).Item.ItemStock.Srate4Per) & "," & Val(transItems(i).Item.ItemStock.Srate5Per) & "," & Val(transItems(i).Item.ItemStock.MRPPER) & "," & Val(transItems(i).Item.ItemStock.Unit1Conv) & ",'" & Format(transItems(i).Item.ItemStock.Expirydate, "dd-MMM-yyyy") & "','" & Replace(transItems(i).Item.ItemStock.SerialNo1, "'", "''") & "','" & Replace(transItems(i).Item.ItemStock.SerialNo2, "'", "''") & "','" & Replace(transItems(i).Item.ItemStock.SerialNo3, "'", "''") & "'," & Val(transItems(i).Item.ItemStock.UnitID) & "," & Val(transItems(i).Item.ItemStock.DiscMode) & "," & Val(transItems(i).Item.ItemStock.Unit2Conv) & "," & Val(transItems(i).Item.ItemStock.Unit3Conv) & ",'" & Replace(transItems(i).Item.ItemStock.Unit2BatchUnique, "'", "''") & "','" & Replace(transItems(i).Item.ItemStock.Unit3BatchUnique, "'", "''") & "','" & Replace(transItems(i).Item.ItemStock.Unit1, "'", "''") & "','" & Replace(transItems(i).Item.ItemStock.Unit2, "'", "''") & "','" & Replace(transItems(i).Item.ItemStock.Unit3, "'", "''") & "'," & 1 & "," & itemstockgroupid & "," & transItems(i).Item.ItemStock.BatchID & ")")
                                If cmd.Exception <> "" Then
                                    Return cmd.Exception
                                Else
                                    If cmd.RecordCount > 0 Then
                                    Else
                                        Return "Item creation failed. Reason unknown"
                                    End If
                                End If
                            Else

                                ' A multi-unit item of these two modes is sent to the grouped
                                ' path, so it is stored the same way as items of other modes.
                                GoTo 1

                            End If
                        Case Else
1:
                            ' Grouped path: up to three stock rows, one per slot, all with the
                            ' same ItemStockGroupId. The primary row is written only when its
                            ' BatchUnique is non-empty; a line without one gets no primary row and
                            ' keeps stock id 0 unless the read-back below finds its BatchCode.
                            itemstockgroupid = GetMaxID("tblItemStock", "ItemStockGroupId", "")

                            If Replace(transItems(i).Item.ItemStock.BatchUnique, "'", "''") <> "" Then
                                cmd.Execute(" INSERT INTO tblItemStock(ItemID,BatchUnique,BatchCode,MRP,Prate,Crate,Srate1,Srate2,Srate3,Srate4,Srate5,Srate1Per,Srate2Per,Srate3Per,Srate4Per,Srate5Per,mrpper,Unit1Conv,Expirydate,SerialNo1,SerialNo2,SerialNo3,UnitID,DiscMode,Unit2Conv,Unit3Conv,Unit2BatchUnique,Unit3BatchUnique,Unit1,Unit2,Unit3,ActiveStatus,itemStockGroupId,BatchID)            VALUES( " & Val(transItems(i).Item.ItemID) & ",'" & Replace(transItems(i).Item.ItemStock.BatchUnique, "'", "''") & "','" & Replace(transItems(i).Item.ItemStock.BatchCode, "'", "''") & "'," & Val(transItems(i).Item.MRP) & "," & Val(transItems(i).Item.ItemStock.Prate) & " ," & Val(transItems(i).Item.ItemStock.Crate) & "," & Val(transItems(i).Item.ItemStock.Srate1) & "," & Val(transItems(i).Item.ItemStock.Srate2) & "," & Val(transItems(i).Item.ItemStock.Srate3) & "," & Val(transItems(i).Item.ItemStock.Srate4) & "," & Val(transItems(i).Item.ItemStock.Srate5) & "," & Val(transItems(i).Item.ItemStock.Srate1Per) & "," & Val(transItems(i).Item.ItemStock.Srate2Per) & "," & Val(transItems(i).Item.ItemStock.Srate3Per) & "," & Val(transItems(i).Item.ItemStock.Srate4Per) & "," & Val(transItems(i).Item.ItemStock.Srate5Per) & "," & Val(transItems(i).Item.ItemStock.MRPPER) & "," & Val(transItems(i).Item.ItemStock.Unit1Conv) & ",'" & Format(transItems(i).Item.ItemStock.Expirydate, "dd-MMM-yyyy") & "','" & Replace(transItems(i).Item.ItemStock.SerialNo1, "'", "''") & "','" & Replace(transItems(i).Item.ItemStock.SerialNo2, "'", "''") & "','" & Replace(transItems(i).Item.ItemStock.SerialNo3, "'", "''") & "'," & Val(transItems(i).Item.ItemStock.UnitID) & "," & Val(transItems(i).Item.ItemStock.DiscMode) & "," & Val(transItems(i).Item.ItemStock.Unit2Conv) & "," & Val(transItems(i).Item.ItemStock.Unit3Conv) & ",'" & Replace(transItems(i).Item.ItemStock.Unit2BatchUnique, "'", "''") & "','" & Replace(transItems(i).Item.ItemStock.Unit3BatchUnique, "'", "''") & "','" & Replace(transItems(i).Item.ItemStock.Unit1, "'", "''") & "','" & Replace(transItems(i).Item.ItemStock.Unit2, "'", "''") & "','" & Replace(transItems(i).Item.ItemStock.Unit3, "'", "''") & "'," & 1 & "," & itemstockgroupid & "," & transItems(i).Item.ItemStock.BatchID & ")")
                                If cmd.Exception <> "" Then
                                    Return cmd.Exception
                                Else
                                    If cmd.RecordCount > 0 Then
                                    Else
                                        Return "Item creation failed. Reason unknown"
                                    End If
                                End If


                            End If


                            ' The second slot is written only when its BatchUnique is neither
                            ' Nothing nor DBNull nor empty, and it takes the same group id and the
                            ' item's MRP.
                            If Not transItems(i).Item.ItemStock2.BatchUnique Is Nothing Then
                                If Not IsDBNull(transItems(i).Item.ItemStock2.BatchUnique) Then

                                    If Replace(transItems(i).Item.ItemStock2.BatchUnique, "'", "''") <> "" Then
                                        cmd.Execute(" INSERT INTO tblItemStock(ItemID,BatchUnique,BatchCode,MRP,Prate,Crate,Srate1,Srate2,Srate3,Srate4,Srate5,Srate1Per,Srate2Per,Srate3Per,Srate4Per,Srate5Per,mrpper,Unit1Conv,Expirydate,SerialNo1,SerialNo2,SerialNo3,UnitID,DiscMode,Unit2Conv,Unit3Conv,Unit2BatchUnique,Unit3BatchUnique,Unit1,Unit2,Unit3,ActiveStatus,itemStockGroupId,BatchID)            VALUES( " & Val(transItems(i).Item.ItemID) & ",'" & Replace(transItems(i).Item.ItemStock2.BatchUnique, "'", "''") & "','" & Replace(transItems(i).Item.ItemStock2.BatchCode, "'", "''") & "'," & Val(transItems(i).Item.MRP) & "," & Val(transItems(i).Item.ItemStock2.Prate) & " ," & Val(transItems(i).Item.ItemStock2.Crate) & "," & Val(transItems(i).Item.ItemStock2.Srate1) & "," & Val(transItems(i).Item.ItemStock2.Srate2) & "," & Val(transItems(i).Item.ItemStock2.Srate3) & "," & Val(transItems(i).Item.ItemStock2.Srate4) & "," & Val(transItems(i).Item.ItemStock2.Srate5) & "," & Val(transItems(i).Item.ItemStock2.Srate1Per) & "," & Val(transItems(i).Item.ItemStock2.Srate2Per) & "," & Val(transItems(i).Item.ItemStock2.Srate3Per) & "," & Val(transItems(i).Item.ItemStock2.Srate4Per) & "," & Val(transItems(i).Item.ItemStock2.Srate5Per) & "," & Val(transItems(i).Item.ItemStock2.MRPPER) & "," & Val(transItems(i).Item.ItemStock2.Unit1Conv) & ",'" & Format(transItems(i).Item.ItemStock2.Expirydate, "dd-MMM-yyyy") & "','" & Replace(transItems(i).Item.ItemStock2.SerialNo1, "'", "''") & "','" & Replace(transItems(i).Item.ItemStock2.SerialNo2, "'", "''") & "','" & Replace(transItems(i).Item.ItemStock2.SerialNo3, "'", "''") & "'," & Val(transItems(i).Item.ItemStock2.UnitID) & "," & Val(transItems(i).Item.ItemStock2.DiscMode) & "," & Val(transItems(i).Item.ItemStock2.Unit2Conv) & "," & Val(transItems(i).Item.ItemStock2.Unit3Conv) & ",'" & Replace(transItems(i).Item.ItemStock2.Unit2BatchUnique, "'", "''") & "','" & Replace(transItems(i).Item.ItemStock2.Unit3BatchUnique, "'", "''") & "','" & Replace(transItems(i).Item.ItemStock2.Unit1, "'", "''") & "','" & Replace(transItems(i).Item.ItemStock2.Unit2, "'", "''") & "','" & Replace(transItems(i).Item.ItemStock2.Unit3, "'", "''") & "'," & 1 & "," & itemstockgroupid & "," & transItems(i).Item.ItemStock2.BatchID & ")")
                                        If cmd.Exception <> "" Then
                                            Return cmd.Exception
                                        Else
                                            If cmd.RecordCount > 0 Then
                                            Else
                                                Return "Item creation failed. Reason unknown"
                                            End If
                                        End If
                                    End If
                                End If
                            End If


                            ' Same rule for the third slot: written only with a non-empty
                            ' BatchUnique, sharing the group id of the rows above.
                            If Not transItems(i).Item.ItemStock3.BatchUnique Is Nothing Then
                                If Not IsDBNull(transItems(i).Item.ItemStock3.BatchUnique) Then

                                    If Replace(transItems(i).Item.ItemStock3.BatchUnique, "'", "''") <> "" Then
                                        cmd.Execute(" INSERT INTO tblItemStock(ItemID,BatchUnique,BatchCode,MRP,Prate,Crate,Srate1,Srate2,Srate3,Srate4,Srate5,Srate1Per,Srate2Per,Srate3Per,Srate4Per,Srate5Per,mrpper,Unit1Conv,Expirydate,SerialNo1,SerialNo2,SerialNo3,UnitID,DiscMode,Unit2Conv,Unit3Conv,Unit2BatchUnique,Unit3BatchUnique,Unit1,Unit2,Unit3,ActiveStatus,itemStockGroupId,BatchID)            VALUES( " & Val(transItems(i).Item.ItemID) & ",'" & Replace(transItems(i).Item.ItemStock3.BatchUnique, "'", "''") & "','" & Replace(transItems(i).Item.ItemStock3.BatchCode, "'", "''") & "'," & Val(transItems(i).Item.MRP) & "," & Val(transItems(i).Item.ItemStock3.Prate) & " ," & Val(transItems(i).Item.ItemStock3.Crate) & "," & Val(transItems(i).Item.ItemStock3.Srate1) & "," & Val(transItems(i).Item.ItemStock3.Srate2) & "," & Val(transItems(i).Item.ItemStock3.Srate3) & "," & Val(transItems(i).Item.ItemStock3.Srate4) & "," & Val(transItems(i).Item.ItemStock3.Srate5) & "," & Val(transItems(i).Item.ItemStock3.Srate1Per) & "," & Val(transItems(i).Item.ItemStock3.Srate2Per) & "," & Val(transItems(i).Item.ItemStock3.Srate3Per) & "," & Val(transItems(i).Item.ItemStock3.Srate4Per) & "," & Val(transItems(i).Item.ItemStock3.Srate5Per) & "," & Val(transItems(i).Item.ItemStock3.MRPPER) & "," & Val(transItems(i).Item.ItemStock3.Unit1Conv) & ",'" & Format(transItems(i).Item.ItemStock3.Expirydate, "dd-MMM-yyyy") & "','" & Replace(transItems(i).Item.ItemStock3.SerialNo1, "'", "''") & "','" & Replace(transItems(i).Item.ItemStock3.SerialNo2, "'", "''") & "','" & Replace(transItems(i).Item.ItemStock3.SerialNo3, "'", "''") & "'," & Val(transItems(i).Item.ItemStock3.UnitID) & "," & Val(transItems(i).Item.ItemStock3.DiscMode) & "," & Val(transItems(i).Item.ItemStock3.Unit2Conv) & "," & Val(transItems(i).Item.ItemStock3.Unit3Conv) & ",'" & Replace(transItems(i).Item.ItemStock3.Unit2BatchUnique, "'", "''") & "','" & Replace(transItems(i).Item.ItemStock3.Unit3BatchUnique, "'", "''") & "','" & Replace(transItems(i).Item.ItemStock3.Unit1, "'", "''") & "','" & Replace(transItems(i).Item.ItemStock3.Unit2, "'", "''") & "','" & Replace(transItems(i).Item.ItemStock3.Unit3, "'", "''") & "'," & 1 & "," & itemstockgroupid & "," & transItems(i).Item.ItemStock3.BatchID & ")")
                                        If cmd.Exception <> "" Then
                                            Return cmd.Exception
                                        Else
                                            If cmd.RecordCount > 0 Then
                                            Else
                                                Return "Item creation failed. Reason unknown"
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                    End Select


                    ' The new stock is read back by the line's BatchCode to learn the ids the
                    ' database gave it. The insert wrote the stock slot's BatchCode, so the two
                    ' must match for the ids to be found; if no row has that BatchCode, the stock
                    ' ids stay 0.
                    itemcon.Open("SELECT        dbo.tblItemStock.BatchCode, dbo.tblItemMaster.BlnExpiry, dbo.tblItemMaster.BatchMode, dbo.tblItemStock.ItemStockID, dbo.tblItemMaster.ItemID, dbo.tblItemMaster.ItemCode
                                        FROM            dbo.tblItemStock INNER JOIN                          dbo.tblItemMaster ON dbo.tblItemStock.ItemID = dbo.tblItemMaster.ItemID WHERE        dbo.tblItemStock.BatchCode = '" & transItems(i).BatchCode.Replace("'", "''") & "'")
                    If Not itemcon.eof Then
                        transItems(i).Item.ItemID = itemcon("ItemID")
                        transItems(i).ItemStockID = itemcon("ItemstockID")

                        transItems(i).Item.ItemStock.ItemStockID = itemcon("ItemstockID")
                        transItems(i).Item.ItemStock.ItemID = itemcon("ItemID")
                    End If
                End If


            Next
            ' Empty string: every line has been given a local ItemID, and a stock id wherever a
            ' stock row was found or created.
            Return ""

        Catch ex As Exception
            ' The exception text is shown with Item appended and returned without it, ending the
            ' mapping before the ledger step.
            MsgBox(ex.Message & "Item")
            Return ex.Message

        End Try

    End Function
    ''' <summary>
    ''' Maps each line's unit to a local UnitID by exact UnitName. If the name is unknown, it
    ''' inserts the unit with its default and alternate names and conversions under a new GetMaxID
    ''' id. Lines are handled in order, so the first failing insert returns its message and later
    ''' lines keep their carried UnitID.
    ''' </summary>
    Private Function getUnitID() As String

        Try
            Dim i As Long = 0
            For i = 0 To transItems.Count - 1
                Dim unitcon As New sqlControl
                ' Lookup is by name only; a local unit with the same name but different
                ' conversions is reused as it stands, and its conversions are not compared.
                unitcon.Open("Select unitID from tblUnit where UnitName='" & transItems(i).Item.UNIT.UnitName.Replace("'", "''") & "'")
                If Not unitcon.eof Then
                    transItems(i).Item.UNIT.UnitID = Val(unitcon("Unitid"))
                Else
                    ' The new id is set on the unit before the insert, so after a failed insert
                    ' the object already holds that id while the method returns the message.
                    transItems(i).Item.UNIT.UnitID = GetMaxID("tblUnit", "UnitID", "")

                    Dim insertcon As New sqlControl
                    insertcon.Execute("INSERT INTO [dbo].[tblUnit]
                               ([UnitID]
                               ,[UnitName]
                               ,[DefaultUnitName]
                               ,[DefaultUnitConv]
                               ,[AlterUnitName]
                               ,[AlterUnitConv]
                               ,[Alter2UnitName]
                               ,[Alter2UnitConv]
                               ,[NoOfUnit]           )
                         VALUES
                               (" & transItems(i).Item.UNIT.UnitID & "
                               ,'" & transItems(i).Item.UNIT.UnitName.Replace("'", "''") & "'
                               ,'" & transItems(i).Item.UNIT.DefaultUnitName.Replace("'", "''") & "'
                               ," & transItems(i).Item.UNIT.DefaultUnitConv & "
                               ,'" & transItems(i).Item.UNIT.AlterUnitName.Replace("'", "''") & "'
                               ," & transItems(i).Item.UNIT.AlterUnitConv & "
                               ,'" & transItems(i).Item.UNIT.Alter2UnitName.Replace("'", "''") & "'
                               ," & transItems(i).Item.UNIT.Alter2UnitConv & "
                               ," & transItems(i).Item.UNIT.NoOfUnit & ")")

                    ' Same success rule as the other inserts: empty Exception text and a positive
                    ' RecordCount, otherwise a message is returned.
                    If insertcon.Exception <> "" Then
                        Return insertcon.Exception
                    Else
                        If insertcon.RecordCount > 0 Then
                        Else
                            Return "Unit creation failed. Reason unknown"
                        End If
                    End If
                End If
            Next
            Return ""

        Catch ex As Exception
            MsgBox(ex.Message & "UNITID")
            Return ex.Message & "UNITID"

        End Try

    End Function
    ''' <summary>
    ''' Same pattern for manufacturers: the resolved id ends up in Manufacturer.MnfID, which the
    ''' item insert writes to both its Manufacturer and MNFID columns.
    ''' </summary>
    Private Function getmnfID() As String
        Try
            Dim i As Long = 0
            For i = 0 To transItems.Count - 1
                Dim mnfcon As New sqlControl
                ' The lookup trims the name, while the insert below writes the name untrimmed,
                ' along with MnfID and DiscPer.
                mnfcon.Open("Select mnfID from tblmanufacturer where mnfName='" & Trim(transItems(i).Item.Manufacturer.MnfName.Replace("'", "''")) & "'")
                If Not mnfcon.eof Then
                    transItems(i).Item.Manufacturer.MnfID = Val(mnfcon("mnfID"))
                Else
                    transItems(i).Item.Manufacturer.MnfID = GetMaxID("tblmanufacturer", "mnfID", "")
                    Dim insertcon As New sqlControl
                    insertcon.Execute("INSERT INTO [dbo].[tblManufacturer]
                           ([MnfID]
                           ,[MnfName]
                           ,[DiscPer]  )
                     VALUES
                           (" & Val(transItems(i).Item.Manufacturer.MnfID) & "
                           ,'" & transItems(i).Item.Manufacturer.MnfName.Replace("'", "''") & "'
                           ," & Val(transItems(i).Item.Manufacturer.DiscPer) & ")")
                    If insertcon.Exception <> "" Then
                        Return insertcon.Exception
                    Else
                        If insertcon.RecordCount > 0 Then
                        Else
                            Return "Manufacturer creation failed. Reason unknown"
                        End If
                    End If
                End If
            Next
            Return ""

        Catch ex As Exception
            MsgBox(ex.Message & "manufacturer")
            Return ex.Message & "manufacturer"

        End Try

    End Function
    ''' <summary>
    ''' Same pattern for categories, matched on the exact category name. A new category is written
    ''' with its name trimmed, its Remarks, ParentID, HID and CatDiscPer; the loading constructor
    ''' fills only the id, name, Remarks and discount, so ParentID and HID keep the category
    ''' object's defaults.
    ''' </summary>
    Private Function getcategoryID() As String
        Try
            Dim i As Long = 0
            For i = 0 To transItems.Count - 1
                Dim CategoryCon As New sqlControl
                ' Quotes are doubled before the lookup, so a category name containing an
                ' apostrophe still matches its stored text.
                CategoryCon.Open("Select categoryID from tblcategories where category='" & transItems(i).Item.Category.Category.Replace("'", "''") & "'")
                If Not CategoryCon.eof Then
                    transItems(i).Item.Category.CategoryID = Val(CategoryCon("categoryID"))
                Else
                    transItems(i).Item.Category.CategoryID = GetMaxID("tblcategories", "categoryID", "")
                    Dim insertcategory As New sqlControl
                    insertcategory.Execute("INSERT INTO [dbo].[tblCategories]
                               ([CategoryID]
                               ,[Category]
                               ,[Remarks]
                               ,[ParentID]
                               ,[HID]
                               ,[CatDiscPer])
                         VALUES
                               (" & Val(transItems(i).Item.Category.CategoryID) & "
                               ,'" & Trim(transItems(i).Item.Category.Category.Replace("'", "''")) & "'
                               ,'" & transItems(i).Item.Category.Remarks.Replace("'", "''") & "'
                               ," & Val(transItems(i).Item.Category.ParentID) & "
                               ,'" & Val(transItems(i).Item.Category.HID) & "'
                               ," & Val(transItems(i).Item.Category.CatDiscPer) & ")")

                    If insertcategory.Exception <> "" Then
                        Return insertcategory.Exception
                    Else
                        If insertcategory.RecordCount > 0 Then
                        Else
                            Return "Category creation failed. Reason unknown"
                        End If
                    End If
                End If
            Next
            Return ""

        Catch ex As Exception
            MsgBox(ex.Message & "categoryD")
            Return ex.Message & "categoryD"

        End Try
    End Function
    ''' <summary>
    ''' Resolves tax classes first, because the HSN insert writes HSN.TaxClassID. It then maps each
    ''' line's HSN by its code and inserts slab settings, tax class ids and description under a new
    ''' HSNID when the code is unknown; the resolved id is what the item insert writes.
    ''' </summary>
    Private Function getHSNID() As String
        Dim Msg As String = ""

        Try
            Msg = getTaxClassID()
            Dim i As Long = 0
            For i = 0 To transItems.Count - 1
                Dim hsncon As New sqlControl
                ' HSN codes match as exact text, so 1006 and 1006.10 count as different codes and
                ' the second one would be created.
                hsncon.Open("Select HSNID from tblHSNCode where HSNCODE='" & transItems(i).Item.HSN.HSNCODE.Replace("'", "''") & "'")
                If Not hsncon.eof Then
                    transItems(i).Item.HSN.HSNID = Val(hsncon("HSNID"))
                Else
                    ' A new HSN keeps the source's TaxClassID1 to TaxClassID4 and slab bounds as
                    ' they are; only TaxClassID was mapped by getTaxClassID.
                    transItems(i).Item.HSN.HSNID = GetMaxID("tblHSNCode", "HSNID", "")
                    Dim insertcon As New sqlControl
                    insertcon.Execute("INSERT INTO [dbo].[tblHSNCode]
                            ([HSNID]
                                      ,[HSNCODE]
                                      ,[HSNDECRIPTION]
                                      ,[TaxClassID]
                                      ,[StockOrService]
                                      ,[TaxClassID1]
                                      ,[TaxClassID2]
                                      ,[TaxClassID3]
                                      ,[TaxClassID4]
                                      ,[ValueStartSB1]
                                      ,[ValueStartSB2]
                                      ,[ValueStartSB3]
                                      ,[ValueStartSB4]
                                      ,[ValueEndSB1]
                                      ,[ValueEndSB2]
                                      ,[ValueEndSB3]
                                      ,[ValueEndSB4]
                                      ,[blnSlabSystem]
                                      ,[slabtaxString]
                                      ,[HSNCODEUnique]
                                      ,[NoofTaxClass]
                            )
                                VALUES
                                      (" & transItems(i).Item.HSN.HSNID & "
                                      ,'" & transItems(i).Item.HSN.HSNCODE.Replace("'", "''") & "'
                                      ,'" & transItems(i).Item.HSN.HSNDECRIPTION.Replace("'", "''") & "'
                                      ," & transItems(i).Item.HSN.TaxClassID & "
                                      ,'" & transItems(i).Item.HSN.StockOrService & "'
                                      ," & transItems(i).Item.HSN.TaxClassID1 & "
                                      ," & transItems(i).Item.HSN.TaxClassID2 & "
                                      ," & transItems(i).Item.HSN.TaxClassID3 & "
                                      ," & transItems(i).Item.HSN.TaxClassID4 & "
                                      ," & transItems(i).Item.HSN.ValueStartSB1 & "
                                      ," & transItems(i).Item.HSN.ValueStartSB2 & "
                                      ," & transItems(i).Item.HSN.ValueStartSB3 & "
                                      ," & transItems(i).Item.HSN.ValueStartSB4 & "
                                      ," & transItems(i).Item.HSN.ValueEndSB1 & "
                                      ," & transItems(i).Item.HSN.ValueEndSB2 & "
                                      ," & transItems(i).Item.HSN.ValueEndSB3 & "
                                      ," & transItems(i).Item.HSN.ValueEndSB4 & "
                                      ," & transItems(i).Item.HSN.blnSlabSystem & "
                                      ,'" & Replace(transItems(i).Item.HSN.slabtaxString, "'", "''") & "'
                                      ,N'" & Replace(transItems(i).Item.HSN.HSNCODEUnique, "'", "''") & "'
                                      ," & transItems(i).Item.HSN.NoofTaxClass & ")")


                    If insertcon.Exception <> "" Then
                        Return insertcon.Exception
                    Else
                        If insertcon.RecordCount > 0 Then
                        Else
                            Return "HSN creation failed. Reason unknown"
                        End If
                    End If
                End If
            Next
            Return ""

        Catch ex As Exception
            MsgBox(ex.Message & "TaxClasID")
            Return ex.Message & "TaxClasID"

        End Try
    End Function
    ''' <summary>
    ''' Finds a local tax class whose RateInclusive, RateInclusivePurchase, blnCessOnTax and
    ''' CompCessQty flags and CGST, SGST, IGST, cess and VAT percentages all equal the line's. Name,
    ''' flood cess and excise duty are not compared, so a local class differing only in those is
    ''' reused. For example, CGST 9, SGST 9 and IGST 18, with the other six values 0, matches any
    ''' local class holding those same nine values.
    ''' </summary>
    Private Function getTaxClassID() As String
        Dim Msg As String = ""
        Try
            Dim i As Long = 0
            For i = 0 To transItems.Count - 1
                Dim taxclasscon As New sqlControl
                ' Each compared value passes through Val, so it appears in the SQL text as a plain
                ' number.
                taxclasscon.Open("Select taxClassID from tbltaxclass where RateInclusive=" & Val(transItems(i).Item.HSN.TaxClass.RateInclusive) & "
                       and RateInclusivePurchase=" & Val(transItems(i).Item.HSN.TaxClass.RateInclusivePurchase) & "
                       and blnCessOnTax=" & Val(transItems(i).Item.HSN.TaxClass.blnCessOnTax) & "
                       and CompCessQty=" & Val(transItems(i).Item.HSN.TaxClass.CompCessQty) & "
                       and CGSTTaxPer=" & Val(transItems(i).Item.HSN.TaxClass.CGSTTaxPer) & "
                       and SGSTTaxPer=" & Val(transItems(i).Item.HSN.TaxClass.SGSTTaxPer) & "
                       and IGSTTaxPer=" & Val(transItems(i).Item.HSN.TaxClass.IGSTTaxPer) & "
                       and CessPer=" & Val(transItems(i).Item.HSN.TaxClass.CessPer) & "
                       and VAT=" & Val(transItems(i).Item.HSN.TaxClass.VAT))
                If Not taxclasscon.eof Then
                    transItems(i).Item.HSN.TaxClassID = Val(taxclasscon("TaxClassID"))
                Else
                    ' No match: a new class is inserted under a GetMaxID id and named with the new
                    ' id appended to the source name, so name GST and id 12 give GST12. It is
                    ' marked active, with UserID 1, an empty SystemName and today's date and time
                    ' as short strings.
                    transItems(i).Item.HSN.TaxClassID = GetMaxID("tbltaxClass", "TaxClassID", "")
                    Dim insertcon As New sqlControl
                    insertcon.Execute("INSERT INTO [dbo].[tblTaxClass]
                       ([TaxClassID]
                       ,[TaxName]
                       ,[RateInclusive]
                       ,[RateInclusivePurchase]
                       ,[blnCessOnTax]
                       ,[ActiveStatus]
                       ,[CompCessQty]
                       ,[CGSTTaxPer]
                       ,[SGSTTaxPer]
                       ,[IGSTTaxPer]
                       ,[CessPer]
                       ,[VAT]
                       ,[SystemName]
                       ,[UserID]
                       ,[LastUpdateDate]
                       ,[LastUpdateTime]
                       ,[FloodCessPer]
                       ,[ExciseDutyPer])
                 VALUES
                       (" & Val(transItems(i).Item.HSN.TaxClassID) & " 
                       ,'" & transItems(i).Item.HSN.TaxClass.TaxName.Replace("'", "''") & transItems(i).Item.HSN.TaxClassID & "'
                       ," & transItems(i).Item.HSN.TaxClass.RateInclusive & "
                       ," & transItems(i).Item.HSN.TaxClass.RateInclusivePurchase & "
                       ," & transItems(i).Item.HSN.TaxClass.blnCessOnTax & "
                       ,1
                       ," & transItems(i).Item.HSN.TaxClass.CompCessQty & "
                       ," & transItems(i).Item.HSN.TaxClass.CGSTTaxPer & "
                       ," & transItems(i).Item.HSN.TaxClass.SGSTTaxPer & "
                       ," & transItems(i).Item.HSN.TaxClass.IGSTTaxPer & "
                       ," & transItems(i).Item.HSN.TaxClass.CessPer & "
                       ," & transItems(i).Item.HSN.TaxClass.VAT & "
                       ,''
                       ,1
                       ,'" & Now.ToShortDateString & "'
                       ,'" & Now.ToShortTimeString & "'
                       ," & transItems(i).Item.HSN.TaxClass.FloodCessPer & "
                       ," & transItems(i).Item.HSN.TaxClass.ExciseDutyPer & ")")

                    ' A failing insert returns its message at once, so lines after it keep their
                    ' carried TaxClassID and getHSNID goes on to use those.
                    If insertcon.Exception <> "" Then
                        Return insertcon.Exception
                    Else
                        If insertcon.RecordCount > 0 Then
                        Else
                            Return "Tax class creation failed. Reason unknown"
                        End If
                    End If
                End If
            Next
            Return ""

        Catch ex As Exception
            MsgBox(ex.Message & "TaxClasID")
            Return ex.Message & "TaxClasID"

        End Try

    End Function


End Class
