''' <summary>
''' Loads the settings of one voucher type into a transSettings value for the voucher windows, and
''' names the parent voucher type ids and grid columns those windows compare against.
''' FillVchTypeClass runs three queries in order: the tblVchType row, then the tblvchtypeGenSettings
''' rows for the current user group, then the tblDeviceConfig row for this computer or the shared
''' one. S and N turn each column into text or a number, so NULL never reaches the structure. When
''' the tblVchType row is missing, mytrans is left exactly as passed in. An exception shows a
''' message box and stops the fill partway; members already set keep their new values and the rest
''' keep their old ones.
''' </summary>
Module mdlVouchertype

    ''' <summary>
    ''' The settings of one voucher type as the voucher windows read them. FillVchTypeClass fills
    ''' them from where the Voucher Type window saves them; the members marked runtime are set by
    ''' the windows themselves and left as they are.
    ''' </summary>
    Public Structure transSettings
        ''' <summary>
        ''' Set from the argument of FillVchTypeClass, not read from the row.
        ''' </summary>
        Dim MVchTypeID As Integer
        ''' <summary>
        ''' The parent id compared with eVoucherType and eTranType values; N returns a Double, which
        ''' VB rounds to the Integer member (2.5 becomes 2, 3.5 becomes 4).
        ''' </summary>
        Dim MParentVchTypeID As Integer
        Dim MVchType As String
        Dim Prefix As String
        Dim Numberingmode As Integer
        ''' <summary>
        ''' One entry per ";"-separated piece of ColwidthStr, so "80;120" gives {"80","120"}.
        ''' </summary>
        Dim StrColWidth() As String
        ''' <summary>
        ''' The SearchSql text of the row, kept as it is stored.
        ''' </summary>
        Dim strsmartsearchQuery As String
        Dim defaultcriteria As String
        ''' <summary>
        ''' Holds a SmartSearchBehavourModes value (0, 1 or 2).
        ''' </summary>
        Dim IntSmartSearchBehavourMode As Integer
        ''' <summary>
        ''' Compared with EnterKeyBehavour.Add (2).
        ''' </summary>
        Dim intEnterKeyBehavourMode As Integer
        Dim IntdefaultFocusColumnID As Integer
        Dim intnegativeAWB As Integer
        Dim IntRoundOffMode As Integer
        ''' <summary>
        ''' Kept as a Double so a fractional block such as 0.5 survives the read.
        ''' </summary>
        Dim DBLRoundOffBlock As Double
        Dim IntFillItemDiscountNonePMC As Integer
        Dim IntFillBillDiscountNoneCA As Integer
        Dim IntPrintCopies As Integer
        Dim intDEFMOPID As Integer
        Dim intDEFTAXMODEID As Integer
        Dim intDEFAGENTID As Integer
        Dim intDEFPRICELISTID As Integer
        Dim DEFSALESMANID As Integer
        Dim IntPRINTSCHID As Integer
        Dim IntPRINTSCHID2 As Integer
        Dim returnvchtypeID As Integer
        ''' <summary>
        ''' Each lock flag is True when its stored number is nonzero.
        ''' </summary>
        Dim BLNLOCKMOP, BLNLOCKTAXMODE, BLNLOCKAGENT, BLNLOCKPRICELIST, BLNLOCKSALESMAN, BLNLOCKPRINT, BLNLOCKPRINT2 As Boolean
        Dim BlnBillWiseDisc, BlnItemWisePerDisc, BlnItemWiseAmtDisc, BlnBillDiscAmtEntry, BLNENABLERATEDISCOUNT As Boolean
        Dim blnMobileVoucher, BlnEnableCustomFormColor, BlnHideZeroQtyFromVirtuaSearch As Boolean
        Dim DebitGroupIDs, CreditGroupIDs As String
        ''' <summary>
        ''' Filled with a SQL fragment (" and CCID in(...)"), not a bare id list; empty when no ids
        ''' are stored.
        ''' </summary>
        Dim strPrimaryCCIDS, strSecondaryCCIDS As String
        Dim strOrderVchTypeIDS, strNoteVchTypeIDS, strQuotationVchTypeIDS As String
        ''' <summary>
        ''' Holds the ARGB integer of GridColor, worked out from the colour name.
        ''' </summary>
        Dim StrgridColor As Integer
        ''' <summary>
        ''' Colour names as stored, for the windows to turn into colours.
        ''' </summary>
        Dim GridColor, GridHeaderColor, GridselectedRow, GridHeaderFont, GridBackColor, GridAlternatCellColor, GridCellColor, GridFontColor As String
        Dim WindowBackColor, ContrastBackColor As String
        Dim CounterOpen, CounterClosed, CounterBilling As String
        ' Calculation lines ticked in the Voucher Type window (StrCalculationFields).
        Dim blnCalcQtyTotal, blnCalcGrossAmt, blnCalcGrossAfterRateDiscount, blnCalcRateDiscountTotal, blnCalcGrossAfterBillDiscount As Boolean
        Dim blnCalcGrossAfterItemDiscount, blnCalcItemDiscountTotal, blnCalcTaxableAmount, blnCalcNonTaxableAmount, blnCalcTaxAmount As Boolean
        Dim blnCalcVatTotal, blnCalcINTERSTATE, blnCalcCGST, blnCalcSGST, blnCalcIGST, blnCalcCessAmount, blnfloodCessTot As Boolean
        Dim blnCalcQtyCompCessAmount, blnCalcNetAmount, blnCalcAgentCommission, blnCalcCoolie, BlnShowSavings As Boolean
        ' General settings (tblvchtypeGenSettings, per user group).
        Dim BLNSHOWPREVIEW, BLNPRINTIMMEDIATELY, BLNPRINTCONFIRMATION, BLNSHOWBILLNARRATION, BLNPARTYDETAILS As Boolean
        Dim BLNSHOWPRICELIST, BLNAUTOCHANGERATEONPRICELIST, BLNEDITSALERATE, BLNSHOWFREEQUANTITY, BLNAPPLYGIFTVOUCHER, BLNAPPLYOFFER As Boolean
        Dim BLNCASHDESK, BLNENABLECASHDISCOUNT, BLNSHOWOTHEREXPENSE, BLNRECALCULATESalesRatesOnPercentage, BLNPOSTONEFFECTIVEDATE As Boolean
        Dim blnSearchButtonDisplayTodaysEntryOnly, blnNameandMObilenoMandatory, blnShowOfferinPopup, blnDontCloseSalesWithItems As Boolean
        Dim blnShowItemProfitPer, blnSummariseItemsWhileEntering, blnButtonDeleteColumn, blnShowItemCalcGrid, blnShowEfectiveDate As Boolean
        Dim blnSummariseDuplicateItemsInPrint, blnEditTaxPer, blnAutoSendSMS, blnRejectZeroValueItem, blnRejectZeroValueBill As Boolean
        Dim blnWarnDuplicateItem, blnKFCEExclusiveOfTax, BlnAllowExpiredStock, blnshowscrap, blnAutoFillRawMaterial As Boolean
        Dim blnShowRateFixer, blnShowReferenceNo, BlnEnableTracking, blnshowQty As Boolean
        ' Devices (tblDeviceConfig, per voucher type and computer).
        Dim PD_BlnPoleDisplayEnabled As Boolean
        Dim PD_Port, PD_TestMessage As String
        Dim PD_DataBit, PD_BitStop, PD_CharacterWidth As Integer
        Dim WM_BlnWeighingMachineEnabled As Boolean
        Dim WM_Port As String
        Dim WM_DataBit, WM_BitStop As Integer
        Dim BLNEnableBarCodeWeighingMachine As Boolean
        ''' <summary>
        ''' StrBarCodeWeighingMachineValue is always given the same text as BCString.
        ''' </summary>
        Dim StrBarCodeWeighingMachineValue, BCString, QRCodeString, QRCodeSplitChar As String
        Dim InvSqlInjectionSplitChar, InvSqlInjectionCodeString As String
        ' Runtime.
        Dim BlnEditMode, BLNImportOnly, BlnPreserveOriginalInvNo, blnShowSecondScreen, BLNSHOWCUSTOMERPOINTS As Boolean
    End Structure

    ''' <summary>cbobehavourMode in the Voucher Type window: 0 show always, 1 scan item code, 2 scan barcode.</summary>
    Public Enum SmartSearchBehavourModes
        SearchList = 0
        JustSearch = 1
        JustSearchDispname_NoWildcard_evethoughitexactItem = 2
    End Enum

    ''' <summary>cboenterbehavour item data: 2 = Enter on the item box adds the line.</summary>
    Public Enum EnterKeyBehavour
        ''' <summary>
        ''' Add is the only named mode, so other stored values can only be compared as plain
        ''' integers.
        ''' </summary>
        Add = 2
    End Enum

    ''' <summary>Parent voucher type ids; names without a tblVchType parent get ids no parent uses.</summary>
    Public Enum eTranType
        ''' <summary>
        ''' 1 to 14 are real parent ids; 201 and up are the ids given to names without a tblVchType
        ''' parent.
        ''' </summary>
        TaxInvoice = 1
        SalesReturns = 3
        IssueNote = 5
        ReceiptNote = 6
        CustomerOrder = 14
        RICB = 201
        PRDCI = 202
        PRDCR = 203
        IMPOS = 204
        DECOS = 205
        PURREQ = 206
        ReceiptNoteForInspection = 207
        PurchaseSlip = 208
        WorkOrder = 209
        PRDISSUE = 210
        PRDRECD = 211
        PRDVAR = 212
        GRN = 213
        DCIN = 214
        JVISSUE = 215
        JVRECD = 216
    End Enum

    ''' <summary>
    ''' Parent voucher type ids, grouped so each parent reaches the table frmtransaction.16 gives it
    ''' (1, 3, 18 tblSales; 2, 4 tblPurchase; 5, 6, 16, 17, 1005 tblStockJournal; 14, 15, 90 tblOrder).
    ''' </summary>
    Public Enum eVoucherType
        SALE = 1
        PURCHASE = 2
        ''' <summary>
        ''' SALERETURN and CREDITNOTE share 3 and PurchaseReturn and DEBITNOTE share 4, so a
        ''' comparison or ToString cannot tell the two names apart.
        ''' </summary>
        SALERETURN = 3
        CREDITNOTE = 3
        PurchaseReturn = 4
        DEBITNOTE = 4
        SaleConversion = 5
        PurchaseConversion = 6
        Receipt = 7
        Payment = 8
        Journal = 9
        SalesOrder = 14
        PurchaseOrder = 15
        StockTransferOut = 16
        StockTransferIN = 17
        DeliveryNote = 18
        SalesQuotation = 90
        Adjustment = 1005
        ''' <summary>
        ''' Values from 221 up are above every parent id listed in the summary, so they do not reach
        ''' those tables.
        ''' </summary>
        Bank = 221
        Cash = 222
        OpeningBalance = 223
        MaterialReceipt = 224
        PurchaseChallan = 225
        ServiceInvoice = 226
    End Enum

    Public Enum eDefVocID
        ''' <summary>
        ''' Same value as eVoucherType.PURCHASE.
        ''' </summary>
        Purchase = 2
    End Enum

    ''' <summary>Columns of frmtransaction's item grid (cBarCode = 3, cCrate = 10).</summary>
    Public Enum eTranGridCols
        BatchNo = 3
        cCostRate = 10
    End Enum

    ''' <summary>
    ''' Fills mytrans with the settings of voucher type vchTypeID: its tblVchType row, the general
    ''' settings saved for the current user group and the device settings for this computer.
    ''' </summary>
    Public Sub FillVchTypeClass(ByVal vchTypeID As Integer, ByRef mytrans As transSettings)
        ' Any exception goes to the message box below, and the Sub then returns normally to its
        ' caller.
        Try
            ' Each sqlControl opens its own connection, so this fill uses three connections, one
            ' per query.
            Dim rs As New sqlControl
            ' The parameter waits in the instance until the next command takes it, here the Open
            ' below.
            rs.AddParam("@VchTypeID", vchTypeID)
            rs.Open("Select * from tblVchType where VchTypeID=@VchTypeID")
            ' sqlControl reports a failed query instead of throwing and leaves no rows, so a
            ' missing row and a failed query both end here with mytrans untouched.
            If rs.eof Then Exit Sub
            With mytrans
                .MVchTypeID = vchTypeID
                .MParentVchTypeID = N(rs, "ParentID")
                .MVchType = S(rs, "VchType")
                .Prefix = S(rs, "Prefix")
                .Numberingmode = N(rs, "NumberingCode")
                ' An empty ColwidthStr still gives a one-element array, never Nothing.
                .StrColWidth = Split(S(rs, "ColwidthStr"), ";")
                .strsmartsearchQuery = S(rs, "SearchSql")
                .defaultcriteria = S(rs, "DefaultCriteria")
                .IntSmartSearchBehavourMode = N(rs, "SmartSearchBehavourMode")
                .intEnterKeyBehavourMode = N(rs, "intEnterKeyBehavourMode")
                .IntdefaultFocusColumnID = N(rs, "intDefaultFocusColumnID")
                .intnegativeAWB = N(rs, "NegativeBalance")
                .IntRoundOffMode = N(rs, "RoundOffMode")
                ' Stays fractional because the member is a Double, unlike the Integer members
                ' filled above it.
                .DBLRoundOffBlock = N(rs, "RoundOffBlock")
                .IntFillItemDiscountNonePMC = N(rs, "ItemDiscountFrom")
                .IntFillBillDiscountNoneCA = N(rs, "BillDiscountFrom")
                .IntPrintCopies = N(rs, "PrintCopies")
                .intDEFMOPID = N(rs, "DEFMOPID")
                .intDEFTAXMODEID = N(rs, "DEFTAXMODEID")
                .intDEFAGENTID = N(rs, "DEFAGENTID")
                .intDEFPRICELISTID = N(rs, "DEFPRICELISTID")
                .DEFSALESMANID = N(rs, "DEFSALESMANID")
                .IntPRINTSCHID = N(rs, "DEFPRINTID")
                .IntPRINTSCHID2 = N(rs, "DEFPRINTID2")
                .returnvchtypeID = N(rs, "ReturnVchtypeID")
                ' Any nonzero number, such as 1 or -1, is True; NULL or text reads as 0 through N,
                ' so False.
                .BLNLOCKMOP = N(rs, "BLNLOCKMOP") <> 0
                .BLNLOCKTAXMODE = N(rs, "BLNLOCKTAXMODE") <> 0
                .BLNLOCKAGENT = N(rs, "BLNLOCKAGENT") <> 0
                .BLNLOCKPRICELIST = N(rs, "BLNLOCKPRICELIST") <> 0
                .BLNLOCKSALESMAN = N(rs, "BLNLOCKSALESMAN") <> 0
                .BLNLOCKPRINT = N(rs, "BLNLOCKPRINT") <> 0
                .BLNLOCKPRINT2 = N(rs, "BLNLOCKPRINT2") <> 0
                .BlnBillWiseDisc = N(rs, "BlnBillWiseDisc") <> 0
                .BlnItemWisePerDisc = N(rs, "BlnItemWisePerDisc") <> 0
                .BlnItemWiseAmtDisc = N(rs, "BlnItemWiseAmtDisc") <> 0
                .BlnBillDiscAmtEntry = N(rs, "BlnBillDiscAmtEntry") <> 0
                .BLNENABLERATEDISCOUNT = N(rs, "blnRateDiscount") <> 0
                .blnMobileVoucher = N(rs, "blnMobileVoucher") <> 0
                .BlnEnableCustomFormColor = N(rs, "BlnEnableCustomFormColor") <> 0
                .BlnHideZeroQtyFromVirtuaSearch = N(rs, "BlnHideZeroQtyFromVirtuaSearch") <> 0
                .DebitGroupIDs = S(rs, "DebitGroupIDs")
                .CreditGroupIDs = S(rs, "CreditGroupIDs")
                ' The windows append these to "where 1=1", so an empty list leaves every cost centre.
                .strPrimaryCCIDS = IIf(S(rs, "PrimaryCCIDS") = "", "", " and CCID in(" & S(rs, "PrimaryCCIDS") & ")")
                .strSecondaryCCIDS = IIf(S(rs, "SecondaryCCIDS") = "", "", " and CCID in(" & S(rs, "SecondaryCCIDS") & ")")
                .strOrderVchTypeIDS = S(rs, "OrderVchTypeIds")
                .strNoteVchTypeIDS = S(rs, "NoteVchTypeIds")
                .strQuotationVchTypeIDS = S(rs, "QuotationVchTypeIds")
                ' Colours are stored as Color names, as the window writes BackColor.Name.
                .GridColor = S(rs, "GridColor")
                ' Color.FromName gives an ARGB of 0 for a name that is not a known colour, so
                ' StrgridColor is 0 in that case.
                .StrgridColor = Color.FromName(.GridColor).ToArgb
                .GridHeaderColor = S(rs, "GridHeaderColor")
                .GridselectedRow = S(rs, "GridselectedRow")
                .GridHeaderFont = S(rs, "GridHeaderFont")
                .GridBackColor = S(rs, "GridBackColor")
                .GridAlternatCellColor = S(rs, "GridAlternatCellColor")
                .GridCellColor = S(rs, "GridCellColor")
                .GridFontColor = S(rs, "GridFontColor")
                .WindowBackColor = S(rs, "WindowBackColor")
                .ContrastBackColor = S(rs, "ContrastBackColor")
                .CounterOpen = S(rs, "CounterOpen")
                .CounterClosed = S(rs, "CounterClosed")
                .CounterBilling = S(rs, "CounterBilling")

                ' Item data of the ticked calculation lines; an empty list means all of them (as
                ' the Voucher Type window shows it).
                Dim calc As String = S(rs, "StrCalculationFields")
                ' Each piece is trimmed and compared whole, so calc "0,3, 18" makes C(3) and C(18)
                ' True and C(1) False; "1" does not match "18". An empty calc makes every C(i)
                ' True.
                Dim C = Function(i As Integer) calc = "" OrElse Array.Exists(Split(calc, ","), Function(x) Trim(x) = CStr(i))
                ' Indexes 0 to 21 follow the item data order of the window's list; changing one
                ' index moves that flag to a different calculation line.
                .blnCalcQtyTotal = C(0) : .blnCalcGrossAmt = C(1) : .blnCalcGrossAfterRateDiscount = C(2)
                .blnCalcRateDiscountTotal = C(3) : .blnCalcGrossAfterBillDiscount = C(4) : .blnCalcGrossAfterItemDiscount = C(5)
                .blnCalcItemDiscountTotal = C(6) : .blnCalcTaxableAmount = C(7) : .blnCalcNonTaxableAmount = C(8)
                .blnCalcTaxAmount = C(9) : .blnCalcVatTotal = C(10) : .blnCalcINTERSTATE = C(11) : .blnCalcCGST = C(12)
                .blnCalcSGST = C(13) : .blnCalcIGST = C(14) : .blnCalcCessAmount = C(15) : .blnfloodCessTot = C(16)
                .blnCalcQtyCompCessAmount = C(17) : .blnCalcNetAmount = C(18) : .blnCalcAgentCommission = C(19)
                .blnCalcCoolie = C(20) : .BlnShowSavings = C(21)

                ' General settings are saved per user group (UserID holds the group id); a setting
                ' with no row for the group is off, as the window shows it.
                Dim gen As New Dictionary(Of String, Boolean)(StringComparer.OrdinalIgnoreCase)
                Dim rsGen As New sqlControl
                rsGen.AddParam("@VchTypeID", vchTypeID)
                ' The group id is bound to the UserID column, so users in one group share these
                ' settings.
                rsGen.AddParam("@UserID", DCSApp.strusergroupid)
                rsGen.Open("Select SettingsName,BlnEnabled from tblvchtypeGenSettings where VchTypeID=@VchTypeID and UserID=@UserID")
                Do While Not rsGen.eof
                    ' The indexer overwrites instead of throwing, so when two rows give the same
                    ' name in any case, the last one read wins.
                    gen(S(rsGen, "SettingsName")) = N(rsGen, "BlnEnabled") <> 0
                    rsGen.MoveNext()
                Loop
                ' A name with no row gives False, and so does a name whose row stores 0.
                Dim G = Function(name As String) gen.ContainsKey(name) AndAlso gen(name)
                .BLNSHOWPREVIEW = G("blnshowpreview")
                .BLNPRINTIMMEDIATELY = G("blnprintimmediately")
                .BLNPRINTCONFIRMATION = G("blnprintconfirmation")
                .BLNSHOWBILLNARRATION = G("blnshowbillnarration")
                .BLNPARTYDETAILS = G("blnpartydetails")
                .BLNSHOWPRICELIST = G("blnshowpricelist")
                .BLNAUTOCHANGERATEONPRICELIST = G("blnautochangerateonpricelist")
                .BLNEDITSALERATE = G("blneditsalerate")
                .BLNSHOWFREEQUANTITY = G("BLNSHOWFREEQUANTITY")
                .BLNAPPLYGIFTVOUCHER = G("BLNAPPLYGIFTVOUCHER")
                .BLNAPPLYOFFER = G("BLNAPPLYOFFER")
                .BLNCASHDESK = G("blnCashDesk")
                .BLNENABLECASHDISCOUNT = G("blnenablecashdiscount")
                .BLNSHOWOTHEREXPENSE = G("blnshowotherexpense")
                .BLNRECALCULATESalesRatesOnPercentage = G("BLNRECALCULATESalesRatesOnPercentage")
                .BLNPOSTONEFFECTIVEDATE = G("BLNPOSTONEFFECTIVEDATE")
                .blnSearchButtonDisplayTodaysEntryOnly = G("blnSearchButtonDisplayTodaysEntryOnly")
                .blnNameandMObilenoMandatory = G("blnNameandMObilenoMandatory")
                .blnShowOfferinPopup = G("blnShowOfferinPopup")
                .blnDontCloseSalesWithItems = G("blnDontCloseSalesWithItems")
                .blnShowItemProfitPer = G("blnShowItemProfitPer")
                .blnSummariseItemsWhileEntering = G("blnSummariseItemsWhileEntering")
                .blnButtonDeleteColumn = G("blnButtonDeleteColumn")
                .blnShowItemCalcGrid = G("blnShowItemCalcGrid")
                ' The key "blnenableEffeciveDate" differs from the member name; renaming the key
                ' would leave this flag always off.
                .blnShowEfectiveDate = G("blnenableEffeciveDate")
                .blnSummariseDuplicateItemsInPrint = G("blnSummariseDuplicateItemsInPrint")
                .blnEditTaxPer = G("blnEditTaxPer")
                .blnAutoSendSMS = G("blnAutoSendSMS")
                .blnRejectZeroValueItem = G("blnRejectZeroValueItem")
                .blnRejectZeroValueBill = G("blnRejectZeroValueBill")
                .blnWarnDuplicateItem = G("blnWarnDuplicateItem")
                .blnKFCEExclusiveOfTax = G("blnKFCEExclusiveOfTax")
                .BlnAllowExpiredStock = G("BlnAllowExpiredStock")
                .blnshowscrap = G("blnshowscrap")
                .blnAutoFillRawMaterial = G("blnautofillrawmaterial")
                .blnShowRateFixer = G("blnShowRateFixer")
                .blnShowReferenceNo = G("blnShowReferenceNo")
                .BlnEnableTracking = G("BlnEnableTracking")
                .blnshowQty = G("blnshowQty")

                ' Device settings saved by frmDeviceIntegration: this computer's row, else the row
                ' shared by all machines (empty ComputerName).
                Dim rsDev As New sqlControl
                rsDev.AddParam("@VchTypeID", vchTypeID)
                ' Appending "" turns a Nothing computer name into "", which AddParam would
                ' otherwise send as DBNull.
                rsDev.AddParam("@ComputerName", DCSApp.StrComputerName & "")
                ' The sort puts a row for this computer (0) before the shared row (1), and the
                ' reader stands on the first row, so this computer's row wins when both exist.
                rsDev.Open("Select * from tblDeviceConfig where VchTypeID=@VchTypeID and isnull(ComputerName,'') in (@ComputerName,'') order by case when isnull(ComputerName,'')='' then 1 else 0 end")
                ' Returns "" when there is no row, and Val("") is 0, so every device flag is off
                ' and every number is 0.
                Dim D = Function(col As String) If(rsDev.eof, "", S(rsDev, col))
                ' Val reads the leading number, so "1" gives True and "0" gives False.
                .PD_BlnPoleDisplayEnabled = Val(D("blnPole")) <> 0
                .PD_Port = D("PDPORT")
                .PD_DataBit = Val(D("PDdatabits"))
                .PD_BitStop = Val(D("PDStopBits"))
                .PD_CharacterWidth = Val(D("CharacterWidth"))
                .PD_TestMessage = D("TestMessage")
                .WM_BlnWeighingMachineEnabled = Val(D("blnWeighingmachine")) <> 0
                .WM_Port = D("WMPORT")
                .WM_DataBit = Val(D("WMdatabits"))
                .WM_BitStop = Val(D("WMStopBits"))
                .BLNEnableBarCodeWeighingMachine = Val(D("BlnBarcode")) <> 0
                .BCString = D("BCString")
                ' Copies the text already read into BCString.
                .StrBarCodeWeighingMachineValue = .BCString
                .QRCodeSplitChar = D("QRCodeIdentify")
                ' The QR string is kept only when BlnQRcode is nonzero; QRCodeSplitChar above is
                ' read in either case.
                .QRCodeString = IIf(Val(D("BlnQRcode")) <> 0, D("QRCodeString"), "")
                ' INcheckDigit is kept only when blnInvoice is nonzero, while InString on the next
                ' line is read in either case.
                .InvSqlInjectionSplitChar = IIf(Val(D("blnInvoice")) <> 0, D("INcheckDigit"), "")
                .InvSqlInjectionCodeString = D("InString")
            End With
        Catch ex As Exception
            ' The caption comes from My.Settings.MainProductName.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>A column of the current row as text; NULL gives "".</summary>
    Private Function S(ByVal rs As sqlControl, ByVal col As String) As String
        ' Both DBNull and the Nothing that sqlControl returns past the last row become "" when
        ' concatenated, so S is also "" on eof.
        Return rs(col) & ""
    End Function

    ''' <summary>A column of the current row as a number; NULL or text gives 0.</summary>
    Private Function N(ByVal rs As sqlControl, ByVal col As String) As Double
        ' Val reads leading digits with "." as the decimal point whatever the culture, so "12.5kg"
        ' gives 12.5 and "abc" gives 0.
        Return Val(rs(col) & "")
    End Function

End Module
