''' <summary>
''' One item row of a voucher as clstransactionStockJournal carries it in its JSON export and import:
''' the row's own columns (tblSalesItem, tblPurchaseItem, tblStockJournalItem or tblOrderItem) and the
''' item master it belongs to.
''' </summary>
Public Class clsStcokJournalItem
    ''' <summary>
    ''' The item master this row belongs to. It is Nothing until assigned, so code that reads its
    ''' members must set it or check it first.
    ''' </summary>
    Public Property Item As clsItemMaster
    Public Property InvID As Decimal
    Public Property Id As Decimal
    Public Property SlNo As Decimal
    Public Property UnitId As Decimal
    ''' <summary>
    ''' Unit, Batch, BatchCode, BatchUnique, SerialNos and StrOfferDetails are Nothing, not empty
    ''' strings, until they are set.
    ''' </summary>
    Public Property Unit As String
    Public Property ItemStockID As Decimal
    Public Property Batch As String
    Public Property BatchCode As String
    Public Property BatchUnique As String
    Public Property SerialNos As String
    ''' <summary>
    ''' Expiry is a plain Date, not a nullable one. A row given no expiry holds Date.MinValue, so
    ''' this property alone cannot tell "no expiry" apart from that date.
    ''' </summary>
    Public Property Expiry As Date
    ''' <summary>
    ''' Quantities, rates and amounts are Double. InvID, Id, SlNo, UnitId and ItemStockID are
    ''' Decimal. Every one of them is 0 when a row leaves it unset.
    ''' </summary>
    Public Property Qty As Double
    Public Property Free As Double
    Public Property BalQty As Double
    ''' <summary>
    ''' blnQtyIN is Decimal, not Boolean, and so are blnCessOnTax, BlnDelete and BlnOfferItem. Each
    ''' defaults to 0.
    ''' </summary>
    Public Property blnQtyIN As Decimal
    Public Property Rate As Double
    Public Property RateInclusive As Decimal
    Public Property MRP As Double
    Public Property StockMRP As Double
    Public Property Prate As Double
    Public Property CRate As Double
    Public Property BaseCRate As Double
    Public Property Srate1 As Double
    Public Property Srate2 As Double
    Public Property Srate3 As Double
    Public Property Srate4 As Double
    Public Property Srate5 As Double
    Public Property Srate1Per As Double
    Public Property Srate2Per As Double
    Public Property Srate3Per As Double
    Public Property Srate4Per As Double
    Public Property Srate5Per As Double
    Public Property DiscMode As Double
    Public Property Discount As Double
    Public Property ItemDiscount As Double
    Public Property ItemDiscountPer As Double
    Public Property iRateDiscPer As Double
    Public Property iRateDiscount As Double
    Public Property GrossAmount As Double
    Public Property ITaxableAmount As Double
    Public Property InonTaxableAmount As Double
    Public Property INetAmount As Double
    Public Property TaxPer As Double
    Public Property TaxAmount As Double
    ''' <summary>
    ''' The CGST, SGST and IGST columns come in pairs, a percent followed by its amount, and the
    ''' cess columns below follow the same pattern.
    ''' </summary>
    Public Property CGSTTaxPer As Double
    Public Property CGSTTaxAmt As Double
    Public Property SGSTTaxPer As Double
    Public Property SGSTTaxAmt As Double
    Public Property IGSTTaxPer As Double
    Public Property IGSTTaxAmt As Double
    Public Property iCessOnTax As Double
    Public Property blnCessOnTax As Decimal
    Public Property IcessPercent As Double
    Public Property IcessAmt As Double
    Public Property IQtyCompCessPer As Double
    Public Property IQtyCompCessAmt As Double
    Public Property iFloodCessPer As Double
    Public Property iFloodCessAmt As Double
    Public Property IAgentCommPercent As Double
    Public Property BlnDelete As Decimal
    Public Property StrOfferDetails As String
    Public Property BlnOfferItem As Decimal
    Public Property Costrate As Double
    Public Property CostValue As Double
    Public Property Profit As Double
    Public Property ProfitPer As Double
End Class
