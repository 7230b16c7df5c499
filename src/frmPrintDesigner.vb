' Builds the text of a printed document from a layout template and sends it to a thermal printer.
' FillItemDetails expands one item-row placeholder in the template into fixed-width rows for one
' page, reading the rows from the shared gobjprint object and the rows-per-page box. It returns
' the page count and writes the page count and rows per page back into gobjprint, so a later call
' sees the overwritten NoOfItems. thermal takes the finished preview text, turns its markup tags
' into printer control sequences, adds feed and margin handling, and sends it raw to the chosen
' printer.
Imports System.IO.Ports
Imports System.Data.SqlClient
Imports System.Data.SqlDbType
Partial Public Class frmPrintDesigner
    Inherits System.Windows.Forms.Form

    Public Function FillItemDetails(ByRef ItemKey As String, ByRef StrDetails As String, Optional ByVal CurrentPageNo As Integer = 1, Optional ByVal FirstRowString As String = "", Optional ByVal SecondRowString As String = "") As Integer
        On Error GoTo VBRigErrorRoutine
        Dim StartRowNo As Integer
        Dim EndRowNo As Integer
        Dim TotalPages As Integer
        Dim strIntVal As String
        Dim iCnt As Long 'Iteration Row No
        Dim iCnt2 As Long 'Name & Amount
        Dim TotalRows As Long
        Dim FillString As String
        Dim ArrStr() As String
        Dim Sep As String
        ' TotalRows is the number of rows per page: the item-lines box when it holds a nonzero
        ' value, otherwise the full item count.
        If gobjprint.blnSecondgridAvailable = True Then
            If Val(txtItemLines.Text) = 0 Then
                TotalRows = CType(Val(gobjprint.NoOfItems), Long)
            Else
                TotalRows = CType(Val(txtItemLines.Text), Long)
            End If

        Else
            If Val(txtItemLines.Text) = 0 Then
                TotalRows = gobjprint.NoOfItems
            Else
                TotalRows = CType(Val(txtItemLines.Text), Long)
            End If
        End If

        ' Worked example: 23 items at 10 rows gives 23 mod 10 = 3, so "2.30000" yields 2 and then
        ' 3 pages. An even split such as 20 at 10 gives 20\10 = 2, and a non-empty SecondRowString
        ' adds one item first, so (20+1)\10 is still 2.
        If Val(txtItemLines.Text) > 0 And TotalRows > 0 Then
            If Val(gobjprint.NoOfItems) Mod Val(TotalRows) > 0 Then
                strIntVal = Strings.Format(gobjprint.NoOfItems / Val(TotalRows), "#0.00000")
                ' Takes the text before the decimal point, which truncates instead of rounding.
                ' The five-decimal format makes sure a point is there to find.
                TotalPages = CType(myleft(strIntVal, InStr(1, strIntVal, ".") - 1), Long)
                TotalPages = TotalPages + 1
            Else
                TotalPages = (Val(gobjprint.NoOfItems) + Val(IIf(SecondRowString <> "", 1, 0))) \ Val(TotalRows)
            End If
        Else
            ' With no rows-per-page setting, all items go on a single page.
            TotalPages = 1
        End If

        FillItemDetails = TotalPages
        ' Pages cover consecutive row ranges, so page 3 at 10 rows spans rows 21 to 30. A
        ' CurrentPageNo below 1 leaves both bounds at 0.
        If Val(TotalRows) > 0 Then
            If CurrentPageNo = 1 Then
                StartRowNo = 1
                EndRowNo = CType(Val(TotalRows), Long)
            Else
                If CurrentPageNo > 1 Then
                    StartRowNo = CType(Val(TotalRows) * CurrentPageNo - Val(TotalRows) + 1, Long)
                    EndRowNo = CType(Val(TotalRows) * CurrentPageNo, Long)
                End If
            End If
        Else
            StartRowNo = 1
            EndRowNo = CType(Val(gobjprint.NoOfItems), Long)
        End If
        FillString = ""
        ' Each ">"-separated piece of ItemKey is one column token. If ItemKey has no ">", no rows
        ' are built and the placeholder is replaced with an empty string.
        ArrStr = Split(ItemKey, ">")
        If UBound(ArrStr) > 0 Then
            For iCnt = StartRowNo To EndRowNo
                For iCnt2 = 0 To UBound(ArrStr)
                    Sep = ""
                    ' A "|" anywhere in the token puts a separator character before that column's
                    ' value.
                    If InStr(1, ArrStr(iCnt2), "|") > 0 Then
                        Sep = "|"
                    End If
                    ' A "<ROW1" token starts a new printed line within the same item row.
                    If InStr(1, ArrStr(iCnt2), "<ROW1") > 0 Then
                        FillString = FillString & vbCrLf
                    End If
                    ' The field is chosen by the token with "|", spaces and line breaks removed.
                    ' The column width is the length of the raw token, padding included, so
                    ' widening the token in the template widens the column. Tokens that match no
                    ' case add nothing. The last Aligntext argument is 0 for text fields and 1 for
                    ' numeric ones.
                    Select Case Replace(Replace(Replace(Trim(Trim(ArrStr(iCnt2))), "|", ""), " ", ""), vbCrLf, "")
                        Case "SlNo" : FillString = FillString & Sep & Aligntext(gobjprint.SlNo(iCnt), Len(ArrStr(iCnt2)), 0)
                        Case "HSNCode" : FillString = FillString & Sep & Aligntext(gobjprint.ScheduleNo(iCnt), Len(ArrStr(iCnt2)), 0)
                        Case "ItemName", "LName" : FillString = FillString & Sep & Aligntext(gobjprint.ItemName(iCnt), Len(ArrStr(iCnt2)), 0)
                        Case "ItemCode", "LAliasName" : FillString = FillString & Sep & Aligntext(gobjprint.ItemCode(iCnt), Len(ArrStr(iCnt2)), 0)
                        Case "ItemCodeUnicode" : FillString = FillString & Sep & Aligntext(gobjprint.ItemCodeunicode(iCnt), Len(ArrStr(iCnt2)), 0)
                        Case "ItemNameUnicode" : FillString = FillString & Sep & Aligntext(gobjprint.ItemNameUnicode(iCnt), Len(ArrStr(iCnt2)), 0)
                        Case "BatchCode" : FillString = FillString & Sep & Aligntext(gobjprint.BatchCode(iCnt), Len(ArrStr(iCnt2)), 0)
                        Case "SerialNumber" : FillString = FillString & Sep & Aligntext(gobjprint.SerialNumber(iCnt), Len(ArrStr(iCnt2)), 0)
                        Case "Description" : FillString = FillString & Sep & Aligntext(gobjprint.Description(iCnt), Len(ArrStr(iCnt2)), 0)
                        Case "MRP" : FillString = FillString & Sep & Aligntext(gobjprint.MRP(iCnt), Len(ArrStr(iCnt2)), 1)
                        Case "UNIT" : FillString = FillString & Sep & Aligntext(gobjprint.UNIT(iCnt), Len(ArrStr(iCnt2)), 1)
                        Case "TaxPer" : FillString = FillString & Sep & Aligntext(gobjprint.TaxPer(iCnt), Len(ArrStr(iCnt2)), 1)
                        Case "Rate" : FillString = FillString & Sep & Aligntext(gobjprint.Rate(iCnt), Len(ArrStr(iCnt2)), 1)
                        Case "RateINC" : FillString = FillString & Sep & Aligntext(gobjprint.RateINC(iCnt), Len(ArrStr(iCnt2)), 1)
                        Case "ARate" : FillString = FillString & Sep & Aligntext(gobjprint.ARate(iCnt), Len(ArrStr(iCnt2)), 1)
                        Case "Qty" : FillString = FillString + Sep & Aligntext(gobjprint.Qty(iCnt), Len(ArrStr(iCnt2)), 1)
                        Case "FreeQty" : FillString = FillString + Sep & Aligntext(gobjprint.FreeQty(iCnt), Len(ArrStr(iCnt2)), 1)
                        Case "GrossVal" : FillString = FillString + Sep & Aligntext(gobjprint.GrossVal(iCnt), Len(ArrStr(iCnt2)), 1)
                        Case "DiscAmt" : FillString = FillString & Sep & Aligntext(gobjprint.DiscAmt(iCnt), Len(ArrStr(iCnt2)), 1)
                        Case "ItemDiscAmt" : FillString = FillString & Sep & Aligntext(gobjprint.ItemDiscAmt(iCnt), Len(ArrStr(iCnt2)), 1)
                        Case "NetVal" : FillString = FillString & Sep & Aligntext(gobjprint.NetVal(iCnt), Len(ArrStr(iCnt2)), 1)
                        Case "TaxAmt" : FillString = FillString & Sep & Aligntext(gobjprint.TaxAmt(iCnt), Len(ArrStr(iCnt2)), 1)
                        ' "Total" prints the same NetVal value as "NetVal".
                        Case "Total" : FillString = FillString & Sep & Aligntext(gobjprint.NetVal(iCnt), Len(ArrStr(iCnt2)), 1)
                        Case "SGSTP" : FillString = FillString & Sep & Aligntext(gobjprint.SGSTPer(iCnt), Len(ArrStr(iCnt2)), 1)
                        Case "CGSTP" : FillString = FillString & Sep & Aligntext(gobjprint.CGSTPer(iCnt), Len(ArrStr(iCnt2)), 1)
                        Case "IGSTP" : FillString = FillString & Sep & Aligntext(gobjprint.IGSTPer(iCnt), Len(ArrStr(iCnt2)), 1)
                        Case "SGSTA" : FillString = FillString & Sep & Aligntext(gobjprint.SGSTAmt(iCnt), Len(ArrStr(iCnt2)), 1)
                        Case "CGSTA" : FillString = FillString & Sep & Aligntext(gobjprint.CGSTAmt(iCnt), Len(ArrStr(iCnt2)), 1)
                        Case "IGSTA" : FillString = FillString & Sep & Aligntext(gobjprint.IGSTAmt(iCnt), Len(ArrStr(iCnt2)), 1)
                        Case "InvNos" : FillString = FillString & Sep & Aligntext(gobjprint.BillNos(iCnt), Len(ArrStr(iCnt2)), 0)
                    End Select
                Next
                ' Rows are joined by line breaks, with none after the last row of the page.
                If iCnt < EndRowNo Then FillString = FillString + vbCrLf
            Next
        End If

        ' The caller's template text (ByRef) gets the placeholder swapped for the built rows.
        StrDetails = Replace(StrDetails, ItemKey, FillString)
        gobjprint.PageNo = CStr(TotalPages)
        ' NoOfItems now holds rows per page rather than the item count.
        gobjprint.NoOfItems = TotalRows
        Exit Function
VBRigErrorRoutine:
        ' A subscript error, such as a row index past the end of the gobjprint arrays, exits
        ' before the replacement. In that case StrDetails, PageNo and NoOfItems stay unchanged,
        ' though the page count has already been set as the return value. Any other error shows a
        ' message and resumes at the next statement.
        If InStr(1, Err.Description, "Subscript", vbTextCompare) > 0 Then
            Exit Function
        End If
        MsgBox(Err.Description, vbExclamation)
        Resume Next
    End Function
    Private Sub thermal()
        '*************************** Printing in Thermal Printers ***************
        Dim strPurchaseContent As String = txtPrintPreview.Text
        Dim ReverseFeedVal As Integer

        ' The reverse feed is sent in chunks of up to 7 units, each unit counting as 36 in the ESC
        ' "j" byte, so a full chunk sends 252.
        ReverseFeedVal = CType(Val(txtReverseFeed.Text), Integer)
        Dim revfeed As String
        revfeed = ""
        strPurchaseContent = txtPrintPreview.Text
        Dim revfeedCnt As Integer
        revfeedCnt = ReverseFeedVal
        Dim reverseupcnt As Long
        ' The loop count is ReverseFeedVal/7 plus 0.45, formatted to a whole number. For 10 that
        ' gives "2": the first pass sends 252 and leaves 3, and the second sends Chr(108). For 0,
        ' no passes run.
        For reverseupcnt = 1 To Strings.Format(ReverseFeedVal / 7.0# + 0.45, "#0")
            If revfeedCnt - 7 > 0 Then
                revfeed = revfeed & Chr(27) & "j" & Chr(252)
                revfeedCnt = revfeedCnt - 7
            Else
                revfeed = revfeed & Chr(27) & "j" & Chr(36 * revfeedCnt)
            End If
        Next

        ' Each markup tag maps to a control sequence. Closing tags reset the print mode with ESC
        ' "!" 0, and closing alignment tags return to left alignment.
        strPurchaseContent = Replace(strPurchaseContent, "<B>", eBoldCharOn)
        strPurchaseContent = Replace(strPurchaseContent, "</B>", Chr(27) & "!" & Chr(0))
        strPurchaseContent = Replace(strPurchaseContent, "<SML>", eSmlText)
        strPurchaseContent = Replace(strPurchaseContent, "</SML>", Chr(27) & "!" & Chr(0))
        strPurchaseContent = Replace(strPurchaseContent, "<BIG>", eBigCharOn)
        strPurchaseContent = Replace(strPurchaseContent, "</BIG>", Chr(27) & "!" & Chr(0) & Chr(27) & "!" & Chr(0))
        strPurchaseContent = Replace(strPurchaseContent, "<N>", Chr(27) & "!" & Chr(0))
        strPurchaseContent = Replace(strPurchaseContent, "</N>", Chr(27) & "!" & Chr(0))
        strPurchaseContent = Replace(strPurchaseContent, "<C>", eCentre)
        strPurchaseContent = Replace(strPurchaseContent, "</C>", eLeft)
        strPurchaseContent = Replace(strPurchaseContent, "<R>", eRight)
        strPurchaseContent = Replace(strPurchaseContent, "</R>", eLeft)
        strPurchaseContent = Replace(strPurchaseContent, "<L>", eLeft)
        strPurchaseContent = Replace(strPurchaseContent, "</L>", eLeft)
        strPurchaseContent = Replace(strPurchaseContent, "<CASHDRAWER>", eDrawer)
        ' A paper cut prints two blank lines first, then ESC "i" and a line break.
        strPurchaseContent = Replace(strPurchaseContent, "<CUTPAPER>", vbCrLf & vbCrLf & Chr(27) & "i" & vbCrLf)

        ' The margin is applied as spaces at the very start and after every line break.
        If Val(txtleftMargin.Text) > 0 Then
            strPurchaseContent = Space(Val(txtleftMargin.Text)) & Replace(strPurchaseContent, vbCrLf, vbCrLf & Space(Val(txtleftMargin.Text)))
        End If

        Dim strStartchar As String
        ' The start sequence begins with ESC "@" and a reset of the print mode, and it is sent
        ' ahead of the reverse feed.
        strStartchar = Chr(27) & "@" & Chr(27) & "!" & Chr(0) & Chr(13) & Chr(27) & "c6" & Chr(1) & Chr(27) & "R3" & vbCrLf
        Dim strEndChar As String
        ' The forward feed adds one line break per unit entered in the box.
        strEndChar = Replace(Space(Val(txtForwardFeed.Text)), " ", vbCrLf)
        ' The whole buffer is sent as one raw string to the printer named in the active-printer
        ' combo box.
        clsPrinter.RawPrinterHelper.SendStringToPrinter(CType(cboActivePrinter, ComboBox).Text, strStartchar & revfeed & strPurchaseContent & strEndChar)
    End Sub
End Class
