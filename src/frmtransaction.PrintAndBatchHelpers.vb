' Builds printout text and handles batch entry for the transaction form. Three query helpers build
' multi-line text blocks for a printout: party outstanding, cash desk settlement and loyalty
' points. They read tblVoucher, tblCashDeskdetails and tblCCardLedger, using the party ID in
' txtpartyName.Tag and the invoice ID in txtVchNo.Tag, and return an empty string when there is
' nothing to show or the query fails. Other members clear a print row, split multi-line addresses
' and decode weighing-scale barcodes into item code, weight and rate. The grid and button handlers
' pick a batch into the entry line, open barcode printing, delete saved print schemes and refresh
' the item subwindow. Many handlers catch and discard exceptions, so a failure leaves the form as
' it was.
Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Blanks every per-line field of print slot K so a row with no item prints as empty space.
    ''' Exceptions are discarded, so an out-of-range K leaves the fields it had not yet reached
    ''' unchanged.
    ''' </summary>
    Private Sub fILLpRINTsUBfUN(ByVal GOBJPRINT As mdlMain.objPrint, ByVal K As Long)
        Try
            GOBJPRINT.ScheduleNo(K) = "  "

            GOBJPRINT.Mnf(K) = "  "
            ' The serial number gets "." rather than blanks, so the empty row still shows a
            ' visible marker in the serial column.
            GOBJPRINT.SlNo(K) = "."
            GOBJPRINT.ItemCode(K) = "  "
            GOBJPRINT.BatchCode(K) = "  "
            GOBJPRINT.Expiry(K) = "  "
            GOBJPRINT.MRP(K) = "  "
            GOBJPRINT.Rate(K) = "  "
            GOBJPRINT.RateINC(K) = " "
            GOBJPRINT.ARate(K) = " "
            GOBJPRINT.Qty(K) = "  "
            GOBJPRINT.FreeQty(K) = "  "
            GOBJPRINT.ISavings(K) = "  "
            GOBJPRINT.UNIT(K) = "  "
            GOBJPRINT.SGSTAmt(K) = "  "
            GOBJPRINT.CGSTAmt(K) = "  "
            GOBJPRINT.IGSTAmt(K) = "  "
            GOBJPRINT.CGSTPer(K) = "  "
            GOBJPRINT.SGSTPer(K) = "  "
            GOBJPRINT.IGSTPer(K) = "  "

            GOBJPRINT.ItemNameUnicode(K) = "  "
            GOBJPRINT.ItemCodeunicode(K) = "  "
            GOBJPRINT.GrossVal(K) = "  "
            ' Unlike the other fields this is a single value, not an entry at K, so clearing any
            ' slot also resets the whole-bill inclusive gross amount to zero.
            GOBJPRINT.GrossAmountInc = 0
            GOBJPRINT.ItemDiscAmt(K) = "  "
            GOBJPRINT.DiscAmt(K) = "  "
            GOBJPRINT.NetVal(K) = "  "
            GOBJPRINT.TaxAmt(K) = "  "
            GOBJPRINT.TaxPer(K) = "  "
            GOBJPRINT.ItemDiscAmt(K) = "  "
        Catch ex As Exception
        End Try
    End Sub

    Private Function GetOutstandingAmount() As String
        Dim s As String
        Try
            Dim rs As New sqlControl

            ' Only party IDs above 101 are looked up; at or below that value, or with no party
            ' selected, the function returns "".
            If Val(txtpartyName.Tag) > 101 Then

                ' Sums debit minus credit for the party up to the voucher date. It leaves out the
                ' voucher being edited (same RefID and voucher type), so the current bill is not
                ' counted twice.
                rs.Open("SELECT sum([AmountD] - [AmountC]) as Balance  FROM [tblVoucher] where DrLID=" & Val(txtpartyName.Tag) & " and VchDate <='" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "' and  not  (RefID  = " & Val(txtVchNo.Tag) & " and vchtypeID=" & mytrans.MVchTypeID & ") ")

                If Not rs.eof Then
                    ' The current invoice adds to the total only when the mode of payment is
                    ' CREDIT. Example: previous balance 500 and a credit bill with balance 200
                    ' give a total of 700; a cash bill shows 0 and a total of 500.
                    s = "Previous Balance :" & Format(Val(rs("Balance")), DCSApp.GBizAmt) &
                        vbCrLf & "Current  Invoice :" & IIf(cmbMOP.Text.ToUpper() = "CREDIT", Format(Val(lblBalance.Text), DCSApp.GBizAmt), 0) &
                        vbCrLf & "TotalOutstanding :" & Format(Val(rs("Balance")) + IIf(cmbMOP.Text.ToUpper() = "CREDIT", Format(Val(lblBalance.Text), DCSApp.GBizAmt), 0), DCSApp.GBizAmt)

                    Return s
                End If
            End If
            Return ""
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Private Function cashdeskBalance() As String
        Dim s As String
        Try
            Dim rs As New sqlControl

            ' Reads only the first cash-desk record for the current invoice ID; if there is none,
            ' the function returns "".
            rs.Open("SELECT TOP 1 [ID]      ,[CardAmount]            ,[CardNotes]      ,[CardCommision]      ,[BillAmount]      ,[Cash]      ,[BalanceAmount]      ,[CashAmount]      ,[ExchangeShort]  FROM [tblCashDeskdetails] where invID=" & Val(txtVchNo.Tag))

            If Not rs.eof Then
                ' The card line's label is taken from the stored CardNotes text instead of a fixed
                ' caption.
                s = "Bill Amount :" & Format(Val(rs("BillAmount")), DCSApp.GBizAmt) &
                    vbCrLf & "Cash Payment :" & Format(Val(rs("Cash")), DCSApp.GBizAmt) & vbCrLf & rs("cardNotes") & " :" & Format(Val(rs("cardAmount")), DCSApp.GBizAmt) _
                                                & vbCrLf & "Balance      :" & Format(Val(rs("BalanceAmount")), DCSApp.GBizAmt) & vbCrLf & "ExchangeShor :" & Format(Val(rs("ExchangeShort")), DCSApp.GBizAmt)
                Return s
            End If

            Return ""
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Private Function GetCustomerPoints() As String
        Try
            Dim pOPreVPOINTS, pOPcurPOINTS, pOPADJPOINTS As Double
            pOPreVPOINTS = 0
            pOPcurPOINTS = 0
            pOPADJPOINTS = 0
            Dim rs As New sqlControl

            ' Setting this flag to True just before the test means the points block depends only
            ' on the party ID check.
            mytrans.BLNSHOWCUSTOMERPOINTS = True


            If Val(txtpartyName.Tag) > 101 And mytrans.BLNSHOWCUSTOMERPOINTS Then


                ' The union returns up to three labelled rows. Previous points are debit minus
                ' credit on other invoices up to the date; current points are this invoice's
                ' debits; adjusted points are this invoice's credits.
                rs.Open(" SELECT 'Prev Points' AS PARTICULARS, " &
                                        "        SUM(DrPoint)-sUM(crpoINT) AS bALANCE " &
                                        "       FROM [tblCCardLedger]  WHERE inVdATE <='" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "' AND INVID<>" & Val(txtVchNo.Tag) & " AND CUSTOMERid=" & Val(txtpartyName.Tag) &
                                        " Union  " &
                                        " SELECT 'Cur  Points' AS PARTICULARS, " &
                                        "        SUM(DrPoint)    AS bALANCE " &
                                        "   FROM [tblCCardLedger]  WHERE inVdATE ='" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "' AND INVID=" & Val(txtVchNo.Tag) & " AND CUSTOMERid=" & Val(txtpartyName.Tag) &
                                        " Union   " &
                                        " SELECT 'AdjstdPoints' AS PARTICULARS, " &
                                        "        sUM(crpoINT)  AS bALANCE " &
                                        "     FROM [tblCCardLedger]  WHERE inVdATE ='" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "' AND INVID=" & Val(txtVchNo.Tag) & " AND CUSTOMERid=" & Val(txtpartyName.Tag))

                While Not rs.eof
                    ' The labels are matched in upper case, so they must stay identical to the SQL
                    ' literals, including the double space in "Cur  Points"; a row with any other
                    ' label is ignored and its value stays 0.
                    Select Case rs("pARTICULARS").ToUpper
                        Case "Prev Points".ToUpper
                            pOPreVPOINTS = Val(rs("BALANCE"))
                        Case "Cur  Points".ToUpper
                            pOPcurPOINTS = Val(rs("BALANCE"))
                        Case "AdjstdPoints".ToUpper
                            pOPADJPOINTS = Val(rs("BALANCE"))
                    End Select
                    rs.MoveNext()
                End While

                ' Balance is previous plus current minus adjusted. Example: 100 previous, 20
                ' earned and 30 redeemed give 90.
                Return "Prev   Points :" & Format(Val(pOPreVPOINTS), DCSApp.GBizAmt) & vbCrLf & "Cur    Points :" & Format(Val(pOPcurPOINTS), DCSApp.GBizAmt) & vbCrLf & "AdjustdPoints :" & Format(Val(pOPADJPOINTS), DCSApp.GBizAmt) & vbCrLf & "BalancePoints :" & Format(Val(pOPreVPOINTS) + Val(pOPcurPOINTS) - Val(pOPADJPOINTS), DCSApp.GBizAmt)

            End If
            Return ""
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Splits text on carriage returns into three address lines. The line feed of a CRLF pair
    ''' starts the next piece, so it is stripped from every piece after the first.
    ''' </summary>
    Private Sub splitStrToThree(ByVal StringVal As String, ByRef address1 As String, ByRef address2 As String, ByRef address3 As String)
        Dim splitstr() As String
        Dim x As Long
        splitstr = Split(StringVal, vbCr)
        For x = 0 To UBound(splitstr)
            If x = 0 Then
                address1 = splitstr(x)
            ElseIf x = 1 Then
                address2 = Replace(splitstr(x), vbLf, "")
            Else
                ' Every piece after the second is added to address3 with a trailing space, and the
                ' caller's existing address3 text is kept in front. Example: "A", CRLF, "B", CRLF,
                ' "C", CRLF, "D" on an empty address3 yields "A", "B" and "C D ".
                address3 = address3 & Replace(splitstr(x), vbLf, "") & " "
            End If
        Next x
    End Sub


    Private Sub cmbPrintScheme1_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbPrintScheme1.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                If MsgBox("Do you want to remove this print scheme", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' The row is deleted from the database first, using the ID stored for the
                    ' selected item, and only then removed from the list. With nothing selected
                    ' the index is -1, so the call throws and the exception is discarded.
                    rs.Execute("Delete from tblReportXML where reportID=" & cmbPrintScheme1.ItemData(cmbPrintScheme1.SelectedIndex))
                    cmbPrintScheme1.Items.RemoveAt(cmbPrintScheme1.SelectedIndex)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbPrintScheme1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPrintScheme1.SelectedIndexChanged
    End Sub

    Private Sub cmbPrintScheme2_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbPrintScheme2.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                If MsgBox("Do you want to remove this print scheme", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' Same removal as for the first scheme list, applied to the second list's
                    ' selection.
                    rs.Execute("Delete from tblReportXML where reportID=" & cmbPrintScheme2.ItemData(cmbPrintScheme2.SelectedIndex))
                    cmbPrintScheme2.Items.RemoveAt(cmbPrintScheme2.SelectedIndex)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnTestPrint2_Click(sender As Object, e As EventArgs) Handles btnTestPrint2.Click
        Dim fm As frmBarCode
        Dim dd As Form

    End Sub

    Private Sub btnNotesProcessing_CheckedChanged(sender As Object, e As EventArgs) Handles btnNotesProcessing.CheckedChanged

    End Sub


    Private Sub txtItemName_Click(sender As Object, e As EventArgs) Handles txtItemName.Click
        ' Opens the item master form, passing the numeric item ID held in the item name box's Tag.
        LoadForm("ITEMMASTER", True, Val(txtItemName.Tag), False, 0, 0, False, False, Nothing, False, Nothing, "")
    End Sub

    Private Sub BTNrEFRESHsUBWINDOW_Click(sender As Object, e As EventArgs) Handles BTNrEFRESHsUBWINDOW.Click
        refreshsubwindow()
    End Sub
    Sub refreshsubwindow()
        Try
            BindSubwindow()
            ' The notification is shown only when the item details status is empty after
            ' rebinding.
            If myItemDetails.Status = "" Then
                Dim x As New notifier
                x.shownotification("ItemSubwindow", "Refreshed")
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub btnPrintbarCode_Click(sender As Object, e As EventArgs) Handles btnPrintbarCode.Click
        If dgvSubMenu.CurrentCell Is Nothing Then Exit Sub
        ' The barcode form is shown before the row checks below, so it stays open even when the
        ' handler exits early.
        frmBarCode.Show()
        Try
            ' Column 0 of the subwindow row holds the item stock ID used to look up the batch
            ' code.
            Dim ID As Integer = Val(Convert.ToString(dgvSubMenu.Rows(dgvSubMenu.CurrentCell.RowIndex).Cells(0).Value))


            frmBarCode.loadwindow(2, 0, 0, "")
            Dim DTTemp As String = GetTableValue("tblItemStock", "BatchCode", "where ItemStockID=" & ID)

            Dim CurrentRowIdx As Integer = dgvSubMenu.CurrentCell.RowIndex
            ' Selecting the grid's last row stops here, after the window has been loaded but
            ' before any search is filled in.
            If CurrentRowIdx >= dgvSubMenu.Rows.Count - 1 Then Exit Sub

            frmBarCode.rdbSearchBarcode.Checked = True
            frmBarCode.txtSearchBarcode.Text = DTTemp
            frmBarCode.Focus()

            ' Calls the search button handler directly, so the batch code written above is
            ' searched at once.
            frmBarCode.txtSearchBarcode_TButtonClick(sender, e)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DGVBatch_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVBatch.CellContentClick
        Try
            ' Clicks on the grid's last row or below are ignored. Example: with 5 rows, only row
            ' indexes 0 to 3 are processed.
            If Val(DGVBatch.Rows.Count - 2) < e.RowIndex Then Exit Sub


            Dim columnName As String = ""
            If Not IsDBNull(DGVBatch.CurrentCell.Value) Then
                columnName = DGVBatch.CurrentCell.Value
            Else

                ' A null cell is set to 0, which leaves columnName empty, so nothing further
                ' happens for that click.
                DGVBatch.CurrentCell.Value = 0
            End If


            ' Only a cell whose value is the text "Enter" selects a batch.
            If columnName = "Enter" Then
                Dim currentRow As Integer = Convert.ToInt64(DGVBatch.CurrentCell.RowIndex)
                If currentRow >= DGVBatch.Rows.Count - 1 Then
                    Exit Sub
                End If

                ' Column 0 holds the stock ID passed to FillItem.
                Dim id As Integer = DGVBatch.Rows(currentRow).Cells(0).Value
                ' When FillItem accepts the stock ID, the batch popup closes and the line is
                ' added. In any smart-search mode other than 0, focus then returns to the search
                ' box for the next item.
                If FillItem("", 0, id, "", False) Then
                    batchDisplay.Visible = False
                    If mytrans.IntSmartSearchBehavourMode = 0 Then
                        btnFill_Click(sender, e)
                    Else

                        btnFill_Click(sender, e)
                        txtSearch.Focus()
                    End If
                End If

            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Decodes a weighing-scale barcode laid out as identifier, item code, weight, rate and rate
    ''' decimals, in that order. The pattern is comma separated: part 0 holds the identifiers split
    ''' by "/", and parts 1 to 4 hold "name=length" pairs. Example: identifiers of length 2 with
    ''' lengths 5, 5, 4 and 2 turn "CD" + "12345" + "01250" + "0120" + "50" into item code "12345",
    ''' weight 1.25, rate 120 and decimals 0.50. If an error occurs, a message is shown and the
    ''' function returns Nothing.
    ''' </summary>
    Function getBatchCodeFromWeighingMachine(ByVal batchcode As String, ByRef retWeight As Double, ByRef retrate As Double, ByVal mStrbarCodePattern As String, ByVal MDBlFactor As Double, ByRef retRateDecimal As Double) As String
        Try
            Dim Pattern() As String = Split(mStrbarCodePattern, ",")

            ' Fewer than four comma parts means there are no item code, weight and rate lengths to
            ' read.
            If UBound(Pattern) < 3 Then 'If pattern is less than 3 for a weighing machine
                Return 0
            End If

            Dim Lenstr1 As String 'Weighing Machine Identifier Len
            Dim pos2 As Long
            Dim lenstr3 As Long
            Dim pos3 As Long
            Dim lenstr4 As Long
            Dim curstParts() As String
            Dim CurWMIdentifierField() As String       'WMIDENTIFIER
            If InStr(1, Pattern(0), "/", vbTextCompare) > 0 Then 'new Style Weighing format 
                CurWMIdentifierField = Split(Pattern(0), "/")
                Lenstr1 = Len(CurWMIdentifierField(0))
                ' The identifier length is also stored at form level, and the first identifier's
                ' length is applied to both identifiers.
                MWM_IdentifierLen = Lenstr1
            Else
                MsgBox("Old Weighing machine format detected. please change to new with qty Field also", MsgBoxStyle.Critical)
                CurWMIdentifierField = New String() {Pattern(0), ""}
                Lenstr1 = Len(Pattern(0))
                MWM_IdentifierLen = Lenstr1
            End If

            curstParts = Split(Pattern(1), "=")

            ' The "=" values are lengths, read in order as item code, weight, rate and rate
            ' decimals. When the fifth part is absent, the decimals length stays 0, so Mid returns
            ' "" and the decimals come out as 0.
            pos2 = Val(curstParts(1))

            If UBound(Pattern) > 1 Then
                curstParts = Split(Pattern(2), "=")
                lenstr3 = Val(curstParts(1))
            End If

            If UBound(Pattern) > 2 Then
                curstParts = Split(Pattern(3), "=")
                pos3 = Val(curstParts(1))
            End If

            If UBound(Pattern) > 3 Then
                curstParts = Split(Pattern(4), "=")
                lenstr4 = Val(curstParts(1))
            End If

            ' A barcode starting with neither identifier is returned unchanged, and the weight and
            ' rate outputs are not touched.
            If UCase(CurWMIdentifierField(0)) = UCase(myleft(batchcode, Lenstr1)) Or UCase(CurWMIdentifierField(1)) = UCase(myleft(batchcode, Lenstr1)) Then

            Else
                Return batchcode
            End If
            Dim final1Index As String
            final1Index = UCase(myleft(batchcode, Lenstr1))
            Dim final2Index As String = Mid(batchcode, Lenstr1 + 1, pos2)
            Dim IsPosIndex2 As Boolean = False
            If final1Index = CurWMIdentifierField(0) Then
                IsPosIndex2 = True
            End If
            If MDBlFactor = 0 Then
                MDBlFactor = 1000
            End If
            ' Segments are cut in order after the identifier: item code at Lenstr1+1, then weight,
            ' rate and decimals, each starting where the previous one ends.
            Dim strWeight As String = Val(Mid(batchcode, Lenstr1 + pos2 + 1, lenstr3))

            ' A barcode under the first identifier keeps its weight as read; under the second, the
            ' weight is divided by the factor. Example: "01250" becomes 1250 or 1.25 with the
            ' default factor of 1000.
            If IsPosIndex2 Then
                strWeight = Val(strWeight)
            Else
                strWeight = Val(strWeight) / MDBlFactor
            End If

            Dim strRate As String = Val(Mid(batchcode, Lenstr1 + pos2 + lenstr3 + 1, pos3))

            getBatchCodeFromWeighingMachine = final2Index
            retWeight = CDbl(strWeight)
            retrate = Val(strRate)
            ' The decimals segment is read as a fraction by putting "." in front of it. Example:
            ' "50" becomes 0.5.
            retRateDecimal = Val("." & Mid(batchcode, Lenstr1 + pos2 + lenstr3 + pos3 + 1, lenstr4))

        Catch ex As Exception
            MsgBox(Err.Description, vbExclamation)
        End Try
    End Function
    Private Sub DGVBatch_MouseDown(sender As Object, e As MouseEventArgs) Handles DGVBatch.MouseDown
        ' A left click anywhere on the batch grid hides the batch popup.
        If e.Button = MouseButtons.Left Then
            batchDisplay.Visible = False
        End If
    End Sub


    Private Sub btnAccounts_Click(sender As Object, e As EventArgs) Handles btnAccounts.Click
        AccountsPosting()
    End Sub
End Class
