' Adds the staging columns in fifteen labelled groups, from QOH, cost centre and area through
' ledgers, items, batches and invoices to voucher lines. Each group awaits AddLog for its heading,
' pumps window messages, then runs its statements one after another through cn.Execute. Only the
' AddLog calls are awaited; every Execute call runs to completion before the next line. Apart from
' two alter column statements, for cgsttaxper and HSNCODEUnique, every statement adds one column.
' The returned Task carries no result, so a caller cannot learn from it which columns now exist.
Imports System.Data.SqlClient
Imports System.ComponentModel

Partial Public Class frmDataMigration
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Brings the migratedata staging table up to the full column set the import reads. It can run
    ''' on every migration: an add that hits an existing column fails and is swallowed, so a repeat
    ''' run leaves the table as it is. Because every failure is swallowed the same way, a statement
    ''' that fails for any other reason leaves its column missing with nothing logged. All groups
    ''' write into one wide table, so a name that appears in several groups is a single column, and
    ''' whichever add runs first sets its type. Moving a group earlier can therefore change column
    ''' types.
    ''' </summary>
    Private Async Function AddMigrateDataColumns() As Task  'migratedata table update


        ' Set once, before any statement runs, and never set back in this method, so the flag is
        ' still False when control returns to the caller.
        cn.ShowExceptionAutomatically = False

        ' Each group starts with an awaited AddLog, so its heading is issued before any of that
        ' group's statements run.
        Await AddLog("Checking QOH fields in migration table", False)

        ' The Execute calls are not awaited, so the UI thread stays busy through each group.
        ' DoEvents handles pending window messages so the log line just added can be painted
        ' before the group starts.
        System.Windows.Forms.Application.DoEvents()
        ' Each statement has its own Try so that one failure does not skip the statements after
        ' it. Merging them into one block would stop at the first column that already exists.
        Try
            ' ExcelQOH is float, a binary floating type, so a quantity such as 0.1 is held as the
            ' nearest binary value rather than exactly.
            cn.Execute("alter table migratedata add ExcelQOH float")
        Catch ex As Exception

        End Try

        ' The cost centre group begins here. Its ccid column is matched by the invoice group's
        ' CCID add further down.
        Await AddLog("Checking cost centre fields in migration table", False)

        System.Windows.Forms.Application.DoEvents()
        Try
            ' numeric with no precision is numeric(18, 0). The same applies to every bare numeric
            ' column below.
            cn.Execute("alter table migratedata add ccid numeric")
        Catch ex As Exception

        End Try

        Try
            ' ccName holds at most 50 characters, so a longer cost centre name from the source
            ' will not fit.
            cn.Execute("alter table migratedata add ccName varchar(50)")
        Catch ex As Exception

        End Try

        Try
            ' Description1 to Description3 are each varchar(500) and are separate columns from the
            ' itemmaster group's Description varchar(1000).
            cn.Execute("alter table migratedata add Description1 varchar(500)")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add Description2 varchar(500)")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add Description3 varchar(500)")
        Catch ex As Exception

        End Try

        Try
            ' WindowType is text, so a value is stored as written and not checked against any list
            ' here.
            cn.Execute("alter table migratedata add WindowType varchar(100)")
        Catch ex As Exception

        End Try

        Try
            ' This converts cgsttaxper to float on a table built by an earlier run. On a new table
            ' the column does not exist yet, so this fails quietly and the CGSTTaxPer add further
            ' down creates it as float.
            cn.Execute("alter table migratedata alter column cgsttaxper float ")
        Catch ex As Exception

        End Try

        ' The area group adds AreaID, Area, Remarks and ParentID in that order.
        Await AddLog("Checking area fields in migration table", False)

        System.Windows.Forms.Application.DoEvents()
        Try
            ' This is the first AreaID add. The ledger group adds AreaID numeric again further
            ' down, and that add is skipped with the type unchanged.
            cn.Execute("alter table migratedata add AreaID numeric")
        Catch ex As Exception

        End Try

        Try
            ' Area is varchar(50), the same width as ccName and most other name columns in these
            ' groups.
            cn.Execute("alter table migratedata add Area Varchar(50)")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add Remarks Varchar(50)")
        Catch ex As Exception

        End Try

        Try
            ' Because this group runs before the account group, ParentID is created as text on a
            ' new table. Moving the account group above it would make ParentID numeric(18, 0), and
            ' text parent values would then fail to insert.
            cn.Execute("alter table migratedata add ParentID Varchar(50)")
        Catch ex As Exception

        End Try

        ' The tax class group holds the GST, cess, VAT and excise rate columns. Several of them
        ' are added again by the ledger and voucher detail groups.
        Await AddLog("Checking tax class fields in migration table", False)

        System.Windows.Forms.Application.DoEvents()
        Try
            ' TaxClassID is numeric(18, 0) here, and its later adds in the hsn code and hsn groups
            ' ask for numeric(18, 0) too, so group order does not change its type.
            cn.Execute("alter table migratedata add TaxClassID numeric")
        Catch ex As Exception

        End Try

        Try
            ' TaxName is varchar(500), wider than the 50-character names used elsewhere.
            cn.Execute("alter table migratedata add TaxName varchar(500)")
        Catch ex As Exception

        End Try

        Try
            ' RateInclusive and RateInclusivePurchase are numeric(18, 0), so they hold whole
            ' numbers only. The voucher detail group's RateInclusive add uses the same type and is
            ' skipped.
            cn.Execute("alter table migratedata add RateInclusive numeric")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add RateInclusivePurchase numeric")
        Catch ex As Exception

        End Try

        Try
            ' blnCessOnTax is numeric(18, 0). It is separate from the voucher detail group's
            ' iCessOnTax, which is float.
            cn.Execute("alter table migratedata add blnCessOnTax numeric")
        Catch ex As Exception

        End Try

        Try
            ' This is the first ActiveStatus add, so on a new table it fixes the column as
            ' numeric(18, 0), and the later ActiveStatus adds in other groups fail quietly.
            cn.Execute("alter table migratedata add ActiveStatus numeric")
        Catch ex As Exception

        End Try

        Try
            ' CompCessQty is float, so it keeps fractions, unlike the numeric flag columns around
            ' it.
            cn.Execute("alter table migratedata add CompCessQty float")
        Catch ex As Exception

        End Try

        Try
            ' CGSTTaxPer, SGSTTaxPer and IGSTTaxPer are float here and in the ledger and voucher
            ' detail groups, so whichever add succeeds first gives the same type.
            cn.Execute("alter table migratedata add CGSTTaxPer float")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add SGSTTaxPer float")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add IGSTTaxPer float")
        Catch ex As Exception

        End Try

        Try
            ' CessPer, VAT and ExciseDutyPer are added only in this group.
            cn.Execute("alter table migratedata add CessPer float")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add VAT float")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add ExciseDutyPer float")
        Catch ex As Exception

        End Try
        ' The hsn code group and the hsn group further down add almost the same names, so on a new
        ' table this group creates them and the later group changes nothing.
        Await AddLog("Checking hsn code fields in migration table", False)

        System.Windows.Forms.Application.DoEvents()
        Try
            ' HSNID is numeric(18, 0) in all three of its adds, so the type does not depend on
            ' which group creates it.
            cn.Execute("alter table migratedata add HSNID numeric(18, 0) ")
        Catch ex As Exception

        End Try

        Try
            ' HSNCODE is varchar(50) in all three of its adds, here and in the ledger and hsn
            ' groups.
            cn.Execute("alter table migratedata add HSNCODE varchar(50) ")
        Catch ex As Exception

        End Try

        Try
            ' varchar(max) can hold up to about 2 GB of text, so HSNDECRIPTION has no practical
            ' width limit. The name is used as written by every statement that adds it.
            cn.Execute("alter table migratedata add HSNDECRIPTION varchar(max) ")
        Catch ex As Exception

        End Try

        Try
            ' TaxClassID already exists from the tax class group as numeric, which equals
            ' numeric(18, 0), so this add is skipped with no change in type.
            cn.Execute("alter table migratedata add TaxClassID numeric(18, 0) ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add StockOrService varchar(50) ")
        Catch ex As Exception

        End Try

        Try
            ' TaxClassID1 to TaxClassID4 are numeric(18, 0) and appear only here and in the hsn
            ' group, which repeats the same types.
            cn.Execute("alter table migratedata add TaxClassID1 numeric(18, 0) ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add TaxClassID2 numeric(18, 0) ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add TaxClassID3 numeric(18, 0) ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add TaxClassID4 numeric(18, 0) ")
        Catch ex As Exception

        End Try

        Try
            ' decimal(18, 2) keeps two decimal places and up to 16 digits before the point. For
            ' example, 1250.456 is stored as 1250.46. The same holds for every ValueStartSB and
            ' ValueEndSB column.
            cn.Execute("alter table migratedata add ValueStartSB1 decimal(18, 2) ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add ValueStartSB2 decimal(18, 2) ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add ValueStartSB3 decimal(18, 2) ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add ValueStartSB4 decimal(18, 2) ")
        Catch ex As Exception

        End Try

        ' ValueEndSB1 to ValueEndSB4 have the same decimal(18, 2) type as the ValueStartSB columns
        ' above.
        Try
            cn.Execute("alter table migratedata add ValueEndSB1 decimal(18, 2) ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add ValueEndSB2 decimal(18, 2) ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add ValueEndSB3 decimal(18, 2) ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add ValueEndSB4 decimal(18, 2) ")
        Catch ex As Exception

        End Try
        Try
            ' blnSlabSystem is numeric(18, 2), unlike the other bln columns, which are numeric(18,
            ' 0). A value of 1 is stored as 1.00.
            cn.Execute("alter table migratedata add blnSlabSystem numeric(18, 2) ")
        Catch ex As Exception

        End Try

        Try
            ' slabtaxString holds at most 500 characters.
            cn.Execute("alter table migratedata add slabtaxString varchar(500) ")
        Catch ex As Exception

        End Try
        Try
            ' On a new table this add creates HSNCODEUnique as varchar(100). It is widened two
            ' statements below.
            cn.Execute("alter table migratedata add HSNCODEUnique varchar(100) ")
        Catch ex As Exception

        End Try
        ' This fails whenever HSNCODEUnique already exists, which is the case once the add above
        ' has run. The alter that follows is what makes the column varchar(max) in every case.
        Try
            cn.Execute("alter table migratedata add HSNCODEUnique varchar(max) ")
        Catch ex As Exception

        End Try
        ' This runs after both adds, so HSNCODEUnique ends up varchar(max) whichever add created
        ' it, including a varchar(100) column left by an earlier run. Later adds of this name in
        ' this method then fail and cannot narrow it.
        Try
            cn.Execute("alter table migratedata alter column HSNCODEUnique varchar(max) ")
        Catch ex As Exception

        End Try

        ' The account group adds its columns next. Its ParentID and ACTIVESTATUS adds meet columns
        ' already added by earlier groups.
        Await AddLog("Checking account group fields in migration table", False)

        System.Windows.Forms.Application.DoEvents()
        Try
            ' AccountGroupID is int, which holds whole numbers between -2,147,483,648 and
            ' 2,147,483,647.
            cn.Execute("alter table migratedata add AccountGroupID int")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add AccountGroup varchar(50)")
        Catch ex As Exception

        End Try

        Try
            ' MaintainBudget is numeric(18, 0), so it holds whole numbers only.
            cn.Execute("alter table migratedata add MaintainBudget numeric")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add Nature varchar(50)")
        Catch ex As Exception

        End Try

        Try
            ' SortOrder is separate from the invoice group's SortNumber. Both are numeric(18, 0).
            cn.Execute("alter table migratedata add SortOrder numeric")
        Catch ex As Exception

        End Try

        Try
            ' ParentID was already added as varchar(50) in the area group, so this numeric add is
            ' skipped. The column stays text, and account group parent values are stored and
            ' compared as strings.
            cn.Execute("alter table migratedata add ParentID numeric")
        Catch ex As Exception

        End Try

        Try
            ' Where the collation ignores case, ActiveStatus already exists as numeric from the
            ' tax class group, so this int add is skipped.
            cn.Execute("alter table migratedata add ACTIVESTATUS int")
        Catch ex As Exception

        End Try

        Try
            ' HID is text up to 100 characters.
            cn.Execute("alter table migratedata add HID varchar(100)")
        Catch ex As Exception

        End Try

        ' The ledger group is the largest of the early groups, and several of its names repeat
        ' columns from the area, tax class and hsn code groups.
        Await AddLog("Checking ledger fields in migration table", False)

        System.Windows.Forms.Application.DoEvents()
        Try
            ' decimal with no precision is decimal(18, 0), so lid holds whole numbers only. For
            ' example, 12.5 is stored as 13.
            cn.Execute("alter table migratedata add lid decimal")
        Catch ex As Exception

        End Try

        Try
            ' Lname and LaliasName are varchar(50), whose characters depend on the database code
            ' page. The nvarchar columns LedgerNameUnicode and LedgerAliasNameUnicode below store
            ' Unicode.
            cn.Execute("alter table migratedata add Lname varchar(50)")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add LaliasName varchar(50)")
        Catch ex As Exception

        End Try

        Try
            ' GroupName is a separate text column from the account group's AccountGroup, though
            ' both are varchar(50).
            cn.Execute("alter table migratedata add GroupName varchar(50)")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add Type varchar(50)")
        Catch ex As Exception

        End Try

        Try
            ' OpBalance is float, so an opening balance is stored as a binary approximation rather
            ' than as an exact decimal.
            cn.Execute("alter table migratedata add OpBalance float")
        Catch ex As Exception

        End Try

        Try
            ' address is varchar(500). The invoice group's PartyAddress is a separate column with
            ' the same width.
            cn.Execute("alter table migratedata add address varchar(500)")
        Catch ex As Exception

        End Try

        Try
            ' CreditDays is stored as text, so values compare as strings. For example, '10' sorts
            ' before '9'.
            cn.Execute("alter table migratedata add CreditDays varchar(50)")
        Catch ex As Exception

        End Try

        Try
            ' PHONE and Fax are each varchar(50).
            cn.Execute("alter table migratedata add PHONE varchar(50)")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add Fax varchar(50)")
        Catch ex As Exception

        End Try

        Try
            ' Where the collation ignores case, this is the same column as AccountGroupID above
            ' and stays int, so any fraction is lost on insert.
            cn.Execute("alter table migratedata add AccountGroupId decimal")
        Catch ex As Exception

        End Try

        Try
            ' targetAmt is float like OpBalance.
            cn.Execute("alter table migratedata add targetAmt float")
        Catch ex As Exception

        End Try

        Try
            ' eMAILaDDRESS is a separate column from the invoice group's Email. Both are
            ' varchar(100), but they only match if the names do.
            cn.Execute("alter table migratedata add eMAILaDDRESS varchar(100)")
        Catch ex As Exception

        End Try

        Try
            ' This add creates Mobileno at varchar(100). The invoice group's MobileNo add further
            ' down meets this column when the collation ignores case.
            cn.Execute("alter table migratedata add Mobileno varchar(100)")
        Catch ex As Exception

        End Try

        Try
            ' This is the first DiscPer add, so it sets the shared column to float.
            cn.Execute("alter table migratedata add DiscPer float")
        Catch ex As Exception

        End Try

        Try
            ' Blnbank is numeric(18, 0), like the other flag-style columns in this group.
            cn.Execute("alter table migratedata add Blnbank numeric")
        Catch ex As Exception

        End Try

        Try
            ' AreaID already exists from the area group as numeric(18, 0), so this add is skipped.
            cn.Execute("alter table migratedata add AreaID numeric")
        Catch ex As Exception

        End Try

        Try
            ' PLId is numeric(18, 0). It is a separate column from the invoice group's
            ' PriceListID.
            cn.Execute("alter table migratedata add PLId numeric")
        Catch ex As Exception

        End Try

        Try
            ' ActiveStatus exists from the tax class group, so this add is skipped.
            cn.Execute("alter table migratedata add ActiveStatus numeric")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add BlnBillwise numeric")
        Catch ex As Exception

        End Try

        Try
            ' DOB is datetime, so a date stored here also carries a time part, midnight when none
            ' is given.
            cn.Execute("alter table migratedata add DOB datetime")
        Catch ex As Exception

        End Try

        Try
            ' This is the first StateId add. The invoice group's StateID add asks for the same
            ' numeric(18, 0) type.
            cn.Execute("alter table migratedata add StateId numeric")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add BlnWallet numeric")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add blnCoupon numeric")
        Catch ex As Exception

        End Try

        Try
            ' TransComn is numeric(18, 0), so any fraction is rounded. For example, 2.5 is stored
            ' as 3.
            cn.Execute("alter table migratedata add TransComn numeric")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add blnSMSWelcome numeric")
        Catch ex As Exception

        End Try

        Try
            ' DLNO holds at most 50 characters.
            cn.Execute("alter table migratedata add DLNO varchar(50)")
        Catch ex As Exception

        End Try

        Try
            ' TDS is float.
            cn.Execute("alter table migratedata add TDS float")
        Catch ex As Exception

        End Try

        Try
            ' LedgerNameUnicode is nvarchar(50), so it holds 50 Unicode characters at two bytes
            ' each, while Lname holds 50 code-page characters.
            cn.Execute("alter table migratedata add LedgerNameUnicode nvarchar(50)")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add LedgerAliasNameUnicode nvarchar(50)")
        Catch ex As Exception

        End Try

        Try
            ' ContactPerson is varchar(50).
            cn.Execute("alter table migratedata add ContactPerson varchar(50)")
        Catch ex As Exception

        End Try

        Try
            ' HSNCODE already exists from the hsn code group, so this add is skipped and the width
            ' stays 50.
            cn.Execute("alter table migratedata add HSNCODE varchar(50)")
        Catch ex As Exception

        End Try

        Try
            ' These three tax percent columns exist from the tax class group as float, so these
            ' adds are skipped.
            cn.Execute("alter table migratedata add CGSTTaxPer float")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add SGSTTaxPer float")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add IGSTTaxPer float")
        Catch ex As Exception

        End Try

        Try
            ' TaxParameter is added only in this group.
            cn.Execute("alter table migratedata add TaxParameter varchar(50)")
        Catch ex As Exception

        End Try

        ' The manufacturer group is small: an id, a name and the shared DiscPer column.
        Await AddLog("Checking manufacturer fields in migration table", False)

        System.Windows.Forms.Application.DoEvents()
        Try
            ' mnfID is numeric(18, 0). The itemmaster group adds MnfID numeric. Where the
            ' collation ignores case it is the same column, and otherwise it is a second column of
            ' the same type.
            cn.Execute("alter table migratedata add mnfID numeric")
        Catch ex As Exception

        End Try

        Try
            ' mnfName is varchar(50). The itemmaster group's Manufacturer is a separate
            ' varchar(100) column.
            cn.Execute("alter table migratedata add mnfName varchar(50)")
        Catch ex As Exception

        End Try

        Try
            ' This is the same DiscPer column the ledger group added. Manufacturer and ledger
            ' discounts share it, as does the invoice DiscPer below.
            cn.Execute("alter table migratedata add DiscPer float")
        Catch ex As Exception

        End Try


        ' The category group adds CategoryID, Category and CatDiscPer.
        Await AddLog("Checking category fields in migration table", False)

        System.Windows.Forms.Application.DoEvents()
        Try
            ' This is the first CategoryID add, and it creates the column as numeric(18, 0).
            cn.Execute("alter table migratedata add CategoryID numeric")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add Category varchar(50)")
        Catch ex As Exception

        End Try

        Try
            ' CatDiscPer is a float column separate from the shared DiscPer.
            cn.Execute("alter table migratedata add CatDiscPer float")
        Catch ex As Exception

        End Try
        ' The itemmaster group adds the item columns that later batch and voucher groups reuse,
        ' such as ItemID, Unit and UNITID.
        Await AddLog("Checking itemmaster fields in migration table", False)

        System.Windows.Forms.Application.DoEvents()
        Try
            ' This is the first ItemID add. The batch code group's ItemID and the voucher detail
            ' group's ItemId adds both ask for numeric(18, 0), the same type.
            cn.Execute("alter table migratedata add ItemID numeric")
        Catch ex As Exception

        End Try

        Try
            ' ItemCode and ItemName are varchar(100), wider than the 50-character names of most
            ' other groups.
            cn.Execute("alter table migratedata add ItemCode varchar(100)")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add ItemName varchar(100)")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add Manufacturer varchar(100)")
        Catch ex As Exception

        End Try

        Try
            ' CategoryID was already added in the category group, so this is skipped.
            cn.Execute("alter table migratedata add CategoryID numeric")
        Catch ex As Exception

        End Try

        Try
            ' PGID is numeric(18, 0).
            cn.Execute("alter table migratedata add PGID numeric")
        Catch ex As Exception

        End Try

        Try
            ' HSNID is shared with the tax class group's add, and only the first add that succeeds
            ' creates it.
            cn.Execute("alter table migratedata add HSNID numeric")
        Catch ex As Exception

        End Try

        Try
            ' This add creates Unit at varchar(100). The voucher detail group's Unit varchar(50)
            ' add is skipped, so the column keeps width 100.
            cn.Execute("alter table migratedata add Unit varchar(100)")
        Catch ex As Exception

        End Try

        Try
            ' UNITID is numeric(18, 0). Where the collation ignores case, the unit group's UnitID
            ' and the voucher detail group's UnitId adds meet this column.
            cn.Execute("alter table migratedata add UNITID numeric")
        Catch ex As Exception

        End Try

        Try
            ' ROL, MinQty, MaxQty, MinRate and MaxRate are all float.
            cn.Execute("alter table migratedata add ROL float")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add MinQty float")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add MaxQty float")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add MinRate float")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add MaxRate float")
        Catch ex As Exception

        End Try

        Try
            ' Rack is varchar(100).
            cn.Execute("alter table migratedata add Rack varchar(100)")
        Catch ex As Exception

        End Try

        Try
            ' AgentCommPer is float, so a percentage can carry fractions.
            cn.Execute("alter table migratedata add AgentCommPer float")
        Catch ex As Exception

        End Try

        Try
            ' Coolie is int, so it holds whole numbers only.
            cn.Execute("alter table migratedata add Coolie int")
        Catch ex As Exception

        End Try

        Try
            ' PLUNO is varchar(50), so leading zeros in a code are kept as written.
            cn.Execute("alter table migratedata add PLUNO varchar(50)")
        Catch ex As Exception

        End Try


        Try
            cn.Execute("alter table migratedata add ProductType varchar(50)")
        Catch ex As Exception

        End Try

        Try
            ' ProductTypeID is numeric(18, 0), while ProductType beside it is text.
            cn.Execute("alter table migratedata add ProductTypeID numeric")
        Catch ex As Exception

        End Try

        Try
            ' Description is varchar(1000) and separate from Description1 to Description3.
            cn.Execute("alter table migratedata add Description varchar(1000)")
        Catch ex As Exception

        End Try

        Try
            ' ItemNameUniCode is nvarchar(500), wider than ItemName's 100, while ItemCodeUniCode
            ' below is nvarchar(50), narrower than ItemCode's 100.
            cn.Execute("alter table migratedata add ItemNameUniCode nvarchar(500)")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add ItemCodeUniCode nvarchar(50)")
        Catch ex As Exception

        End Try

        Try
            ' ActiveStatus exists already, so this add is skipped.
            cn.Execute("alter table migratedata add ActiveStatus numeric")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add Notes varchar(1000)")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add UPC varchar(50)")
        Catch ex As Exception

        End Try

        Try
            ' BatchMode is text up to 50 characters.
            cn.Execute("alter table migratedata add BatchMode varchar(50)")
        Catch ex As Exception

        End Try

        Try
            ' BlnExpiry is numeric(18, 0).
            cn.Execute("alter table migratedata add BlnExpiry numeric")
        Catch ex As Exception

        End Try

        Try
            ' Where the collation ignores case, MnfID is the manufacturer group's mnfID column,
            ' and both are numeric(18, 0).
            cn.Execute("alter table migratedata add MnfID numeric")
        Catch ex As Exception

        End Try


        ' The unit group's statements put a tab between add and the column name. T-SQL treats the
        ' tab as whitespace, so the statements parse the same as the space-separated ones.
        Await AddLog("Checking unit fields in migration table", False)

        System.Windows.Forms.Application.DoEvents()
        Try
            ' Where the collation ignores case, UnitID already exists from the itemmaster group's
            ' UNITID, and this add is skipped with the same numeric(18, 0) type.
            cn.Execute("alter table migratedata add	UnitID numeric(18, 0) ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add	UnitName varchar(50) ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add	DefaultUnitName varchar(50) ")
        Catch ex As Exception

        End Try
        Try
            ' DefaultUnitConv, AlterUnitConv and Alter2UnitConv are float, so conversion factors
            ' can be fractional.
            cn.Execute("alter table migratedata add	DefaultUnitConv float ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add	AlterUnitName varchar(50) ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add	AlterUnitConv float ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add	Alter2UnitName varchar(50) ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add	Alter2UnitConv float ")
        Catch ex As Exception

        End Try
        Try
            ' NoOfUnit is numeric(18, 0).
            cn.Execute("alter table migratedata add	NoOfUnit numeric(18, 0) ")
        Catch ex As Exception

        End Try

        Await AddLog("Checking hsn fields in migration table", False)

        System.Windows.Forms.Application.DoEvents()
        Try
            ' These names were first added in the tax class and hsn code groups above. Only the
            ' first successful add of each name sets the column, so changing a type here has no
            ' effect on a table where it already exists.
            cn.Execute("alter table migratedata add	HSNID numeric(18, 0) ")
        Catch ex As Exception

        End Try
        Try
            ' HSNCODE already exists, so this add is skipped.
            cn.Execute("alter table migratedata add	HSNCODE varchar(50) ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add	HSNDECRIPTION varchar(max) ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add	TaxClassID numeric(18, 0) ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add	StockOrService varchar(50) ")
        Catch ex As Exception

        End Try
        Try
            ' TaxClassID1 to TaxClassID4 exist from the hsn code group, so these four adds are
            ' skipped.
            cn.Execute("alter table migratedata add	TaxClassID1 numeric(18, 0) ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add	TaxClassID2 numeric(18, 0) ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add	TaxClassID3 numeric(18, 0) ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add	TaxClassID4 numeric(18, 0) ")
        Catch ex As Exception

        End Try
        Try
            ' The ValueStartSB and ValueEndSB adds in this group repeat the decimal(18, 2) type of
            ' the hsn code group and are skipped.
            cn.Execute("alter table migratedata add	ValueStartSB1 decimal(18, 2) ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add	ValueStartSB2 decimal(18, 2) ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add	ValueStartSB3 decimal(18, 2) ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add	ValueStartSB4 decimal(18, 2) ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add	ValueEndSB1 decimal(18, 2) ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add	ValueEndSB2 decimal(18, 2) ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add	ValueEndSB3 decimal(18, 2) ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add	ValueEndSB4 decimal(18, 2) ")
        Catch ex As Exception

        End Try
        Try
            ' blnSlabSystem exists as numeric(18, 2), so this add is skipped.
            cn.Execute("alter table migratedata add	blnSlabSystem numeric(18, 2) ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add	slabtaxString varchar(500) ")
        Catch ex As Exception

        End Try
        Try
            ' HSNCODEUnique is already varchar(max), so this add is skipped and does not narrow
            ' the column.
            cn.Execute("alter table migratedata add	HSNCODEUnique varchar(100) ")
        Catch ex As Exception

        End Try

        ' The batch code group adds per-batch prices, units and quantities. Several of its names
        ' are repeated by the voucher detail group.
        Await AddLog("Checking batch code fields in migration table", False)

        System.Windows.Forms.Application.DoEvents()
        Try
            ' ItemStockID is numeric(18, 0), and the voucher detail group's ItemStockID add asks
            ' for the same type.
            cn.Execute("alter table migratedata add ItemStockID numeric(18, 0) ")
        Catch ex As Exception

        End Try
        Try
            ' BatchUnique is varchar(150), the same width as Unit2BatchUnique and Unit3BatchUnique
            ' below.
            cn.Execute("alter table migratedata add BatchUnique varchar(150) ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add BatchCode varchar(50) ")
        Catch ex As Exception

        End Try
        Try
            ' MRP, Prate and Crate are float. The voucher detail group's MRP and Prate adds use
            ' float too and are skipped.
            cn.Execute("alter table migratedata add MRP float ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add Prate float ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add Crate float ")
        Catch ex As Exception

        End Try
        Try
            ' Srate1 to Srate5 are five separate float rate columns.
            cn.Execute("alter table migratedata add Srate1 float ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add Srate2 float ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add Srate3 float ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add Srate4 float ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add Srate5 float ")
        Catch ex As Exception

        End Try
        Try
            ' Srate1Per to Srate5Per are float percent columns, one for each Srate column.
            cn.Execute("alter table migratedata add Srate1Per float")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add Srate2Per float ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add Srate3Per float ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add Srate4Per float ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add Srate5Per float ")
        Catch ex As Exception

        End Try
        Try
            ' DiscMode is numeric(18, 0).
            cn.Execute("alter table migratedata add DiscMode numeric(18, 0) ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add UnitConvID numeric(18, 0) ")
        Catch ex As Exception

        End Try

        Try
            ' UnitConversion is float and separate from the voucher detail group's Conversion
            ' column.
            cn.Execute("alter table migratedata add UnitConversion float ")
        Catch ex As Exception

        End Try

        Try
            ' Expirydate is datetime and separate from the voucher detail group's Expiry column.
            cn.Execute("alter table migratedata add Expirydate datetime ")
        Catch ex As Exception

        End Try

        Try
            ' SerialNo1 to SerialNo3 are varchar(50) each. The voucher detail group's SerialNos is
            ' a separate varchar(5000) column.
            cn.Execute("alter table migratedata add SerialNo1 varchar(50) ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add SerialNo2 varchar(50) ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add SerialNo3 varchar(50) ")
        Catch ex As Exception

        End Try
        Try
            ' ItemID exists from the itemmaster group, so this add is skipped. Batch rows and item
            ' rows share the one column.
            cn.Execute("alter table migratedata add ItemID numeric(18, 0) ")
        Catch ex As Exception

        End Try

        Try
            ' This add creates Qty as float, which is why the voucher detail group's Qty add later
            ' fails.
            cn.Execute("alter table migratedata add Qty float ")
        Catch ex As Exception

        End Try

        Try
            ' This is the fourth add of ActiveStatus. The column comes from the first one, and
            ' bare numeric already equals numeric(18, 0).
            cn.Execute("alter table migratedata add ActiveStatus numeric(18, 0) ")
        Catch ex As Exception

        End Try

        Try
            ' UnitID already exists from the itemmaster group as numeric, which is numeric(18, 0),
            ' so this float add is skipped. Values written here must be whole numbers to fit.
            cn.Execute("alter table migratedata add UnitID float ")
        Catch ex As Exception

        End Try

        Try
            ' Unit1Conv, Unit2Conv and Unit3Conv are float.
            cn.Execute("alter table migratedata add Unit1Conv float")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add Unit2Conv float ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add Unit3Conv float ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add Unit2BatchUnique varchar(150) ")
        Catch ex As Exception

        End Try
        Try
            cn.Execute("alter table migratedata add Unit3BatchUnique varchar(150) ")
        Catch ex As Exception

        End Try

        Try
            ' PieceQty, PackQty and CartonQty are float, so quantities can be fractional.
            cn.Execute("alter table migratedata add PieceQty float ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add PackQty float ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add CartonQty float ")
        Catch ex As Exception

        End Try

        Try
            ' New columns are appended in the order they are added, so on a new table Unit3 comes
            ' before Unit2 and Unit1. This affects only code that reads columns by position.
            cn.Execute("alter table migratedata add Unit3 varchar(50) ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add Unit2 varchar(50) ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add Unit1 varchar(50) ")
        Catch ex As Exception

        End Try

        Try
            ' ItemStockGroupId is numeric(18, 0).
            cn.Execute("alter table migratedata add ItemStockGroupId numeric(18, 0) ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add MRPPER float ")
        Catch ex As Exception

        End Try

        Try
            ' BatchID is numeric(18, 0).
            cn.Execute("alter table migratedata add BatchID numeric(18, 0) ")
        Catch ex As Exception

        End Try

        ' The invoice group adds the bill header columns. Its CCID, StateID, MobileNo and DiscPer
        ' adds meet columns from earlier groups.
        Await AddLog("Checking invoice fields in migration table", False)

        System.Windows.Forms.Application.DoEvents()
        Try
            ' InvId is numeric(18, 0). The voucher detail group's InvID add matches it where the
            ' collation ignores case.
            cn.Execute("alter table migratedata add InvId numeric(18, 0) ")
        Catch ex As Exception

        End Try

        Try
            ' InvNo is text, so invoice numbers with letters or leading zeros are kept as written.
            cn.Execute("alter table migratedata add InvNo varchar(100) ")
        Catch ex As Exception

        End Try

        Try
            ' AutoNum is numeric(18, 0), so it holds whole numbers of up to 18 digits.
            cn.Execute("alter table migratedata add AutoNum numeric(18, 0) ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add Prefix varchar(50) ")
        Catch ex As Exception

        End Try

        Try
            ' InvDate, BillTime and the other datetime columns store date and time together in one
            ' value.
            cn.Execute("alter table migratedata add InvDate datetime ")
        Catch ex As Exception

        End Try

        Try
            ' VchType is text, while VchTypeID further down is numeric(18, 0).
            cn.Execute("alter table migratedata add VchType varchar(100) ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add MOP varchar(100) ")
        Catch ex As Exception

        End Try

        Try
            ' TaxModeID is varchar(100), so it holds text even though the other ID columns are
            ' numeric.
            cn.Execute("alter table migratedata add TaxModeID varchar(100) ")
        Catch ex As Exception

        End Try

        Try
            ' LedgerId is decimal(18, 0), the same type as the ledger group's lid, but a separate
            ' column.
            cn.Execute("alter table migratedata add LedgerId decimal(18, 0) ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add Party varchar(100) ")
        Catch ex As Exception

        End Try

        Try
            ' money holds four decimal places. Discount, TaxAmt, GrossAmt and BillAmt use it while
            ' most other amounts are float.
            cn.Execute("alter table migratedata add Discount money ")
        Catch ex As Exception

        End Try

        Try
            ' money ranges up to about 922 trillion in either sign, and every value is cut to four
            ' decimal places.
            cn.Execute("alter table migratedata add TaxAmt money ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add GrossAmt money ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add BillAmt money ")
        Catch ex As Exception

        End Try

        Try
            ' Cancelled is numeric(18, 0).
            cn.Execute("alter table migratedata add Cancelled numeric(18, 0) ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add OtherExpense float ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add SalesManID numeric(18, 0) ")
        Catch ex As Exception

        End Try

        Try
            ' Taxable and NonTaxable are float, unlike the money columns above.
            cn.Execute("alter table migratedata add Taxable float ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add NonTaxable float ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add ItemDiscountTotal float ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add RoundOff float ")
        Catch ex As Exception

        End Try

        Try
            ' UserNarration holds up to 500 characters.
            cn.Execute("alter table migratedata add UserNarration varchar(500) ")
        Catch ex As Exception

        End Try

        Try
            ' SortNumber is separate from the account group's SortOrder.
            cn.Execute("alter table migratedata add SortNumber numeric(18, 0) ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add DiscPer float ")
        Catch ex As Exception

        End Try

        Try
            ' VchTypeID is numeric(18, 0).
            cn.Execute("alter table migratedata add VchTypeID numeric(18, 0) ")
        Catch ex As Exception

        End Try

        Try
            ' This is the same column as ccid from the cost centre group, with the same
            ' numeric(18, 0) type.
            cn.Execute("alter table migratedata add CCID numeric(18, 0) ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add CurrencyID numeric(18, 0) ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add PartyAddress varchar(500) ")
        Catch ex As Exception

        End Try

        Try
            ' UserID is int, while UserIDAuth further down is numeric(18, 0), so the two ids have
            ' different types.
            cn.Execute("alter table migratedata add UserID int ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add AgentID numeric(18, 0) ")
        Catch ex As Exception

        End Try

        Try
            ' CashDiscount is float.
            cn.Execute("alter table migratedata add CashDiscount float ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add DPerType_ManualCalc_Customer numeric(18, 0) ")
        Catch ex As Exception

        End Try

        Try
            ' NetAmount is float and separate from the voucher detail group's INetAmount.
            cn.Execute("alter table migratedata add NetAmount float ")
        Catch ex As Exception

        End Try

        Try
            ' RefNo is varchar(100) and separate from the voucher detail group's RefID, which has
            ' the same width.
            cn.Execute("alter table migratedata add RefNo varchar(100) ")
        Catch ex As Exception

        End Try

        Try
            ' numeric(18, 0) keeps no decimals, so a paid amount such as 150.75 is stored as 151.
            ' The same holds for CardPaid.
            cn.Execute("alter table migratedata add CashPaid numeric(18, 0) ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add CardPaid numeric(18, 0) ")
        Catch ex As Exception

        End Try

        Try
            ' blnWaitforAuthorisation is numeric(18, 0).
            cn.Execute("alter table migratedata add blnWaitforAuthorisation numeric(18, 0) ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add UserIDAuth numeric(18, 0) ")
        Catch ex As Exception

        End Try

        Try
            ' BillTime is datetime, so it stores a full date and time. Code that wants only the
            ' time must pull it out when reading.
            cn.Execute("alter table migratedata add BillTime datetime ")
        Catch ex As Exception

        End Try

        Try
            ' Where the collation ignores case, this matches StateId from the ledger group, and
            ' both are numeric(18, 0).
            cn.Execute("alter table migratedata add StateID numeric(18, 0) ")
        Catch ex As Exception

        End Try

        Try
            ' ImplementingStateCode is text up to 50 characters.
            cn.Execute("alter table migratedata add ImplementingStateCode varchar(50) ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add GSTType varchar(50) ")
        Catch ex As Exception

        End Try

        Try
            ' CGSTTotal, SGSTTotal and IGSTTotal are float and separate from the percent and
            ' per-line amount columns.
            cn.Execute("alter table migratedata add CGSTTotal float ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add SGSTTotal float ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add IGSTTotal float ")
        Catch ex As Exception

        End Try

        Try
            ' PartyGSTIN is varchar(50).
            cn.Execute("alter table migratedata add PartyGSTIN varchar(50) ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add BillType varchar(50) ")
        Catch ex As Exception

        End Try

        Try
            ' blnHold is numeric(18, 0).
            cn.Execute("alter table migratedata add blnHold numeric(18, 0) ")
        Catch ex As Exception

        End Try

        Try
            ' PriceListID is numeric(18, 0).
            cn.Execute("alter table migratedata add PriceListID numeric(18, 0) ")
        Catch ex As Exception

        End Try

        Try
            ' EffectiveDate is datetime.
            cn.Execute("alter table migratedata add EffectiveDate datetime ")
        Catch ex As Exception

        End Try

        Try
            ' partyCode is varchar(150).
            cn.Execute("alter table migratedata add partyCode varchar(150) ")
        Catch ex As Exception

        End Try

        Try
            ' Where the database collation ignores case, this is the same column as Mobileno from
            ' the ledger group and stays varchar(100).
            cn.Execute("alter table migratedata add MobileNo varchar(20) ")
        Catch ex As Exception

        End Try

        Try
            ' Email is varchar(100) and is a separate column from eMAILaDDRESS unless the names
            ' match.
            cn.Execute("alter table migratedata add Email varchar(100) ")
        Catch ex As Exception

        End Try

        Try
            ' TaxType is separate from GSTType and TaxParameter.
            cn.Execute("alter table migratedata add TaxType varchar(50) ")
        Catch ex As Exception

        End Try
        Try
            ' QtyTotal is float.
            cn.Execute("alter table migratedata add QtyTotal float ")
        Catch ex As Exception

        End Try

        ' The voucher detail group covers line items and ledger entries. After it, the completion
        ' line is logged.
        Await AddLog("Checking voucher detail fields in migration table", False)

        System.Windows.Forms.Application.DoEvents()
        Try
            ' Most names in this group already exist from the invoice, itemmaster and batch code
            ' groups, so those adds fail quietly. Voucher lines reuse the existing columns and
            ' keep the types set there.
            cn.Execute("alter table migratedata add InvID numeric(18, 0)  ")
        Catch ex As Exception

        End Try

        Try
            ' ItemId exists from the itemmaster group, so this add is skipped where the collation
            ' ignores case.
            cn.Execute("alter table migratedata add ItemId numeric(18, 0)  ")
        Catch ex As Exception

        End Try

        ' Qty exists from the batch code group as float, so this add is skipped.
        Try
            cn.Execute("alter table migratedata add Qty float  ")
        Catch ex As Exception

        End Try

        Try
            ' Rate is float and separate from the batch rate columns Prate, Crate and the Srate
            ' columns.
            cn.Execute("alter table migratedata add Rate float  ")
        Catch ex As Exception

        End Try

        Try
            ' UnitId exists already, so this add is skipped where the collation ignores case.
            cn.Execute("alter table migratedata add UnitId numeric(18, 0)  ")
        Catch ex As Exception

        End Try

        Try
            ' Batch is varchar(50) and separate from BatchCode.
            cn.Execute("alter table migratedata add Batch varchar(50)  ")
        Catch ex As Exception

        End Try

        Try
            ' TaxPer and TaxAmount are float. TaxAmount is separate from the invoice group's money
            ' TaxAmt.
            cn.Execute("alter table migratedata add TaxPer float  ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add TaxAmount float  ")
        Catch ex As Exception

        End Try

        Try
            ' Discount was created as money in the invoice group, so this float add is skipped.
            ' Line discounts are stored with money's four decimal places.
            cn.Execute("alter table migratedata add Discount float  ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add MRP float  ")
        Catch ex As Exception

        End Try

        Try
            ' SlNo is numeric(18, 0).
            cn.Execute("alter table migratedata add SlNo numeric(18, 0)  ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add Prate float  ")
        Catch ex As Exception

        End Try

        Try
            ' Free is float.
            cn.Execute("alter table migratedata add Free float  ")
        Catch ex As Exception

        End Try

        Try
            ' A sized varchar can hold at most 8000 characters, so 5000 is within that limit.
            cn.Execute("alter table migratedata add SerialNos varchar(5000)  ")
        Catch ex As Exception

        End Try

        Try
            ' ItemDiscount is float and separate from ItemDiscountTotal.
            cn.Execute("alter table migratedata add ItemDiscount float  ")
        Catch ex As Exception

        End Try

        Try
            ' BatchCode exists from the batch code group with the same varchar(50) width.
            cn.Execute("alter table migratedata add BatchCode varchar(50)  ")
        Catch ex As Exception

        End Try

        Try
            ' iCessOnTax is float and separate from blnCessOnTax.
            cn.Execute("alter table migratedata add iCessOnTax float  ")
        Catch ex As Exception

        End Try

        Try
            ' blnCessOnTax exists from the tax class group with the same type, so this add is
            ' skipped.
            cn.Execute("alter table migratedata add blnCessOnTax numeric(18, 0)  ")
        Catch ex As Exception

        End Try


        Try
            ' Expiry is datetime and separate from Expirydate.
            cn.Execute("alter table migratedata add Expiry datetime  ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add ItemDiscountPer float  ")
        Catch ex As Exception

        End Try

        Try
            ' RateInclusive exists from the tax class group as numeric, which equals numeric(18,
            ' 0), so this add is skipped.
            cn.Execute("alter table migratedata add RateInclusive numeric(18, 0)  ")
        Catch ex As Exception

        End Try

        Try
            ' ITaxableAmount and INetAmount are float.
            cn.Execute("alter table migratedata add ITaxableAmount float  ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add INetAmount float  ")
        Catch ex As Exception

        End Try

        Try
            ' The three tax percent adds here meet the float columns from the tax class group and
            ' are skipped.
            cn.Execute("alter table migratedata add CGSTTaxPer float  ")
        Catch ex As Exception

        End Try

        Try
            ' CGSTTaxAmt, SGSTTaxAmt and IGSTTaxAmt are new float columns added only in this
            ' group.
            cn.Execute("alter table migratedata add CGSTTaxAmt float  ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add SGSTTaxPer float  ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add SGSTTaxAmt float  ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add IGSTTaxPer float  ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add IGSTTaxAmt float  ")
        Catch ex As Exception

        End Try

        Try
            ' iRateDiscPer and iRateDiscount are float.
            cn.Execute("alter table migratedata add iRateDiscPer float  ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add iRateDiscount float  ")
        Catch ex As Exception

        End Try

        Try
            ' BatchUnique exists from the batch code group with the same varchar(150) width.
            cn.Execute("alter table migratedata add BatchUnique varchar(150)  ")
        Catch ex As Exception

        End Try

        Try
            ' blnQtyIN is numeric(18, 0).
            cn.Execute("alter table migratedata add blnQtyIN numeric(18, 0)  ")
        Catch ex As Exception

        End Try

        Try
            ' Where the collation ignores case, this is the batch code group's Crate column, so
            ' this add is skipped.
            cn.Execute("alter table migratedata add CRate float  ")
        Catch ex As Exception

        End Try

        Try
            ' Unit exists as varchar(100) from the itemmaster group, so this add is skipped and
            ' the column stays 100 wide.
            cn.Execute("alter table migratedata add Unit varchar(50)  ")
        Catch ex As Exception

        End Try

        Try
            ' ItemStockID exists from the batch code group, so this add is skipped.
            cn.Execute("alter table migratedata add ItemStockID numeric(18, 0)  ")
        Catch ex As Exception

        End Try


        Try
            ' The four cess columns here are float and separate from the tax class group's CessPer
            ' and CompCessQty.
            cn.Execute("alter table migratedata add IcessPercent float  ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add IcessAmt float  ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add IQtyCompCessPer float  ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add IQtyCompCessAmt float  ")
        Catch ex As Exception

        End Try

        Try
            ' StockMRP and BaseCRate are float and separate from MRP and Crate.
            cn.Execute("alter table migratedata add StockMRP float  ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add BaseCRate float ")
        Catch ex As Exception

        End Try

        Try
            ' VchID is float here, unlike the numeric id columns in the other groups.
            cn.Execute("alter table migratedata add VchID float ")
        Catch ex As Exception

        End Try

        Try
            ' VchDate and vchTime are both datetime, so each holds a full date and time.
            cn.Execute("alter table migratedata add VchDate DATETIME ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add vchTime DATETIME ")
        Catch ex As Exception

        End Try

        Try
            ' DrLID and CrLID are numeric(18, 0).
            cn.Execute("alter table migratedata add DrLID NUMERIC ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add CrLID NUMERIC ")
        Catch ex As Exception

        End Try

        Try
            ' RefID is text up to 100 characters.
            cn.Execute("alter table migratedata add RefID VARCHAR(100) ")
        Catch ex As Exception

        End Try

        Try
            ' VCHNO is varchar(100), the same width as InvNo.
            cn.Execute("alter table migratedata add VCHNO VARCHAR(100) ")
        Catch ex As Exception

        End Try

        Try
            ' AmountD and AmountC are float.
            cn.Execute("alter table migratedata add AmountD float ")
        Catch ex As Exception

        End Try

        Try
            cn.Execute("alter table migratedata add AmountC float ")
        Catch ex As Exception

        End Try

        Try
            ' Optional is numeric(18, 0), so it holds whole numbers only.
            cn.Execute("alter table migratedata add Optional NUMERIC ")
        Catch ex As Exception

        End Try

        Try
            ' Reconciled is numeric(18, 0), and ReconcileDate below is datetime.
            cn.Execute("alter table migratedata add Reconciled NUMERIC ")
        Catch ex As Exception

        End Try


        Try
            cn.Execute("alter table migratedata add ReconcileDate DATETIME ")
        Catch ex As Exception

        End Try

        Try
            ' Conversion is the last column added, so on a new table it comes last in column
            ' order.
            cn.Execute("alter table migratedata add Conversion float ")
        Catch ex As Exception

        End Try


        ' This line is logged even when some adds failed, because every failure is caught above.
        ' It marks that the method finished, not that every column exists.
        Await AddLog("Fields check in migration table completed", False)

        ' A final pump so the completion line is shown before control returns to the caller.
        System.Windows.Forms.Application.DoEvents()

    End Function


End Class
