' Builds a text preview of the print design. It takes the row template that follows the <TABLE>
' tag in TxtDesign and fills one copy of it per page through FillItemDetails. Variables from
' trvPrint.Nodes(0) are substituted into the text before the table (Buffer), and variables from
' Nodes(2) into the text after it (PrintStrI). The pages are then joined with continuation lines,
' and layout tags are stripped before the result goes into txtPrintPreview.
Imports BarcodeFree.EANUPC
Imports Microsoft.VisualBasic.Collection
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class frmPrintDesigner
    Inherits System.Windows.Forms.Form

    Private Sub ShowPreview()
        ' Any runtime error jumps to L107, which reports it. One example is Mid getting a negative
        ' length when no carriage return follows the row template.
        On Error GoTo L107
        Dim Buffer As String
        Dim sTot As String
        Dim PrintStrI As String
        Dim vPrintStr() As String
        Dim vPos As Integer
        Dim Str As String
        Dim Header() As String
        Dim Pos As Integer
        Dim RowCount As Long
        Dim ItemNode As TreeNode
        Dim tvwNode As TreeNode
        Dim sPostfix As String
        Dim PrintStr As String
        Dim PrintStr2 As String
        ' Splitting " <ROW1> " on "<ROW1>" yields the text before and after the marker. These two
        ' pieces are later passed to FillItemDetails.
        Dim strReplace() As String = Split(" <ROW1> ", "<ROW1>")
        Dim sPreview As String

        Buffer = ""

        Dim ItemDescription As String = ""
        Dim ItemBatch As String = ""

        ' This first call is used only for its return value, the page count. Zero is raised to 1
        ' so the arrays and page loops always cover at least one page.
        Dim TotalPages As Integer = FillItemDetails(ItemDescription, ItemBatch, 1, "", "")
        If TotalPages = 0 Then TotalPages = 1
        ' An array declared with bound TotalPages has TotalPages+1 slots, but only indices 0 to
        ' TotalPages-1 are read below.
        Dim vPrintStrI(TotalPages) As String

        Dim vPrintStr2I(TotalPages) As String

        'PRNT(1) .... Only print from  col with <TABLE> tag available... 


        Dim vPos1 As Integer = InStr(1, TxtDesign.Text, "SlNo>")
        Dim vPos2 As Integer = InStr(1, TxtDesign.Text, "SlNo2>")
        Dim BreakBillTable As Boolean

        Dim vTablePos As Integer

        ' Without <TABLE> there is no row template to repeat, so the preview stops here with a
        ' message.
        vTablePos = InStr(1, TxtDesign.Text, "<TABLE>")
        If vTablePos = 0 Then
            MsgBox("Please specify Table Tag <TABLE>", MsgBoxStyle.Critical)
            Exit Sub
        End If


        '1. First Fill Item level print details into PrintStrI
        Debug.Flush()
        ' The table work runs for the first item node whose text, with ">" removed, is in the
        ' list. The Exit For below then ends the loop, so the template is built once.
        For Each ItemNode In trvPrint.Nodes(1).Nodes
            Select Case ItemNode.Text.Replace(">", "")
                Case "SlNo", "HSNCode", "ItemName", "ItemCode", "BatchCode", "SerialNumber", "Description", "MRP", "UNIT", "TaxPer", "Rate", "RateINC", "ARate", "Qty", "FreeQty", "GrossVal", "DiscAmt", "ItemDiscAmt" _
                                     , "NetVal", "TaxAmt", "Total", "SGSTP", "CGSTP", "IGSTP", "SGSTA", "CGSTA", "IGSTA", "InvNos"


                    vTablePos = InStr(1, TxtDesign.Text, "<TABLE>")
                    ' If <ROW2> appears anywhere in the design, template extraction is skipped and
                    ' PrintStr, Buffer and PrintStrI keep their earlier values.
                    If InStr(1, TxtDesign.Text, "<ROW2>") > 0 Then BreakBillTable = True

                    If BreakBillTable = False Then
                        If vTablePos > 0 Then
                            ' This skips the tag plus two more characters. If <TABLE> starts at
                            ' position 10, the template starts at 19.
                            vTablePos = vTablePos + Len("<TABLE>  ")

                            ' The row template runs from there up to the next carriage return.
                            PrintStr = Mid(TxtDesign.Text, vTablePos, InStr(vTablePos, TxtDesign.Text, Chr(13)) - vTablePos)

                            strReplace = Split(" <ROW1> ", "<ROW1>")
                            ' Part 0 is everything before the first occurrence of the template,
                            ' including the <TABLE> tag. Part 1 is what follows it, up to any
                            ' second occurrence.
                            vPrintStr = Split(TxtDesign.Text, PrintStr)
                            If UBound(vPrintStr) > 0 Then
                                Buffer = vPrintStr(0)
                                PrintStrI = vPrintStr(1)
                                sPostfix = PrintStrI
                            End If
                            ' A <TABLE2> tag in the suffix splits it again. The text before the
                            ' second template goes to sTot, and the text after it replaces
                            ' PrintStrI.
                            If InStr(1, PrintStrI, "<TABLE2>") > 0 Then
                                vPos = InStr(1, PrintStrI, "<TABLE2>")
                                vPos = vPos + Len("<TABLE2>")

                                Pos = InStr(vPos, PrintStrI, "--")
                                If Pos = 0 Then
                                    Pos = InStr(vPos, PrintStrI, "__")
                                End If

                                ' The length drops the two characters before the dash line. With
                                ' vPos 5 and Pos 20, Mid takes 13 characters starting at 5.
                                Str = Mid(PrintStrI, vPos, Pos - vPos - 2)
                                Header = Split(PrintStrI, Str)
                                strReplace = Split(" <ROW1> ", "<ROW1>")
                                If UBound(Header) > 0 Then
                                    sTot = Header(0)
                                    PrintStrI = Header(1)

                                End If


                            End If
                        End If

                    End If


                    If vTablePos > 0 Then
                        For RowCount = 1 To TotalPages
                            vPrintStrI(RowCount - 1) = PrintStr
                            ' Each page slot is seeded with the template, then FillItemDetails is
                            ' called with that page's number and the two strReplace pieces.
                            FillItemDetails(PrintStr, vPrintStrI(RowCount - 1), RowCount, strReplace(0), strReplace(1))
                        Next
                        Exit For
                    End If
            End Select
        Next

        ' Both branches do the same thing: every node's tag from getTreeTag is applied to the
        ' header text.
        For Each tvwNode In trvPrint.Nodes(0).Nodes
            Select Case tvwNode.Text
                Case "<VchDate>", "<VchTime>", "<PageNo>", "<TotalPages>", "<PartyAddress>", "<Party>", "<GStType>", "<PartyCode>", "<MobileNo>", "<email>", "<PARTYGSTIN>", "<StateCode>", "<BillType>", "<PriceList>", "<Costcentre>", "<AGENT>", "<InvNo>", "<InvDate>", "<BillTime>", "<MOP>", "<Taxmode>", "<SalesMan>", "<CashBill>", "<EffectiveDate>", "<DrLedger>", "<DrLedgerCode>"
                    setPrintVariable(Buffer, getTreeTag(tvwNode.Text), 0)
                Case Else


                    setPrintVariable(Buffer, getTreeTag(tvwNode.Text), 0)
            End Select

        Next

        ' Listed footer variables are applied to the suffix text. Any other node is only written
        ' to debug output.
        For Each tvwNode In trvPrint.Nodes(2).Nodes
            Select Case tvwNode.Text
                Case "<GrossAmt>", "<ItemDiscountTotal>", "<TaxAmt>", "<Taxable>", "<NonTaxable>", "<CGSTTotal>", "<SGSTTotal>", "<FloodCessAmt>", "<FloodCessTot>", "<IGSTTotal>", "<NetAmount>", "<OtherExpense>", "<UserNarration>", "<DiscPer>", "<Discount>", "<CashDiscount>", "<RoundOFF>", "<RefNo>", "<BillAmt>", "<InWords>", "<QtyTotal>", "<TaxSplit>", "<UserName>"
                    setPrintVariable(PrintStrI, tvwNode.Text, 0)
                Case "<Savings>", "<CardAmount>", "<CardNotes>", "<CreditAmount>", "<BankTransferAmount>", "<ChequeAmount>", "<WalletsAmount>", "<Cash>", "<BalanceAmount>"
                    setPrintVariable(PrintStrI, tvwNode.Text, 0)
                Case "<SLNoTot>", "<MRPTot>", "<ReturnAmt>", "<OutStanding>", "<ChequeNo>", "<ChequeDate>", "<IssuingBank>", "<SalesMan>"
                    setPrintVariable(PrintStrI, tvwNode.Text, 0)

                Case "<PartyF>", "<MobileNoF>", "<InvNoF>", "<InvDateF>",
                    "<GiftVoucherNo>", "<GiftVoucherAmount>", "<VoucherValidity>", "<GiftVchConditionsText>"
                    setPrintVariable(PrintStrI, tvwNode.Text, 0)

                Case Else
                    Debug.Print(tvwNode.Text)
            End Select
        Next

        ' Each page is Buffer plus its rows. Between pages, but not after the last, a "Continued
        ' to page" line is added, followed by one newline per unit in txtFooterLInes. With 3 pages
        ' and a value of 2, pages 1 and 2 are each followed by this block.
        For RowCount = 1 To TotalPages
            sPreview = sPreview & Buffer & vPrintStrI(RowCount - 1) & IIf(TotalPages > 1 And RowCount < TotalPages, vbNewLine & "Continued to page .... " & RowCount + 1 & vbNewLine & Replace(Space(Val(txtFooterLInes.Text)), " ", vbNewLine), "")
        Next

        For RowCount = 1 To TotalPages
            PrintStr2 = PrintStr2 & vPrintStr2I(RowCount - 1) & IIf(TotalPages > 1 And RowCount < TotalPages, vbNewLine & "Continued to page .... " & RowCount + 1 & vbNewLine & Replace(Space(Val(txtFooterLInes.Text)), " ", vbNewLine), "")
        Next


        ' When a second grid exists, sTot and the second-grid pages go between the main pages and
        ' the suffix.
        If gobjprint.blnSecondgridAvailable Then

            txtPrintPreview.Text = sPreview + sTot + vbNewLine + PrintStr2 + PrintStrI

        Else
            txtPrintPreview.Text = sPreview + PrintStrI


        End If

        ' Tags and the º placeholder are removed from the displayed text only; TxtDesign is not
        ' changed.
        txtPrintPreview.Text = Replace(txtPrintPreview.Text, "º", " ")
        txtPrintPreview.Text = Replace(txtPrintPreview.Text, "<TABLE>", " ")
        txtPrintPreview.Text = Replace(txtPrintPreview.Text, "<ROW2>", "")
        txtPrintPreview.Text = Replace(txtPrintPreview.Text, "<TABLE2>", " ")
        txtPrintPreview.Text = Replace(txtPrintPreview.Text, "<ROWT22>", "")
        Me.Text = "PrintDesignerDos-" & mPrintSchemeName & "(" & gobjprint.PageHeader & ")"

        Exit Sub
' This shows the error text and leaves without updating the preview further.
L107:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Exit Sub
        Resume

    End Sub

End Class
