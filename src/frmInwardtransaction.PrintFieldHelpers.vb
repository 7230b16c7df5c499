' Builds the text blocks and handles the events behind the inward transaction form's printing and
' item panels. cashdeskBalance and GetCustomerPoints query ledger tables for the voucher id held
' in txtVchNo.Tag. Each returns CRLF-joined lines of amounts formatted with DCSApp.GBizAmt, or ""
' when nothing applies or a query fails. GetTaxSplitString groups the rows of DGVItem by tax
' percent and lays them out as a fixed-width table, reading cells through the column constants
' below. The remaining handlers delete saved print schemes, open the item master, refresh the item
' sub-window, and pass a chosen stock row to the barcode form or to FillItem.
Imports System.Drawing.Printing
Imports Microsoft.Reporting.WinForms
Imports BarcodeFree
Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These are column indexes into DGVItem that GetTaxSplitString reads, so they must move
    ''' together with the grid's column layout.
    ''' </summary>
    Const ctaxable As Integer = 28
    Const ctaxPer As Integer = 29
    Const ctax As Integer = 30
    Const cIGST As Integer = 31
    Const cSGST As Integer = 32
    Const cCGST As Integer = 33

    ''' <summary>
    ''' Takes the first tblCashDeskdetails row for Val(txtVchNo.Tag), which is 0 when the tag is
    ''' empty or not numeric. It returns five labelled lines: bill, cash, card, balance and exchange
    ''' short. A missing row or any exception gives "".
    ''' </summary>
    Private Function cashdeskBalance() As String
        Dim sq As sqlControl
        Try
            sq = New sqlControl
            sq.Open("SELECT TOP 1 [ID]      ,[CardAmount]      " &
           "      ,[CardNotes]      ,[CardCommision]" &
           "      ,[BillAmount]      ,[Cash]" &
           "      ,[BalanceAmount]      ,[CashAmount]" &
           "      ,[ExchangeShort]  " &
           "FROM [tblCashDeskdetails] where invID=" & Val(txtVchNo.Tag))
            ' The card line's label is taken from the row's CardNotes value rather than fixed
            ' text, so its width varies with the data.
            If Not sq.eof Then Return "Bill Amount :" & Format(Val(sq("BillAmount")), DCSApp.GBizAmt) &
                    vbCrLf & "Cash Payment :" & Format(Val(sq("Cash")), DCSApp.GBizAmt) &
                    vbCrLf & sq("cardNotes") & " :" & Format(Val(sq("cardAmount")), DCSApp.GBizAmt) &
                    vbCrLf & "Balance      :" & Format(Val(sq("BalanceAmount")), DCSApp.GBizAmt) &
                    vbCrLf & "ExchangeShor :" & Format(Val(sq("ExchangeShort")), DCSApp.GBizAmt)
            Return ""
        Catch ex As Exception
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Builds a four-line points summary for the customer id stored in txtMobileNo.Tag, using the
    ''' voucher date and voucher id to separate earlier points from this invoice's points.
    ''' </summary>
    Private Function GetCustomerPoints() As String
        Dim PrevPoint As Double = 0
        Dim CurPoint As Double = 0
        Dim RedeemPoint As Double = 0
        Dim sq As sqlControl
        Try
            sq = New sqlControl
            ' The flag is set to True just before the test, so only the customer id decides
            ' whether points are shown.
            mytrans.BLNSHOWCUSTOMERPOINTS = True
            ' Customer ids of 101 or less, and a tag that is not numeric, return "" without
            ' querying.
            If Val(txtMobileNo.Tag) > 101 And mytrans.BLNSHOWCUSTOMERPOINTS Then
                ' The first part sums every ledger row up to and including the voucher date except
                ' this invoice. The second and third parts take only this invoice on that date.
                ' Dates are sent as dd/MMM/yyyy text literals. Each part carries a distinct label,
                ' so UNION cannot merge them.
                sq.Open(" SELECT 'Prev Points' AS PARTICULARS, " &
                      "        SUM(DrPoint)-sUM(crpoINT) AS bALANCE" &
                      "       FROM [tblCCardLedger]" &
                      "  WHERE inVdATE <='" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "' AND INVID<>" & Val(txtVchNo.Tag) &
                      " AND CUSTOMERid=" & Val(txtMobileNo.Tag) &
                      " Union" &
                       "  SELECT 'Cur  Points' AS PARTICULARS, " &
                      "        SUM(DrPoint)-sUM(crpoINT)    AS bALANCE" &
                      "    FROM [tblCCardLedger]" &
                      "  WHERE inVdATE ='" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "' AND INVID=" & Val(txtVchNo.Tag) &
                      " AND CUSTOMERid=" & Val(txtMobileNo.Tag) &
                      " Union " &
                      "   SELECT 'AdjstdPoints' AS PARTICULARS, " &
                      "        sUM(crpoINT)  AS bALANCE " &
                      "     FROM [tblCCardLedger]" &
                      "  WHERE inVdATE ='" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "' AND INVID=" & Val(txtVchNo.Tag) &
                      " AND CUSTOMERid=" & Val(txtMobileNo.Tag))
                ' Rows are matched by their upper-cased label, so their order does not matter. The
                ' Case strings must stay identical to the SQL labels, including the double space
                ' in "Cur  Points". An unmatched label leaves that value at 0.
                Do While Not sq.eof
                    Select Case sq("pARTICULARS").ToUpper
                        Case "Prev Points".ToUpper
                            PrevPoint = Val(sq("BALANCE"))
                        Case "Cur  Points".ToUpper
                            CurPoint = Val(sq("BALANCE"))
                        Case "AdjstdPoints".ToUpper
                            RedeemPoint = Val(sq("BALANCE"))
                    End Select
                    sq.MoveNext()
                Loop
                ' Balance is Prev + Cur, as Cur is already net of Adjusted; with Prev 120 and Cur 15
                ' it shows 135.
                Return "Prev   Points :" & Format(Val(PrevPoint), DCSApp.GBizAmt) &
                       vbCrLf & "Cur    Points :" & Format(Val(CurPoint), DCSApp.GBizAmt) &
                       vbCrLf & "AdjustdPoints :" & Format(Val(RedeemPoint), DCSApp.GBizAmt) &
                    vbCrLf & "BalancePoints :" & Format(Val(PrevPoint + CurPoint), DCSApp.GBizAmt)
            Else
                Return ""
            End If
        Catch ex As Exception
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Splits on vbCr only. The first piece goes to address1 unchanged. The second goes to address2
    ''' with its leading vbLf removed. Every later piece is appended to address3 followed by a
    ''' space. For example, "A" CRLF "B" CRLF "C" CRLF "D" gives address1 "A", address2 "B" and
    ''' address3 "C D ". address3 keeps whatever the caller passed in, and outputs with no matching
    ''' piece are left untouched.
    ''' </summary>
    Private Sub splitStrToThree(ByVal StringVal As String, ByRef address1 As String, ByRef address2 As String, ByRef address3 As String)
        Dim str1() As String
        Dim i As Long
        Try
            str1 = Split(StringVal, vbCr)
            For i = 0 To UBound(str1)
                Select Case i
                    Case 0
                        address1 = str1(i)
                    Case 1
                        address2 = Replace(str1(i), vbLf, "")
                    Case Else
                        address3 = address3 & Replace(str1(i), vbLf, "") & " "
                End Select

            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' On Delete and a Yes answer, removes the tblReportXML row whose reportID is the selected
    ''' item's ItemData, then drops that item from the list. The database delete runs first. Any
    ''' exception is swallowed without a message.
    ''' </summary>
    Private Sub cmbPrintScheme1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbPrintScheme1.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                If MsgBox("Do you want to remove this print scheme", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    rs.Execute("Delete from tblReportXML where reportID=" & cmbPrintScheme1.ItemData(cmbPrintScheme1.SelectedIndex))
                    cmbPrintScheme1.Items.RemoveAt(cmbPrintScheme1.SelectedIndex)
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmbPrintScheme1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPrintScheme1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Same deletion as the first print scheme list, applied to the second list.
    ''' </summary>
    Private Sub cmbPrintScheme2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbPrintScheme2.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                If MsgBox("Do you want to remove this print scheme", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    rs.Execute("Delete from tblReportXML where reportID=" & cmbPrintScheme2.ItemData(cmbPrintScheme2.SelectedIndex))
                    cmbPrintScheme2.Items.RemoveAt(cmbPrintScheme2.SelectedIndex)
                End If

            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' S holds one group per distinct tax percent. Its slots are 0 percent, 1 taxable, 2 SGST, 3
    ''' CGST, 4 IGST and 5 VAT. Pos counts the groups filled. Any exception returns Nothing.
    ''' </summary>
    Private Function GetTaxSplitString() As String
        Try
            Dim colTaxPer As Single = 0
            Dim colTaxable As Single = 1
            Dim colTax As Single = 5
            Dim colSGST As Single = 2
            Dim colCGST As Single = 3
            Dim colIGST As Single = 4
            ' The upper bound is RowCount, so S has RowCount+1 slots, enough for one group per
            ' grid row.
            Dim S(DGVItem.RowCount, 5) As Object
            Dim blnSGST As Boolean = False
            Dim blnCGST As Boolean = False
            Dim blnIGST As Boolean = False
            Dim blnVAT As Boolean = False
            Dim Matched As Boolean
            Dim dblTaxPer As Double
            Dim i, j As Integer
            Dim Pos As Long = 0
            Dim StrSplit As String
            Dim Gap As Integer
            Dim StrHead As String
            ' Rows at 5% with taxable 100 and 200 and a row at 12% with taxable 50 end as slot 0
            ' ("5", 300) and slot 1 ("12", 50), with Pos 2.
            For i = 0 To DGVItem.RowCount - 1
                Matched = False
                ' A null item-name Tag is replaced with "" so Val can read it. Rows whose tag is
                ' zero or not numeric are left out of every group.
                If DGVItem(CItemName, i).Tag Is Nothing Then DGVItem(CItemName, i).Tag = ""
                If Val(DGVItem(CItemName, i).Tag) <> 0 Then
                    dblTaxPer = Val(DGVItem(ctaxPer, i).Value.ToString)
                    ' The GST flags come from the tax cells' Tag values, while the VAT flag comes
                    ' from the tax cell's Value. The flags decide which columns appear later.
                    For j = 0 To UBound(S) - 1
                        If cmbTaxMode.Text = "VAT" Then
                            If Val(DGVItem(ctax, i).Value.ToString) > 0 Then blnVAT = True
                        Else
                            If Val(DGVItem(cSGST, i).Tag.ToString) > 0 Then blnSGST = True
                            If Val(DGVItem(cCGST, i).Tag.ToString) > 0 Then blnCGST = True
                            If Val(DGVItem(cIGST, i).Tag.ToString) > 0 Then blnIGST = True
                        End If
                        ' Empty slots fail the <> "" test. A filled slot's percent is stored as
                        ' FormatAmt text and compared after Val, so it must read back as the same
                        ' number.
                        If S(j, colTaxPer) <> "" And Val(S(j, colTaxPer)) = dblTaxPer Then
                            S(j, colTaxable) = Val(S(j, colTaxable)) + Val(DGVItem(ctaxable, i).Value.ToString)
                            If cmbTaxMode.Text = "VAT" Then
                                S(j, colTax) = Val(S(j, colTax)) + Val(DGVItem(ctax, i).Value.ToString)
                            Else
                                S(j, colSGST) = Val(S(j, colSGST)) + Val(DGVItem(cSGST, i).Value.ToString)
                                S(j, colCGST) = Val(S(j, colCGST)) + Val(DGVItem(cCGST, i).Value.ToString)
                                S(j, colIGST) = Val(S(j, colIGST)) + Val(DGVItem(cIGST, i).Value.ToString)
                            End If
                            Matched = True
                        End If
                    Next
                    ' A row with a new percent opens slot Pos. The slot starts empty, so its Val
                    ' is 0 and the stored sum is just this row's amounts. Rows with an empty item
                    ' name are never grouped.
                    If Matched = False Then
                        If DGVItem(CItemName, i).Value.ToString <> "" Then

                            S(Pos, colTaxPer) = FormatAmt(dblTaxPer, "")
                            S(Pos, colTaxable) = FormatAmt(Val(S(Pos, colTaxable)) + Val(DGVItem(ctaxable, i).Value.ToString), "")
                            If cmbTaxMode.Text = "VAT" Then
                                S(Pos, colTax) = FormatAmt(Val(S(Pos, colTax)) + Val(DGVItem(ctax, i).Value.ToString), "")
                            Else
                                S(Pos, colSGST) = FormatAmt(Val(S(Pos, colSGST)) + Val(DGVItem(cSGST, i).Value.ToString), "")
                                S(Pos, colCGST) = FormatAmt(Val(S(Pos, colCGST)) + Val(DGVItem(cCGST, i).Value.ToString), "")
                                S(Pos, colIGST) = FormatAmt(Val(S(Pos, colIGST)) + Val(DGVItem(cIGST, i).Value.ToString), "")
                            End If

                            Pos = Pos + 1
                        End If
                    End If
                End If
            Next
            Gap = 0
            ' This is the source for the underline; Mid cuts it to the header's width.
            StrSplit = "   ________________________________"
            ' The header widths (8 and 12, then 12 for VAT or 8/9/10 for CGST/SGST/IGST) match the
            ' ones the data rows use, which keeps the columns aligned.
            StrHead = Aligntext("Tax%", 8, 1, False) & Aligntext("Taxable", 12, 2, False)
            If cmbTaxMode.Text = "VAT" Then
                If blnVAT = True Then StrHead = StrHead & Aligntext("VAT", 12, 2, False)
                ' Gap is the header line's length before its line break, and it sizes every rule
                ' drawn.
                Gap = StrHead.Length
                StrHead = StrHead & vbCrLf & Mid(StrSplit, 1, Gap) & vbCrLf
            Else
                If blnCGST = True Then StrHead = StrHead & Aligntext("CGST", 8, 2, False)
                If blnSGST = True Then StrHead = StrHead & Aligntext("SGST", 9, 2, False)
                If blnIGST = True Then StrHead = StrHead & Aligntext("IGST", 10, 2, False)
                Gap = StrHead.Length
                StrHead = StrHead & vbCrLf & Mid(StrSplit, 1, Gap) & vbCrLf
            End If
            ' A tax column is printed only if its flag was set by some row, so an all-zero tax
            ' kind drops out of both the header and the rows.
            If Pos > 0 Then
                For i = 0 To Pos - 1
                    StrHead = StrHead & Aligntext(S(i, colTaxPer), 8, 1, False) & Aligntext(FormatAmt(S(i, colTaxable), ""), 12, 2, False)
                    If cmbTaxMode.Text = "VAT" Then
                        If blnVAT = True Then StrHead = StrHead & Aligntext(FormatAmt(S(i, colTax), ""), 12, 2, False)
                    Else
                        If blnCGST = True Then StrHead = StrHead & Aligntext(FormatAmt(S(i, colCGST), ""), 8, 2, False)
                        If blnSGST = True Then StrHead = StrHead & Aligntext(FormatAmt(S(i, colSGST), ""), 9, 2, False)
                        If blnIGST = True Then StrHead = StrHead & Aligntext(FormatAmt(S(i, colIGST), ""), 10, 2, False)
                    End If
                    StrHead = StrHead & vbCrLf
                Next
            End If
            ' The final layout is rule, header, rule, data rows, then a closing rule.
            StrHead = Mid(StrSplit, 1, Gap) & vbCrLf & StrHead & Mid(StrSplit, 1, Gap)
            Return StrHead
        Catch ex As Exception

        End Try
    End Function

    Private Sub btnTestPrint2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestPrint2.Click
        Dim FBarCode As frmBarCode
        Dim fmain As Form
    End Sub

    Private Sub btnNotesProcessing_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNotesProcessing.CheckedChanged
    End Sub

    ''' <summary>
    ''' Opens the item master form for the numeric item id held in txtItemName.Tag.
    ''' </summary>
    Private Sub txtItemName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemName.Click
        Dim strItemName = "ITEMMASTER"
        Try
            LoadForm(strItemName, True, Val(txtItemName.Tag), False, 0, 0, False, False, Nothing, False, Nothing, "")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub BTNrEFRESHsUBWINDOW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNrEFRESHsUBWINDOW.Click
        Try
            refreshsubwindow()
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' BindSubwindow runs first. The "Refreshed" notification appears only when
    ''' myItemDetails.Status is empty afterwards. Errors are swallowed silently.
    ''' </summary>
    Public Sub refreshsubwindow()

        Try
            BindSubwindow()
            If myItemDetails.Status <> "" Then
                Exit Sub
            End If
            Dim objnotifier As New notifier
            objnotifier.shownotification("ItemSubwindow", "Refreshed")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnPrintbarCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintbarCode.Click
        Try
            ' With no current cell the handler leaves before the barcode form is shown.
            If dgvSubMenu.CurrentCell Is Nothing Then Exit Sub
            frmBarCode.Show()
            Try
                ' The stock id comes from column 0 of the current cell's row, the same row the check
                ' below uses; the barcode form is already shown and loaded before either.
                Dim stockid As Integer = Val(Convert.ToString(dgvSubMenu.Rows(dgvSubMenu.CurrentCell.RowIndex).Cells(0).Value))
                frmBarCode.loadwindow(2, 0, 0, "")
                ' Looks up the batch code of the selected stock row, which becomes the barcode
                ' search text.
                Dim barcode As String = GetTableValue("tblItemStock", "BatchCode", "where ItemStockID=" & stockid)
                Dim currentRow As Integer = Convert.ToInt64(dgvSubMenu.CurrentCell.RowIndex)
                ' For the grid's last row the handler stops here, leaving the barcode form open
                ' and loaded but not searched.
                If currentRow >= dgvSubMenu.Rows.Count - 1 Then
                    Exit Sub
                End If
                frmBarCode.rdbSearchBarcode.Checked = True
                frmBarCode.txtSearchBarcode.Text = barcode
                frmBarCode.Focus()
                ' Calls the barcode form's search handler directly, as if its button were clicked.
                ' It depends on the search mode and text set just above. Failures in this inner
                ' block are swallowed.
                frmBarCode.txtSearchBarcode_TButtonClick(sender, e)

            Catch ex As Exception

            End Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' A click on a cell reading "Enter" loads that batch's stock position into the item entry.
    ''' </summary>
    Private Sub DGVBatch_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVBatch.CellContentClick
        Dim CurValue As String
        Dim dgvrow As Integer
        Dim stockpos As Integer
        Try
            ' With 5 rows, indexes 0 to 3 continue and index 4, the last row, exits.
            If Val(DGVBatch.Rows.Count - 2) < e.RowIndex Then Exit Sub
            CurValue = ""
            If Not IsDBNull(DGVBatch.CurrentCell.Value) Then
                CurValue = DGVBatch.CurrentCell.Value
            Else
                ' A DBNull cell is overwritten with 0. CurValue stays "", so nothing else happens.
                DGVBatch.CurrentCell.Value = 0
            End If
            If CurValue = "Enter" Then
                dgvrow = Convert.ToInt64(DGVBatch.CurrentCell.RowIndex)
                If dgvrow >= DGVBatch.Rows.Count - 1 Then Exit Sub
                ' Column 0 holds the stock position handed to FillItem.
                stockpos = CInt(DGVBatch.Rows(dgvrow).Cells(0).Value)
                ' When FillItem succeeds, the batch panel is hidden. Mode 0 then runs
                ' btnFill_Click at once, while any other mode moves focus to txtMRP for manual
                ' entry.
                If FillItem("", 0, stockpos, "") Then
                    batchDisplay.Visible = False
                    If mytrans.IntSmartSearchBehavourMode = 0 Then
                        btnFill_Click(sender, e)
                    Else
                        txtMRP.Focus()
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
