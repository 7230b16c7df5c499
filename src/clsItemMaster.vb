''' <summary>
''' The item master of a voucher row with its stock batches, category, manufacturer, unit and HSN code
''' (with its tax class), as clstransactionStockJournal reads them for the JSON export and creates them
''' again on import.
''' </summary>
Public Class clsItemMaster
    ''' <summary>
    ''' ItemID, the other keys and the status-style fields such as ActiveStatus and IntLocal are
    ''' Decimal rather than Long or Boolean. Any of them left unset reads as 0, and nothing in this
    ''' class checks that a key has been filled.
    ''' </summary>
    Public Property ItemID As Decimal
    Public Property ItemCode As String
    Public Property ItemName As String
    Public Property Description As String
    Public Property MRP As Double
    Public Property ROL As Double
    Public Property Rack As String
    Public Property ActiveStatus As Decimal
    Public Property IntLocal As Decimal
    Public Property ProductType As String
    Public Property ProductTypeID As Decimal
    Public Property LedgerID As Decimal
    Public Property Notes As String
    Public Property agentCommPer As Double
    ''' <summary>
    ''' BlnExpiry is a Decimal and not a Boolean, so it carries a number; code that tests it has to
    ''' compare it with a number, not with True.
    ''' </summary>
    Public Property BlnExpiry As Decimal
    Public Property Coolie As Double
    Public Property FinishedGoodID As Decimal
    Public Property MinRate As Double
    Public Property MaxRate As Double
    Public Property PLUNo As String
    ''' <summary>
    ''' HSNID is stored apart from HSN.HSNID. Nothing here keeps the key and the object in step, so
    ''' code that fills one must also fill the other.
    ''' </summary>
    Public Property HSNID As Decimal
    Public Property iCatDiscPer As Double
    Public Property IPGDiscPer As Double
    Public Property ImanDiscPer As Double
    Public Property ItemNameUniCode As String
    Public Property Minqty As Double
    ''' <summary>
    ''' MNFID and Manufacturer.MnfID are likewise two separate values, with nothing tying them
    ''' together.
    ''' </summary>
    Public Property MNFID As Decimal
    Public Property PGID As Decimal
    Public Property ItemCodeUniCode As String
    Public Property UPC As String
    Public Property BatchMode As String
    ''' <summary>
    ''' Qty, MaxQty and Minqty are plain Doubles that default to 0; this class checks no order or
    ''' range between them.
    ''' </summary>
    Public Property Qty As Double
    Public Property MaxQty As Double
    Public Property IntNoOrWeight As Decimal
    ''' <summary>
    ''' Up to three batches are carried in separate properties rather than in a list. Each one stays
    ''' Nothing until it is assigned, so a reader must check it before using it.
    ''' </summary>
    Public Property ItemStock As clsItemStock
    Public Property ItemStock2 As clsItemStock
    Public Property ItemStock3 As clsItemStock
    ''' <summary>
    ''' Category, Manufacturer, UNIT and HSN are references too, and each stays Nothing until it is
    ''' assigned.
    ''' </summary>
    Public Property Category As clsCategories
    Public Property Manufacturer As clsManufacturer
    Public Property UNIT As clsUnit
    Public Property HSN As clsHSnCode
End Class

''' <summary>A batch of an item (tblItemStock).</summary>
Public Class clsItemStock
    Public Property ItemStockID As Decimal
    ''' <summary>
    ''' This ItemID is a separate copy; nothing ties it to the ItemID of the clsItemMaster that
    ''' holds this batch.
    ''' </summary>
    Public Property ItemID As Decimal
    Public Property BatchID As Decimal
    Public Property BatchUnique As String
    Public Property BatchCode As String
    ''' <summary>
    ''' An unassigned Date holds Date.MinValue, not a null, so a batch whose expiry was never set
    ''' reads as that value.
    ''' </summary>
    Public Property Expirydate As Date
    Public Property MRP As Double
    Public Property MRPPER As Double
    Public Property Prate As Double
    Public Property Crate As Double
    ''' <summary>
    ''' Srate1 to Srate5 pair by number with Srate1Per to Srate5Per. No code here works out one from
    ''' the other.
    ''' </summary>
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
    Public Property UnitID As Decimal
    Public Property UnitConvID As Decimal
    Public Property UnitConversion As Double
    ''' <summary>
    ''' Unit1 to Unit3 pair by number with Unit1Conv to Unit3Conv and with the Unit2 and Unit3
    ''' BatchUnique values; these are plain fields with nothing relating them.
    ''' </summary>
    Public Property Unit1 As String
    Public Property Unit2 As String
    Public Property Unit3 As String
    Public Property Unit1Conv As Double
    Public Property Unit2Conv As Double
    Public Property Unit3Conv As Double
    Public Property Unit2BatchUnique As String
    Public Property Unit3BatchUnique As String
    Public Property ItemStockGroupId As Decimal
    Public Property SerialNo1 As String
    Public Property SerialNo2 As String
    Public Property SerialNo3 As String
End Class

''' <summary>An item category (tblCategories).</summary>
Public Class clsCategories
    Public Property CategoryID As Decimal
    Public Property Category As String
    Public Property Remarks As String
    Public Property ParentID As Decimal
    Public Property HID As String
    Public Property CatDiscPer As Double
End Class

''' <summary>A manufacturer (tblManufacturer).</summary>
Public Class clsManufacturer
    Public Property MnfID As Decimal
    Public Property MnfName As String
    Public Property DiscPer As Double
End Class

''' <summary>A unit with its alternate units (tblUnit).</summary>
Public Class clsUnit
    Public Property UnitID As Decimal
    Public Property UnitName As String
    Public Property DefaultUnitName As String
    ''' <summary>
    ''' An unset conversion reads 0, so any ratio taken from these values must guard against
    ''' dividing by zero.
    ''' </summary>
    Public Property DefaultUnitConv As Double
    Public Property AlterUnitName As String
    Public Property AlterUnitConv As Double
    Public Property Alter2UnitName As String
    Public Property Alter2UnitConv As Double
    Public Property NoOfUnit As Decimal
End Class

''' <summary>An HSN code (tblHSNCode) and the tax class it points at.</summary>
Public Class clsHSnCode
    Public Property HSNID As Decimal
    Public Property HSNCODE As String
    Public Property HSNDECRIPTION As String
    Public Property TaxClassID As Decimal
    Public Property StockOrService As Decimal
    ''' <summary>
    ''' TaxClassID1 to TaxClassID4 pair by number with ValueStartSB1 to 4 and ValueEndSB1 to 4.
    ''' blnSlabSystem is a Decimal flag, not a Boolean.
    ''' </summary>
    Public Property TaxClassID1 As Decimal
    Public Property TaxClassID2 As Decimal
    Public Property TaxClassID3 As Decimal
    Public Property TaxClassID4 As Decimal
    Public Property ValueStartSB1 As Double
    Public Property ValueStartSB2 As Double
    Public Property ValueStartSB3 As Double
    Public Property ValueStartSB4 As Double
    Public Property ValueEndSB1 As Double
    Public Property ValueEndSB2 As Double
    Public Property ValueEndSB3 As Double
    Public Property ValueEndSB4 As Double
    Public Property blnSlabSystem As Decimal
    Public Property slabtaxString As String
    Public Property HSNCODEUnique As String
    Public Property NoofTaxClass As Decimal
    ''' <summary>
    ''' TaxClass and TaxClassID are kept apart; the object is not looked up from the key or checked
    ''' against it.
    ''' </summary>
    Public Property TaxClass As clstaxClass
End Class

''' <summary>A tax class (tblTaxClass).</summary>
Public Class clstaxClass
    Public Property TaxClassID As Decimal
    Public Property TaxName As String
    Public Property RateInclusive As Decimal
    Public Property RateInclusivePurchase As Decimal
    Public Property blnCessOnTax As Decimal
    Public Property ActiveStatus As Decimal
    Public Property CompCessQty As Double
    ''' <summary>
    ''' The tax percentages are plain Doubles. Nothing here checks their range or how they add up.
    ''' </summary>
    Public Property CGSTTaxPer As Double
    Public Property SGSTTaxPer As Double
    Public Property IGSTTaxPer As Double
    Public Property CessPer As Double
    Public Property VAT As Double
    Public Property FloodCessPer As Double
    Public Property ExciseDutyPer As Double
End Class
