''' <summary>
''' The party ledger of a voucher (tblLedger fields) as clstransactionStockJournal carries it in its
''' JSON export; on import a ledger missing by alias name is created from these values.
''' </summary>
Public Class clsLedger
    Public Property LID As Decimal
    Public Property LName As String
    Public Property LAliasName As String
    Public Property LedgerNameUnicode As String
    Public Property LedgerAliasNameUnicode As String
    Public Property GroupName As String
    Public Property AccountGroupID As Decimal
    Public Property Type As String
    Public Property Address As String
    Public Property ContactPerson As String
    Public Property Phone As String
    Public Property MobileNo As String
    Public Property WhatsAppNo As String
    Public Property Fax As String
    Public Property Email As String
    ''' <summary>
    ''' DOB holds Date.MinValue when it is unset, not a null.
    ''' </summary>
    Public Property DOB As Date
    Public Property OpBalance As Double
    Public Property CreditDays As Double
    Public Property TargetAmt As Double
    Public Property DiscPer As Double
    Public Property TransComn As Double
    Public Property TDSPer As Double
    Public Property ActiveStatus As Decimal
    Public Property BlnBank As Decimal
    Public Property BlnWallet As Decimal
    Public Property blnCoupon As Decimal
    Public Property BlnSmsWelcome As Decimal
    Public Property blnBillWise As Decimal
    Public Property DLNO As String
    Public Property AreaID As Decimal
    Public Property PLID As Decimal
    Public Property StateID As Decimal
    ''' <summary>
    ''' This is the same tblLedger column that the points settlement joins to tblOffer.ID to find
    ''' the customer's target points and discount.
    ''' </summary>
    Public Property CustomerCardID As Decimal
    ''' <summary>
    ''' HSNID, HSNCODE and the three tax percentages are carried side by side, with nothing keeping
    ''' them consistent.
    ''' </summary>
    Public Property HSNID As Decimal
    Public Property HSNCODE As String
    Public Property CGSTTaxPer As Double
    Public Property SGSTTaxPer As Double
    Public Property IGSTTaxPer As Double
    Public Property TaxParameter As String
    Public Property TaxParameterType As String
    Public Property BankAccountNo As String
    Public Property BankIFSCCode As String
    Public Property BankNote As String
End Class
