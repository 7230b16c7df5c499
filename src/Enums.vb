' Voucher-type and tax-mode enums the windows compare with tblVchType.ParentID, tblTaxMode and
' DCSApp values. Where a name has no tblVchType parent it gets an id no parent uses (2xx), so it
' never catches a real voucher type in a Select Case.

''' <summary>Parent voucher type ids (tblVchType.ParentID).</summary>
Public Enum VchTypes
    Sales = 1
    VchSales = 1
    Purchase = 2
    VchPur = 2
    SalesReturn = 3
    VchSalesRET = 3
    CreditNote = 3
    PurchaseReturn = 4
    VchPurRET = 4
    DebitNote = 4
    ' 5 and 6 are the tracked issue and receipt of goods (GenSettings BlnEnableTracking).
    DeliveryNote = 5
    Transit = 5
    TransitOutwardTally = 5
    VchStkJournal = 5
    ReceiptNote = 6
    TransitInwardTally = 6
    VsalesNBBatch = 6
    Receipts = 7
    Receipt = 7
    VchReceipts = 7
    Payments = 8
    Payment = 8
    VchPayment = 8
    JournalVoucher = 9
    VchJournal = 9
    ' The sales order: frmtransaction.31 checks its integrity on totals alone, as the other voucher windows check orders.
    VchNotesProcessing = 14
    SalesOrder = 14
    PurchaseOrder = 15
    StockTransfer = 16
    ' frmtransaction.31 lists it with the stock-out types, so a stock transfer (16) takes stock out.
    VchDeliveryNote = 16
    Quotation = 18
    VchQuotation = 18
    PhysicalStock = 41
    StockJournal = 1005
    VChOpeningStock = 1005
    Creditnotevat = 233
    Debitnotevat = 234
    POS = 235
    PrimarySales = 236
    SalesPerforma = 237
    PurchasePerforma = 238
    SalesLEO = 239
    purchaseLEO = 240
End Enum

''' <summary>Parent voucher type ids as frmtransaction (.14/.15) and frmBatchShifting compare them: sales side 1, 3, 5, 14; purchase side 2, 4, 15.</summary>
Public Enum VchType
    Sales = 1
    Purchase = 2
    CreditNote = 3
    Debit = 4
    SalesChallan = 5
    SalesOrder = 14
    StockJournal = 1005
    JobWork_Rejection_Inwards = 241
    NonAccountingPurchase = 242
    CREDITNOTEOUTSTANDING = 243
    SalesInvoiceFC = 244
    PurchaseInvoiceFC = 245
End Enum


''' <summary>Voucher types a voucher can be converted from (frmRepacking transform list).</summary>
Public Enum ConversionVchTypes
    Quotation = 18
    SalesOrder = 14
    DeliveryNote = 5
    Debit_Note = 4
    Purchase_Order = 15
    Receipt_Note = 6
    Receipt = 7
    Payment = 8
    ContraVoucher = 10
End Enum

''' <summary>Parent voucher type ids as the posting and item-rate code uses them.</summary>
Public Enum enumVchType
    Sales = 1
    Purchase = 2
    SalesReturn = 3
    PurchaseReturn = 4
    Despatch = 5
    Receipts = 6
    PurchaseOrder = 15
    SalesQuotation = 18
    PurchaseQuotation = 90
    PrePrintedSales = 251
    SalesLocal = 252
    TaxInvoice_CRM = 253
    ServiceAdvice = 254
    ServiceEstimateInwards = 255
End Enum

''' <summary>Parent voucher types posted to accounts (frmtransaction.25, as frmTouchEntry.28).</summary>
Public Enum AccountsVchType
    Sales = 1
    Purchase = 2
    SalesReturn = 3
    purchaseReturn = 4
    PurchaseOrder = 90
End Enum

''' <summary>DCSApp.IntTaxmodeNONEVATGST: 0 none, 1 VAT, 2 GST, 3 cess total.</summary>
Public Enum eTaxMode
    eTax_ModeNone = 0
    eVat_Mode = 1
    eGST_Mode = 2
    eTax_ModeCessTotal = 3
End Enum

Public Enum GIntTaxModeEnum
    VAT = 1
    GST = 2
End Enum

''' <summary>tblTaxMode.CalculationID: 0 no tax, 1 VAT, 2 GST.</summary>
Public Enum TaxModes
    NoTax = 0
    ExcemptTax = 1
    SGST = 2
End Enum

''' <summary>tblVchType.NegativeBalance (cboNegative: 0 Allow, 1 Warn, 2 Block).</summary>
Public Enum Is1Alert2Block3Ignore4AllowMinus5Ignore1stVch
    Alert = 1
    BlockTransaction = 2
    Ignore1stVoucher = 5
End Enum

''' <summary>tblVchType.intEnterKeyBehavourMode: 9 = Enter on the serial number box fills the line.</summary>
Public Enum Is6Menu9Fill
    Fill = 9
End Enum

''' <summary>tblUnit.NoOfUnit of the item master's unit (cmbUnit item data string): 1 a single stock unit.</summary>
Public Enum StockUnit
    Unit = 1
End Enum

''' <summary>StyleGridRow row styles of the report grids: 1 italic light blue, 2 bold orange (totals).</summary>
Public Enum StyleType
    Summary = 1
    Total = 2
End Enum

''' <summary>The item batch modes, as the item master's batch mode list and tblItemMaster.BatchMode hold them.</summary>
Public Structure clsBatchModes
    Const NormalItem As String = "Normal Item Single Barcode"
    Const BoardRateProductSingleBarcode As String = "BoardRate Product Single Barcode"
    Const BatchWithSingleMRP As String = "Batch With Single MRP"
    Const BatchWithMultiMRP As String = "Batch With Multi MRP"
    Const BatchWithMultiMRPExpiry As String = "Batch With Multi MRP & Expiry"
    Dim SelectedBatchMode As String

    ''' <summary>Position of SelectedBatchMode in the list above; -1 when it is none of them.</summary>
    ReadOnly Property SelectedBatchModeID As Integer
        Get
            Return Array.IndexOf({NormalItem, BoardRateProductSingleBarcode, BatchWithSingleMRP, BatchWithMultiMRP, BatchWithMultiMRPExpiry}, SelectedBatchMode)
        End Get
    End Property
End Structure

''' <summary>The source company's settings written into an exported voucher (JSON).</summary>
Public Class clssourcesettings
    Public Property VersionNumber As String
    Public Property Blnarea As Boolean
    Public Property BlnCostCentre As Boolean
    Public Property BlnPriceList As Boolean
    Public Property BlnExpiry As Boolean
    Public Property IntTaxmodeNONEVATGST As Integer
    Public Property blnunit As Boolean
    Public Property blnBatchCode As Boolean
    Public Property FyStartDate As Date
    Public Property FyEndDate As Date
    Public Property JsonCreatedSuccess As Boolean
    Public Property IMPORTSTATUS As String
    Public Property VoucherType As String
    Public Property CompanyCode As String
    Public Property CompanyName As String
End Class

Module mdlTransactionTransformation
    Public Class clsSettings
    End Class
End Module
