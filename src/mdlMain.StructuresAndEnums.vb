' Provides a grid styler, a tree builder and a set of shared structures and enums for the main
' module. Stylegrid paints a DataGridView with colours from settings, a repeating four-colour row
' band and equal column widths, and uses a larger font on touch screens. FillTree turns a query
' whose CH1, CH2 and CH3 columns each carry an "ID*Name" pair into a tree of up to three levels.
' It reads the rows in three passes so that every parent exists before its children are attached.
' The remaining structures and enums hold data only, and several structures keep one column per
' array field.
Imports DCS.PJLPrintForm
Imports System.IO.Ports
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.Reporting.WinForms
Imports System.Drawing.Drawing2D
Imports System.Data.SqlClient
Imports DevReporting.RpdClass
Imports System.Web.Script.Serialization
Imports System.Security.Cryptography
Imports System.Web.UI.DataVisualization.Charting

Partial Module mdlMain

    Partial Public Class WindowStyles
        ''' <summary>
        ''' Background and header colours are set before the empty check, so an empty grid still
        ''' gets them but keeps its column widths and font unchanged. Any exception is shown in a
        ''' message box with "Stylegrid" appended to its text and is not rethrown.
        ''' </summary>
        Public Sub Stylegrid(DGv As DataGridView, Optional RowMinHeight As Integer = 45)
            Try
                ' Colorcount cycles 0, 1, 2, 3, 0 and so on, so rows 0 and 4 share the first
                ' colour, rows 1 and 5 the second, and so on.
                Dim Colorcount As Integer = 0
                DGv.BackgroundColor = My.Settings.MyBGColor
                DGv.EnableHeadersVisualStyles = True
                DGv.RowHeadersDefaultCellStyle.BackColor = My.Settings.MyBGColor
                DGv.ColumnHeadersDefaultCellStyle.BackColor = My.Settings.MyBGColor
                DGv.ColumnHeadersVisible = True
                If DGv.Rows.Count = 0 Then Exit Sub
                DGv.Rows(0).MinimumHeight = RowMinHeight
                For i As Integer = 0 To DGv.Rows.Count - 1
                    DGv.Rows(i).MinimumHeight = RowMinHeight
                    Select Case Colorcount
                        Case 0
                            DGv.Rows(i).DefaultCellStyle.BackColor = Color.FromArgb(243, 89, 89)
                            Colorcount += 1
                        Case 1
                            DGv.Rows(i).DefaultCellStyle.BackColor = Color.FromArgb(116, 95, 136)
                            Colorcount += 1
                        Case 2
                            DGv.Rows(i).DefaultCellStyle.BackColor = Color.FromArgb(10, 166, 153)
                            Colorcount += 1
                        Case 3
                            DGv.Rows(i).DefaultCellStyle.BackColor = Color.FromArgb(40, 160, 221)
                            ' Resetting to 0 here, rather than incrementing, is what makes the
                            ' band repeat every four rows.
                            Colorcount = 0
                    End Select
                Next
                ' The width is shared out over the visible columns after 20 pixels are reserved,
                ' and Int truncates. A 620-pixel grid with 4 visible columns gives (620-20)/4 =
                ' 150, and with 7 columns gives 85.
                Dim MyColWidth As Integer = Int(Val(DGv.Width - 20) / DGv.Columns.GetColumnCount(DataGridViewElementStates.Visible))
                ' The loop starts at 1, so column 0 keeps its own width. Hidden columns from index
                ' 1 on also receive the computed width, even though the divisor counted only
                ' visible columns.
                For i As Integer = 1 To DGv.ColumnCount - 1
                    DGv.Columns(i).Width = MyColWidth
                Next
                ' RowTemplate affects only rows added after this call, so existing rows keep the
                ' RowMinHeight set above. The 16-point font applies to the whole grid.
                If DCSApp.blnTouchScreen Then
                    DGv.Font = New System.Drawing.Font(My.Settings.FontName, Convert.ToSingle(16), FontStyle.Regular)
                    DGv.RowTemplate.MinimumHeight = 50
                End If
            Catch ex As Exception
                MsgBox(ex.Message + "Stylegrid", MsgBoxStyle.Exclamation)
            End Try
        End Sub
    End Class

    ''' <summary>
    ''' Builds an account-group tree from a query and holds no state between calls.
    ''' </summary>
    Public Class Treeviewdatafil

        ''' <summary>
        ''' Splits a value such as "12*Sundry Debtors" into ID 12 and name "Sundry Debtors". Text
        ''' with no "*" leaves both ByRef arguments untouched, so the caller keeps the previous
        ''' row's values. Parts after a second "*" are ignored, and Val turns a non-numeric ID part
        ''' into 0.
        ''' </summary>
        Private Sub SeperateIDNAmeofAccgroup(MyString As String, ByRef ID As Integer, ByRef groupName As String)
            Dim MyArray As String()
            MyArray = Split(MyString, "*")
            If UBound(MyArray) > 0 Then
                ID = Val(MyArray(0).ToString())
                groupName = MyArray(1).ToString()
            End If
        End Sub
        ''' <summary>
        ''' Builds the tree in three passes over the same result set. Roots come from CH1, the
        ''' second level from CH2 under the CH1 node, and the third level from CH3 under the node
        ''' whose text equals the CH2 name. Node keys are the ID followed by "KEY", for example
        ''' "12KEY", and the existing nodes are cleared first.
        ''' </summary>
        Public Sub FillTree(ByVal trvAccountGroup As TreeView, ByVal Query As String)

            Dim Sql5 As New sqlControl
            Sql5.Open(Query)
            Dim tnode As TreeNode = Nothing
            Dim LedgerID As Integer = 0
            Dim Itemname As String = ""
            trvAccountGroup.Nodes.Clear()
            While Not Sql5.eof()
                SeperateIDNAmeofAccgroup(Sql5("CH1"), LedgerID, Itemname)
                ' The first row is always added without a duplicate check. Later rows are added
                ' only when no node anywhere in the tree already has that key, so a repeated CH1
                ' group yields one root.
                If tnode Is Nothing Then
                    tnode = trvAccountGroup.Nodes.Add(LedgerID & "KEY", Itemname)
                Else
                    If trvAccountGroup.Nodes.Find(LedgerID & "KEY", True).Length = 0 Then
                        tnode = trvAccountGroup.Nodes.Add(LedgerID & "KEY", Itemname)
                    End If
                End If
                Sql5.MoveNext()
            End While
            ' The second pass walks the rows again after Move(0), so children can be attached to
            ' roots created in the first pass whatever the row order.
            Sql5.Move(0)
            While Not Sql5.eof()
                ' Rows with an empty CH2 describe a root only and are skipped in this pass.
                If Not Sql5("CH2").ToString() = "" Then
                    SeperateIDNAmeofAccgroup(Sql5("CH1"), LedgerID, Itemname)
                    ' The parent is looked up by key among the root nodes only, through the string
                    ' indexer of the Nodes collection.
                    tnode = trvAccountGroup.Nodes(LedgerID & "KEY")
                    SeperateIDNAmeofAccgroup(Sql5("CH2"), LedgerID, Itemname)
                    ' The search covers the whole tree, so an ID already used at any level,
                    ' including as a root, is not added again as a child.
                    If trvAccountGroup.Nodes.Find(LedgerID & "KEY", True).Length = 0 Then
                        Dim tr0 As TreeNode = tnode.Nodes.Add(LedgerID & "KEY", Itemname)
                    End If
                End If
                Sql5.MoveNext()
            End While
            Sql5.Move(0)
            While Not Sql5.eof()
                If Not Sql5("CH3").ToString() = "" Then
                    ' If no second-level node matches, tnode stays Nothing and the row is skipped.
                    tnode = Nothing
                    ' The CH2 name is matched by text, not by key, across the children of every
                    ' root. Exit For leaves only the inner loop, so when several roots have a
                    ' child with that text, the one under the last such root is used.
                    For Each Node As Object In trvAccountGroup.Nodes
                        For Each s As Object In Node.nodes
                            ' Itemname here holds the CH2 name that each child's text is compared
                            ' with.
                            SeperateIDNAmeofAccgroup(Sql5("CH2"), LedgerID, Itemname)
                            If s.text = Itemname Then
                                tnode = s
                                Exit For
                            End If
                        Next
                    Next
                    SeperateIDNAmeofAccgroup(Sql5("CH3"), LedgerID, Itemname)
                    ' Unlike the earlier passes, this duplicate check searches only within the
                    ' chosen parent, so a third-level ID may also appear elsewhere in the tree.
                    If tnode IsNot Nothing AndAlso tnode.Nodes.Find(LedgerID & "KEY", True).Length = 0 Then
                        Dim tr1 As TreeNode = tnode.Nodes.Add(LedgerID & "KEY", Itemname)
                    End If
                End If
                Sql5.MoveNext()
            End While
            ' Expands every level only once all three passes are done.
            trvAccountGroup.ExpandAll()
        End Sub
    End Class


    ''' <summary>
    ''' Each field is an array, so one instance holds a list of voucher types column by column. The
    ''' arrays are Nothing until sized, and keeping them aligned is left to whoever fills them.
    ''' Copying the structure shares the arrays rather than duplicating them.
    ''' </summary>
    Public Structure tblVchtype
        Dim VchTypeID() As Integer
        Dim VchType() As String
        Dim ShortKey() As String
        Dim EasyKey() As String
        Dim ActiveStatus() As String
        Dim ParentID() As Integer
        Dim BlnTouchScreen() As String
    End Structure
    ''' <summary>
    ''' A variable of this enum that is never assigned holds 0, which reads as vbleft.
    ''' </summary>
    Public Enum vbAlignConstants
        vbleft = 0
        vbRight = 1
        vbCentre = 2

    End Enum
    ''' <summary>
    ''' This is a value type, so assigning it copies every field, while the Pricelist array and the
    ''' RegDll object are shared by reference. Pricelist is two-dimensional, and RegDll is declared
    ''' as Object, so its type is not fixed here.
    ''' </summary>
    Public Structure MyApplication

        Dim jsonGlobalFileName As String
        Dim VersionNumber As String
        Dim blnoptimiseforheavyDB As Boolean
        Dim blnServer As Boolean
        Dim StrproductName As String
        Dim Pricelist(,) As String
        Dim blnCurrency As Boolean
        Dim BlnMessaging As Boolean
        Dim blnCustomerOffers As Boolean
        Dim Denomination As String
        Dim Blnarea As Boolean
        Dim BlnMiddleEastCurrency As Boolean
        Dim stateID As Integer
        Dim intBackupInterval As Integer
        Dim blnBackupOnexit As Boolean
        Dim StrBackupPath As String
        Dim FormatText As String
        Dim strUserID As Integer
        Dim strusergroupid As Integer
        Dim UserLedgerID As Integer
        Dim CounterID As Integer
        Dim counterDet As String
        Dim BlnCostCentre As Boolean
        Dim BlnPriceList As Boolean
        Dim BLNUnicodeAutoConvert As Boolean
        Dim BlnExpiry As Boolean
        Dim IntTaxmodeNONEVATGST As Integer
        Dim blnunit As Boolean
        Dim gBlnIsAdmin As Boolean
        Dim blnIsAdmin As Boolean
        Dim blnTrialExpired As Boolean
        ''' <summary>
        ''' The Date fields hold Date.MinValue until they are assigned.
        ''' </summary>
        Dim AppDate As Date
        Dim FyStartDate As Date
        Dim FyEndDate As Date
        Dim DblCessPer As Double
        Dim blnBatchCode As Boolean
        Dim StrbatchcodePrefix As String
        Dim MajorCurrency As String
        Dim MinorCurrency As String
        Dim Strlanguage As String
        Dim StrAlternatelanguage As String
        Dim blnlanguagerightToLeft As Boolean
        Dim BlnSerialNo As Boolean
        Dim ClientID As String
        Dim CompanyName As String
        Dim Address As String
        Dim City As String
        Dim StateOrProvince As String
        Dim PostalCode As String
        Dim CountryID As Integer
        Dim blnAgent As Boolean
        Dim PhoneNumber As String
        Dim FaxNumber As String
        Dim cst As String
        Dim kgst As String
        Dim blnTouchScreen As Boolean
        Dim CompanyCode As String
        Dim CLOUDCOMPANYCODE As String
        Dim ApiClientID As String
        Dim Secretkey As String
        Dim Email As String
        Dim LIcenseNo As String
        Dim SqlServerName As String
        Dim SqlServerName2 As String
        Dim SqlServerComputerName As String
        Dim Password As String
        Dim AccessPermissions As String
        Dim blnOptimiseForOnline As Boolean
        Dim GBizQty As String
        Dim SoftwareTypeDB As String
        Dim GBizAmt As String
        Dim MobileSyncEnabled As String
        Dim Gdecimal As String
        Dim GQtydecimal As String
        Dim GdecString As String
        Dim GBizAmtClc As String
        Dim MstrAccessString As String
        Dim UserName As String
        Dim BlnRegistered As Boolean
        Dim RegDll As Object
        Dim INTBILLINGTYPE As Integer
        Dim StrAMCKey As String
        Dim strAuthCode As String
        Dim strRegCode As String
        Dim strDbPwd As String
        Dim commandline As String
        Dim featuresList As String
        ''' <summary>
        ''' Holds one of the WorkingRoles values. If left unassigned it is 0, which matches no
        ''' member.
        ''' </summary>
        Dim MyWorkingRole As WorkingRoles
        Dim LockDate As String
        Dim StrComputerName As String
        Dim SoftwareType As String
        Dim CDKEY As String
        Dim serverCDKEY As String
        Dim FromMailTosend As String
        Dim passwordmail As String
        Dim RegdMobileNo As String
        Dim WarningMessage As String
        Dim BlockMessage As String
        Dim WarningStartDate As Date
        Dim BlockStartDate As Date
    End Structure
    ''' <summary>
    ''' Holds flags only, so an unassigned instance has every feature set to False.
    ''' </summary>
    Public Structure MySoftwareFeatures
        Dim BlnCostCentre As Boolean
        Dim ExtraVoucherCreation As Boolean
        Dim UnitConversion As Boolean
        Dim CustomerOffer As Boolean
        Dim WhatsappEmailSMS As Boolean
        Dim Multilanguage As Boolean
        Dim BarCode As Boolean
        Dim FinancialAccounts As Boolean
        Dim CustomerSupplierBalance As Boolean
        Dim TeamViewerSupport As Boolean
        Dim RepackingGroupItem As Boolean
        Dim cashCounter As Boolean
        Dim OrderDeliveryNoteproces As Boolean
        Dim BoardRateUpdator As Boolean
        Dim WeighingMachineDeviceIn As Boolean
        Dim MobileAppNexeraConnect As Boolean
        Dim Agent As Boolean
        Dim Area As Boolean
        Dim pricelist As Boolean
        Dim CurrencyExchange As Boolean
        Dim MultiUser As Boolean
        Dim Estorebiz As Boolean
    End Structure
    ''' <summary>
    ''' The values are 1 and 5 rather than consecutive, so any other stored number converts to an
    ''' unnamed role, and the default 0 is not a member.
    ''' </summary>
    Public Enum WorkingRoles
        SERVER_WITH_LIMITEDCLIENTS = 1
        CLIENT_WITH_REGN = 5
    End Enum
    ''' <summary>
    ''' Starts at 1, so a default 0 means neither direction.
    ''' </summary>
    Public Enum SyncDirection
        LocalToWeb = 1
        WebToLocal = 2
    End Enum
    ''' <summary>
    ''' The codes run from 1 to 10 with no gap and no 0 member, so a variable left at its default
    ''' matches none of them.
    ''' </summary>
    Public Enum UserActivity
        new_Entry = 1
        UpdateEntry = 2
        Delete_Entry = 3
        CancelEntry = 4
        DisplayWindow = 5
        Printinvoice = 6
        DateChange = 7
        WaitForAuthorisation = 8
        LoggedIn = 9
        Loggedout = 10
    End Enum
    ''' <summary>
    ''' The array fields are declared without bounds, so they are Nothing until sized with ReDim,
    ''' and NoOfItems is a separate Long. Only DblServiceTax and DblCess are numeric and only
    ''' blnSecondgridAvailable is Boolean, so every other value is carried as text.
    ''' </summary>
    Public Structure objPrint
        Dim NoOfItems As Long

        Dim SlNo() As String
        Dim ScheduleNo() As String
        Dim ItemName() As String
        Dim ItemCode() As String
        Dim ItemNameUnicode() As String
        Dim ItemCodeunicode() As String
        Dim ISavings() As String
        Dim BatchCode() As String
        Dim SerialNumber() As String
        Dim Description() As String
        Dim Mnf() As String
        Dim category() As String
        Dim Expiry() As String
        Dim MRP() As String
        Dim UNIT() As String
        Dim TaxPer() As String
        Dim Rate() As String
        Dim ARate() As String
        Dim SGSTPer() As String
        Dim CGSTPer() As String
        Dim IGSTPer() As String
        Dim SGSTAmt() As String
        Dim CGSTAmt() As String
        Dim IGSTAmt() As String
        Dim RateINC() As String
        Dim Qty() As String
        Dim FreeQty() As String
        Dim GrossVal() As String
        Dim DiscAmt() As String
        Dim ItemDiscAmt() As String
        Dim NetVal() As String
        Dim BillNos() As String
        Dim TaxAmt() As String
        Dim Total() As String
        Dim KFC() As String
        Dim NetvalExclKFC() As String
        Dim CashBill As String
        Dim InvDate As String
        Dim EffectiveDate As String
        Dim SlNoTot As String
        Dim invno As String
        Dim TaxSplit As String
        Dim username As String
        Dim InvTime As String
        Dim SrateTotal1 As String
        Dim SrateTotal2 As String
        Dim SrateTotal3 As String
        Dim SrateTotal4 As String
        Dim SrateTotal5 As String
        Dim BillTime As String
        Dim PriceList As String
        Dim BillType As String
        Dim StateCode As String
        Dim MOP As String
        Dim GiftVchNoRedeem As String
        Dim GiftVchAmtRedeem As String
        Dim TaxMode As String
        Dim InvNoBarcodeH As String
        Dim GiftVoucherNo As String
        Dim GiftVoucherAmount As String
        Dim VoucherValidity As String
        Dim GiftVchConditionsText As String
        Dim TaxableAmount As String
        Dim NonTaxableAmount As String
        Dim PageHeader As String
        Dim RefNO As String
        Dim PrintCopy As String
        Dim PageNo As String
        Dim PartyName As String
        Dim PartyAddress As String
        Dim TinNo As String
        Dim PhoneNo As String
        Dim OrderDetails As String
        Dim DespatchDetails As String
        Dim DeliveryNote As String
        Dim DeliveryDetails As String
        Dim CustomerPoints As String
        Dim Termsofdelivery As String
        Dim blnSecondgridAvailable As Boolean
        Dim GrossAmountInc As String
        Dim DisPer As String
        Dim CashDiscount As String
        Dim ReturnAmt As String
        Dim Agent As String
        Dim CostCentre As String
        Dim CashPaid As String
        Dim CardPaid As String
        Dim SGSTTotal As String
        Dim CGSTTotal As String
        Dim IGSTTotal As String
        Dim floodcesstot As String
        Dim emailID As String
        Dim PartyCode As String

        Dim TAXTYPE As String
        Dim PlaceOfSale As String
        Dim PartyGSTIN As String
        Dim DrLedger As String
        Dim DrLedgerCode As String
        Dim ChequeNo As String
        Dim ChequeDate As String
        Dim IssuingBank As String
        Dim LedgerAddress As String
        Dim PartyAddress3 As String
        Dim PartyAddress2 As String
        Dim PartyAddress1 As String

        Dim BillAmount As String
        Dim NetAmtWOKFC As String
        Dim Discount As String
        Dim Discount2 As String
        Dim ItemDiscount As String
        Dim OtherExpense As String
        Dim OtherExpense2 As String
        Dim GrossAmount As String
        Dim QtyTotal As String
        Dim RateTotal As String
        Dim NetValAmt As String
        Dim OtherPayments As String
        Dim taxamount As String
        Dim ITotAmount As String
        Dim ASTAmount As String
        Dim ServiceTax As String
        Dim DblServiceTax As Double
        Dim DblCess As Double
        Dim TotalAmount As String
        Dim RoundOff As String
        Dim PaymentType As String
        Dim Inwords As String
        Dim AuthorisedSignature As String
        Dim SalesMan As String
        Dim RateXQtyTot As String
        Dim OutstandingAmt As String
        Dim TaxDeclaration As String
        Dim footer1 As String
        Dim footer2 As String
        Dim Footer3 As String
        Dim InvConditions As String
        Dim Narration As String
        Dim CardAmount As String
        Dim Savings As String
        Dim CardNotes As String
        Dim CreditAmount As String
        Dim BankTransferAmount As String

        Dim ChequeAmount As String
        Dim WalletsAmount As String
        Dim Cash As String
        Dim BalanceAmount As String
        Dim MRPvalue As String
    End Structure
    ''' <summary>
    ''' Holds three parallel arrays that stay unsized until ReDim. ExchangeRate is kept as String,
    ''' so it must be converted before any arithmetic.
    ''' </summary>
    Public Structure CurrencyExchange

        Dim CurrencyID() As Integer
        Dim CurrencyName() As String
        Dim ExchangeRate() As String
    End Structure
    ''' <summary>
    ''' The IDs are Long, while Prate, MRP and Qty are kept as String, unlike StockDetails, which
    ''' keeps its rates as Decimal.
    ''' </summary>
    Public Structure ItemDetails
        Dim ItemStockID As Long
        Dim ItemID As Long
        Dim UnitID As Long
        Dim BatchUnique As String
        Dim Status As String
        Dim Prate As String
        Dim MRP As String
        Dim Qty As String
    End Structure
    ''' <summary>
    ''' The voucher IDs are Long, while the numbers, the date and the amount are String, so the date
    ''' travels as text in whatever format the code that fills it uses.
    ''' </summary>
    Public Structure MIgrationdata
        Dim SalesReturnVchID As Long
        Dim OriginalSalesVchID As Long
        Dim OriginalSalesNo As String
        Dim OriginalSalesDate As String
        Dim SalesReturnVchNo As String
        Dim SalesReturnAmount As String
    End Structure
    ''' <summary>
    ''' The rates are grouped by unit level. Unprefixed fields belong to the first unit, and the
    ''' Unit2 and Unit3 prefixes to the others, each with MRP, Prate, Crate and five Srate values.
    ''' </summary>
    Public Structure StockDetails

        Dim ItemStockID As Long
        Dim BatchUnique As String
        Dim BatchCode As String
        Dim Unit2BatchUnique As String
        Dim Unit3BatchUnique As String
        Dim MRP As Decimal
        Dim Prate As Decimal
        Dim Crate As Decimal
        Dim Srate1 As Decimal
        Dim Srate2 As Decimal
        Dim Srate3 As Decimal
        Dim Srate4 As Decimal
        Dim Srate5 As Decimal
        Dim Unit2MRP As Decimal
        Dim Unit2Prate As Decimal
        Dim Unit2Crate As Decimal
        Dim Unit2Srate1 As Decimal
        Dim Unit2Srate2 As Decimal
        Dim Unit2Srate3 As Decimal
        Dim Unit2Srate4 As Decimal
        Dim Unit2Srate5 As Decimal
        Dim Unit3MRP As Decimal
        Dim Unit3Prate As Decimal
        Dim Unit3Crate As Decimal
        Dim Unit3Srate1 As Decimal
        Dim Unit3Srate2 As Decimal
        Dim Unit3Srate3 As Decimal
        Dim Unit3Srate4 As Decimal
        Dim Unit3Srate5 As Decimal
        Dim UnitConvID As Integer
        Dim UnitConversion As Decimal
        ''' <summary>
        ''' Defaults to Date.MinValue when unset, so a record without an expiry carries that date
        ''' rather than an empty value.
        ''' </summary>
        Dim Expirydate As Date
        Dim ItemID As Long
        ''' <summary>
        ''' UnitID is Decimal although ItemID and ItemStockID are Long, so assigning it to an
        ''' Integer or Long needs a conversion.
        ''' </summary>
        Dim UnitID As Decimal
        Dim Unit1Conv As Decimal
        Dim Unit2Conv As Decimal
        Dim Unit3Conv As Decimal
        Dim Unit1 As Decimal
        Dim Unit2 As Decimal
        Dim Unit3 As Decimal
        Dim BatchID As Integer
        Dim PieceQty As Decimal
        Dim PackQty As Decimal
        Dim CartonQty As Decimal
        Dim ItemStockGroupId As Integer
    End Structure
End Module
