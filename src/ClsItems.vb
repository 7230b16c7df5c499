''' <summary>An item as frmOnlineSales sends it to the online store in its JSON "Items" list.</summary>
Public Class ClsItems
    ''' <summary>
    ''' The property names and types make up what is sent for each item, so renaming or retyping one
    ''' changes the JSON the store receives.
    ''' </summary>
    Public Property ItemID As Integer
    Public Property ItemCode As String
    Public Property ItemName As String
    Public Property CategoryID As Integer
    Public Property Category As String
    Public Property Description As String
    Public Property UPC As String
    Public Property PLUNo As String
    Public Property HSNCODE As String
    ''' <summary>
    ''' RateInclusive, RateInclusivePurchase and blnCessOnTax are Integers rather than Booleans, so
    ''' they go out as numbers.
    ''' </summary>
    Public Property RateInclusive As Integer
    Public Property RateInclusivePurchase As Integer
    Public Property blnCessOnTax As Integer
    Public Property CGSTTaxPer As Double
    Public Property SGSTTaxPer As Double
    Public Property IGSTTaxPer As Double
    Public Property VAT As Double
    Public Property FloodCessPer As Double
    Public Property PGName As String
    Public Property UnitName As String
    Public Property DefaultUnitName As String
    Public Property MnfID As Integer
    Public Property MnfName As String
    Public Property ProductTypeID As Double
    Public Property ActiveStatus As Integer
    Public Property Rack As String
    ''' <summary>
    ''' The date and the time of the last update are kept as two separate Date values.
    ''' </summary>
    Public Property LastUpdateDate As Date
    Public Property LastUpdateTime As Date
    Public Property BatchUnique As String
    Public Property MRP As Double
    ''' <summary>
    ''' Srate1 to Srate5 are five separate rates side by side, not a list.
    ''' </summary>
    Public Property Srate1 As Double
    Public Property Srate2 As Double
    Public Property Srate3 As Double
    Public Property Srate4 As Double
    Public Property Srate5 As Double
    Public Property PieceQty As Double
End Class

''' <summary>A category as frmOnlineSales sends it to the online store in its JSON "categories" list.</summary>
Public Class ClsCategory
    Public Property CategoryID As Integer
    Public Property CategoryName As String
End Class
