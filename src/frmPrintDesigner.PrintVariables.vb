' Fills placeholder tags in a print layout line with values from the shared gobjprint object.
' setPrintVariable finds the tag's text in a template line with FindReplaceString. It then asks
' GetVariableString for the value, sized to that text's width, and swaps it into the line in
' place. GetVariableString maps a tag name to one gobjprint property, then pads or cuts the text
' to the width according to an alignment code, so gobjprint must be filled before these calls run.
Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports ThoughtWorks.QRCode.Codec
Partial Public Class frmPrintDesigner
    Inherits Form

    ''' <summary>
    ''' The filled line reaches the caller through the ByRef basestring; the function's own return
    ''' value is the empty Str1.
    ''' </summary>
    Function setPrintVariable(ByRef basestring As String, TreTag As String, align As Integer) As String
        Dim Str1 As String = ""
        ' The length of the text found for the tag becomes AvailableLength, so the replacement
        ' takes the same number of characters and later columns on the line keep their positions.
        Dim modified As String = FindReplaceString(TreTag, basestring)
        Dim replacement As String = GetVariableString(TreTag, "", Len(modified), align)
        ' Replace changes every occurrence of that text in the line, not only the first.
        basestring = Replace(basestring, modified, replacement)
        Return Str1
    End Function

    ''' <summary>
    ''' Returns the value for one tag, prefixed with StrFillVariable for most tags and sized to
    ''' AvailableLength, which is 43 characters when the caller gives none.
    ''' </summary>
    Function GetVariableString(ByVal StrKey As String, ByVal StrFillVariable As String, Optional AvailableLength As Integer = 43, Optional align As Integer = 0)
        On Error GoTo ErrHandler
        ' Accepts the tag with or without its angle brackets, so "<InvNo>" and "InvNo" reach the
        ' same case.
        StrKey = Replace(Replace(StrKey, ">", ""), "<", "")
        Dim Str1 As Object = ""

        ' Keys match on exact text. A key with no case leaves Str1 empty, and the padding step
        ' turns that into spaces the width of the slot. Some keys share a property: VchDate and
        ' InvDate both give InvDate, and OutStanding and Outstanding both give OutstandingAmt.
        Select Case StrKey
            Case "ChequeNo"
                Str1 = StrFillVariable & gobjprint.ChequeNo
            Case "ChequeDate"
                Str1 = StrFillVariable & gobjprint.ChequeDate
            Case "IssuingBank"
                Str1 = StrFillVariable & gobjprint.IssuingBank
            Case "DrLedger"
                Str1 = StrFillVariable & gobjprint.DrLedger
            Case "DrLedgerCode"
                Str1 = StrFillVariable & gobjprint.DrLedgerCode
            Case "CashBill"
                Str1 = StrFillVariable & gobjprint.CashPaid
            ' The gift voucher keys return the bare property with no StrFillVariable prefix, and
            ' the three voucher number keys yield the same number text.
            Case "GiftVoucherNo", "GiftVoucherNoQRcode", "GiftVoucherNoBarcode"
                Str1 = gobjprint.GiftVoucherNo
            Case "GiftVoucherAmount"
                Str1 = gobjprint.GiftVoucherAmount
            Case "VoucherValidity"
                Str1 = gobjprint.VoucherValidity
            Case "GiftVchConditionsText"
                Str1 = gobjprint.GiftVchConditionsText
            Case "VchDate"
                Str1 = StrFillVariable & gobjprint.InvDate
            Case "VchTime"
                Str1 = StrFillVariable & gobjprint.InvTime
            Case "PrintCopy"
                Str1 = StrFillVariable & gobjprint.PrintCopy
            Case "PageNo"
                Str1 = StrFillVariable & gobjprint.PageNo
            Case "TotalPages"
                Str1 = StrFillVariable & gobjprint.PageNo
            Case "PartyAddress"
                Str1 = StrFillVariable & gobjprint.PartyAddress
            Case "Party"
                Str1 = StrFillVariable & gobjprint.PartyName
            Case "GStType"
                Str1 = StrFillVariable & gobjprint.TAXTYPE
            Case "PartyCode"
                Str1 = StrFillVariable & gobjprint.PartyCode
            Case "MobileNo"
                Str1 = StrFillVariable & gobjprint.PhoneNo
            Case "email"
                Str1 = StrFillVariable & gobjprint.emailID
            Case "PARTYGSTIN"
                Str1 = StrFillVariable & gobjprint.PartyGSTIN
            Case "StateCode"
                Str1 = StrFillVariable & gobjprint.StateCode
            Case "BillType"
                Str1 = StrFillVariable & gobjprint.BillType
            Case "PriceList"
                Str1 = StrFillVariable & gobjprint.PriceList
            Case "Costcentre"
                Str1 = StrFillVariable & gobjprint.CostCentre
            Case "AGENT"
                Str1 = StrFillVariable & gobjprint.Agent
            Case "InvNo", "InvNoF"
                Str1 = StrFillVariable & gobjprint.invno
            Case "InvDate"
                Str1 = StrFillVariable & gobjprint.InvDate
            Case "BillTime"
                Str1 = StrFillVariable & gobjprint.InvTime
            Case "MOP"
                Str1 = StrFillVariable & gobjprint.MOP
            Case "Taxmode"
                Str1 = StrFillVariable & gobjprint.TaxMode
            Case "SalesMan"
                Str1 = StrFillVariable & gobjprint.SalesMan
            Case "GrossAmt"
                Str1 = StrFillVariable & gobjprint.GrossAmount
            Case "ItemDiscountTotal"
                Str1 = StrFillVariable & gobjprint.ItemDiscount
            Case "TaxAmt"
                Str1 = StrFillVariable & gobjprint.taxamount
            Case "Taxable"
                Str1 = StrFillVariable & gobjprint.TaxableAmount
            Case "NonTaxable"
                Str1 = StrFillVariable & gobjprint.NonTaxableAmount
            Case "CGSTTotal"
                Str1 = StrFillVariable & gobjprint.CGSTTotal
            Case "SGSTTotal"
                Str1 = StrFillVariable & gobjprint.SGSTTotal
            Case "IGSTTotal"
                Str1 = StrFillVariable & gobjprint.IGSTTotal
            Case "FloodCessTot", "FloodCessAmt"
                Str1 = StrFillVariable & gobjprint.floodcesstot
            Case "NetAmount"
                Str1 = StrFillVariable & gobjprint.NetValAmt
            Case "OtherExpense"
                Str1 = StrFillVariable & gobjprint.OtherExpense
            Case "UserNarration"
                Str1 = StrFillVariable & gobjprint.Narration
            Case "DiscPer"
                Str1 = StrFillVariable & gobjprint.DisPer
            Case "Discount"
                Str1 = StrFillVariable & gobjprint.Discount
            Case "CashDiscount"
                Str1 = StrFillVariable & gobjprint.CashDiscount
            Case "RoundOFF"
                Str1 = StrFillVariable & gobjprint.RoundOff
            Case "EffectiveDate"
                Str1 = StrFillVariable & gobjprint.EffectiveDate
            Case "SlNoTot"
                Str1 = StrFillVariable & gobjprint.SlNoTot
            Case "MRPTot"
                Str1 = StrFillVariable & gobjprint.MRPvalue
            Case "ReturnAmt"
                Str1 = StrFillVariable & gobjprint.ReturnAmt
            Case "Savings"
                Str1 = StrFillVariable & gobjprint.Savings
            Case "CardAmount"
                Str1 = StrFillVariable & gobjprint.CardAmount
            Case "CardNotes"
                Str1 = StrFillVariable & gobjprint.CardNotes
            Case "CreditAmount"
                Str1 = StrFillVariable & gobjprint.CreditAmount
            Case "BankTransferAmount"
                Str1 = StrFillVariable & gobjprint.BankTransferAmount
            Case "ChequeAmount"
                Str1 = StrFillVariable & gobjprint.ChequeAmount
            Case "WalletsAmount"
                Str1 = StrFillVariable & gobjprint.WalletsAmount
            Case "Cash"
                Str1 = StrFillVariable & gobjprint.Cash
            Case "BalanceAmount"
                Str1 = StrFillVariable & gobjprint.BalanceAmount
            Case "OutStanding"
                Str1 = StrFillVariable & gobjprint.OutstandingAmt
            Case "RefNo"
                Str1 = StrFillVariable & gobjprint.RefNO
            Case "BillAmt"
                Str1 = StrFillVariable & gobjprint.BillAmount
            Case "InWords"
                Str1 = StrFillVariable & gobjprint.Inwords
            Case "QtyTotal"
                Str1 = StrFillVariable & gobjprint.QtyTotal
            Case "TaxSplit"
                Str1 = StrFillVariable & gobjprint.TaxSplit
            Case "UserName"
                Str1 = StrFillVariable & gobjprint.username
            Case "DeliveryDetails"
                Str1 = StrFillVariable & gobjprint.DeliveryDetails
            Case "DespatchDetails"
                Str1 = StrFillVariable & gobjprint.DespatchDetails
            Case "Termsofdelivery"
                Str1 = StrFillVariable & gobjprint.Termsofdelivery
            Case "Outstanding"
                Str1 = StrFillVariable & gobjprint.OutstandingAmt
            Case "CustomerPoints"
                Str1 = StrFillVariable & gobjprint.CustomerPoints
        End Select

        ' A value containing a carriage return is treated as multi-line. The width becomes the
        ' value's own length, so it gets no padding and goes to myleft with its full length.
        If InStr(1, CStr(Str1), vbCr) > 0 Then
            AvailableLength = Len(Str1)
        End If
        ' Pad with spaces
        '0-Right align,1-center align,2-left align
        If Len(Str1) < AvailableLength Then
            ' Align 0 appends the spaces, so the text sits at the start of the slot: "12.50" in a
            ' 10-wide slot becomes "12.50" followed by five spaces.
            If align = 0 Then
                Str1 = Str1 & Space(AvailableLength - Len(Str1))
            Else
                ' Align 2 puts the spaces in front, so the text ends at the slot's last column:
                ' "12.50" in a 10-wide slot becomes five spaces then "12.50".
                If align = 2 Then
                    Str1 = Space(AvailableLength - Len(Str1)) & Str1
                Else
                    ' Any other align value splits the gap between both sides. Len(Str1) is read
                    ' before the assignment, so both halves use the same gap: a 4-character value
                    ' in a 10-wide slot gets 3 spaces each side. An odd gap gives a fractional
                    ' half that is rounded to a whole count of spaces, and each side gets that
                    ' same count. A gap of 5 gives 2 spaces each side, one short of the width, and
                    ' a gap of 3 gives 2 each side, one over.
                    Str1 = Space((AvailableLength - Len(Str1)) / 2) & Str1 & Space((AvailableLength - Len(Str1)) / 2)
                End If
            End If

        Else
            ' Cut variable
            Str1 = myleft(Str1, AvailableLength)
        End If
        ' Values already at or beyond the width took the myleft branch instead of being padded.
        Return Str1
ErrHandler:
        ' On any runtime error in the function, the error's description is shown in a message box.
        ' The function then returns whatever Str1 held at that point, without padding or cutting.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Return Str1
        Resume
    End Function
End Class
