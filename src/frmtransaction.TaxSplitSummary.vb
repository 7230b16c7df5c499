' Builds a printable tax-rate summary of the item grid for bills and handles several item-entry
' events of the transaction form. GetTaxSplitString groups grid rows by tax percentage and lays
' them out as fixed-width text whose tax columns depend on cmbTaxMode. FillItemsFromSQLInjection
' slices a scanned barcode by lengths taken from a pattern string, looks up matching log rows in
' SQL Server and feeds each row through the entry boxes and btnFill_Click. The other handlers
' check quantity against stock on hand, commit grid edits, report bad cell input, select the
' quantity text on focus and start saving.
Imports Google.Apis.Drive.v3.Data
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports PJLControls
Imports Newtonsoft.Json
Imports System.Drawing.Text


Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form

    '--------    taxsplit index

    Private Function GetTaxSplitString() As String
        ' Returns Nothing if any step throws, because the Catch swallows the error and the
        ' function has no other return.
        Try
            Const TaxPct = 0
            Const Taxable = 1
            Const Vat = 5
            Const SGst = 2
            Const CGst = 3
            Const IGst = 4
            Const TaxCol = 5
            ' One SD row per grid row is the most groups there can be. The columns hold the tax %
            ' as text, the taxable total, SGST, CGST and IGST, with VAT in slot 5. Cells start as
            ' Nothing, which compares equal to an empty string, so unused slots never match a
            ' rate.
            Dim SD(DGVItem.RowCount, TaxCol) '= taxable/tax,taxable,sgst,cgst,igst
            '-----------------------------FOR SP
            Dim BlnSP As Boolean = False
            Dim BlnCP As Boolean = False
            Dim BlnIP As Boolean = False
            Dim BlnVat As Boolean = False
            Dim Matched As Boolean
            Dim Tax As Double
            Dim Ind As Integer
            ' BillPrnInd counts the distinct tax rates found so far and is the next free row of
            ' SD.
            Dim BillPrnInd As Long = 0
            Dim TaxCapt As String
            Dim DashEndpos As Integer
            Dim StrBill As String

            For I As Integer = 0 To DGVItem.RowCount - 1
                Matched = False
                If DGVItem.Item(CItemName, I).Tag Is Nothing Then DGVItem.Item(CItemName, I).Tag = ""
                ' Rows whose item-name Tag is not a nonzero number hold no item and are skipped.
                If Val(DGVItem.Item(CItemName, I).Tag) = 0 Then Continue For
                Tax = Val(DGVItem.Item(ctaxPer, I).Value)
                ' Searches the filled groups for one with the same rate. The column flags are also
                ' raised here, so a tax column is printed only if some item carries that tax.
                For K As Integer = 0 To UBound(SD) - 1
                    If cmbTaxMode.Text = "VAT" Then
                        If Val(DGVItem.Item(ctax, I).Value) > 0 Then
                            BlnVat = True
                        End If
                    Else
                        If Val(DGVItem.Item(cSGST, I).Tag) > 0 Then
                            BlnSP = True
                        End If
                        If Val(DGVItem.Item(cCGST, I).Tag) > 0 Then
                            BlnCP = True
                        End If
                        If Val(DGVItem.Item(cIGST, I).Tag) > 0 Then
                            BlnIP = True
                        End If
                    End If
                    ' Example: rows at 18% with taxable 100 and 200 plus one row at 5% end as
                    ' group 0 (18%, taxable 300) and group 1 (5%).
                    If SD(K, TaxPct) <> "" And Val(SD(K, TaxPct)) = Tax Then
                        ' Zero-rate rows add their non-taxable amount instead, so exempt sales
                        ' still appear on the 0% line.
                        If Val(Tax) = 0 Then
                            SD(K, Taxable) = FormatAmt(Val(SD(K, Taxable)) + Val(DGVItem.Item(cNonTaxable, I).Value))
                        Else
                            SD(K, Taxable) = FormatAmt(Val(SD(K, Taxable)) + Val(DGVItem.Item(ctaxable, I).Value))
                        End If

                        If cmbTaxMode.Text = "VAT" Then
                            SD(K, Vat) = Val(SD(K, Vat)) + Val(DGVItem.Item(ctax, I).Value)
                        Else
                            SD(K, SGst) = Val(SD(K, SGst)) + Val(DGVItem.Item(cSGST, I).Value)
                            SD(K, CGst) = Val(SD(K, CGst)) + Val(DGVItem.Item(cCGST, I).Value)
                            SD(K, IGst) = Val(SD(K, IGst)) + Val(DGVItem.Item(cIGST, I).Value)
                        End If
                        Matched = True
                    End If
                Next
                ' A new rate opens a group at BillPrnInd, but only for rows that show an item
                ' name.
                If Not Matched Then
                    If DGVItem.Item(CItemName, I).Value <> "" Then
                        SD(BillPrnInd, TaxPct) = FormatAmt(Tax)
                        If Val(Tax) = 0 Then
                            SD(BillPrnInd, Taxable) = FormatAmt(Val(SD(BillPrnInd, Taxable)) + Val(DGVItem.Item(cNonTaxable, I).Value))
                        Else
                            SD(BillPrnInd, Taxable) = FormatAmt(Val(SD(BillPrnInd, Taxable)) + Val(DGVItem.Item(ctaxable, I).Value))
                        End If

                        If cmbTaxMode.Text = "VAT" Then
                            SD(BillPrnInd, Vat) = FormatAmt(Val(SD(BillPrnInd, Vat)) + Val(DGVItem.Item(ctax, I).Value))
                        Else
                            SD(BillPrnInd, SGst) = FormatAmt(Val(SD(BillPrnInd, SGst)) + Val(DGVItem.Item(cSGST, I).Value))
                            SD(BillPrnInd, CGst) = FormatAmt(Val(SD(BillPrnInd, CGst)) + Val(DGVItem.Item(cCGST, I).Value))
                            SD(BillPrnInd, IGst) = FormatAmt(Val(SD(BillPrnInd, IGst)) + Val(DGVItem.Item(cIGST, I).Value))
                        End If

                        BillPrnInd += 1
                    End If
                End If
            Next
            DashEndpos = 0
            Dim DashedLine As String = "_________________________________________"
            ' Header widths are 8 for Tax% and 12 for Taxable, plus 10 for each tax column shown.
            ' With CGST and SGST shown, DashEndpos is 40, and the rule under the header takes that
            ' many characters of DashedLine.
            StrBill = Aligntext("Tax%", 8, 0, False) & Aligntext("Taxable", 12, 1, False)
            If cmbTaxMode.Text = "VAT" Then
                If BlnVat Then StrBill = StrBill & Aligntext("VAT", 10, 1, False)
                DashEndpos = StrBill.Length
                StrBill = StrBill & vbCrLf & Mid(DashedLine, 1, DashEndpos) & vbCrLf
            Else
                If BlnCP Then StrBill = StrBill & Aligntext("CGST", 10, 1, False)
                If BlnSP Then StrBill = StrBill & Aligntext("SGST", 10, 1, False)
                If BlnIP Then StrBill = StrBill & Aligntext("IGST", 10, 1, False)
                DashEndpos = StrBill.Length
                StrBill = StrBill & vbCrLf & Mid(DashedLine, 1, DashEndpos) & vbCrLf
            End If
            If BillPrnInd > 0 Then
                For Ind = 0 To BillPrnInd - 1
                    StrBill = StrBill & Aligntext(SD(Ind, TaxPct), 8, 0, False) &
                    Aligntext(FormatAmt(SD(Ind, Taxable)), 12, 1, False)
                    If cmbTaxMode.Text = "VAT" Then
                        If BlnVat Then StrBill = StrBill & Aligntext((FormatAmt(SD(Ind, Vat))), 10, 1, False)
                    Else
                        If BlnCP Then StrBill = StrBill & Aligntext((FormatAmt(SD(Ind, CGst))), 10, 1, False)
                        If BlnSP Then StrBill = StrBill & Aligntext((FormatAmt(SD(Ind, SGst))), 10, 1, False)
                        If BlnIP Then StrBill = StrBill & Aligntext((FormatAmt(SD(Ind, IGst))), 10, 1, False)
                    End If
                    StrBill = StrBill & vbCrLf
                Next
            End If

            ' Wraps the block in the same rule above and below. The closing rule has no line break
            ' after it.
            StrBill = Mid(DashedLine, 1, DashEndpos) & vbCrLf & StrBill & Mid(DashedLine, 1, DashEndpos)
            Return StrBill
        Catch ex As Exception
        End Try
    End Function
    Private Sub txtQty_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtQty.Validating
        Try
            ' The check runs only when intnegativeAWB is 1 or 2. It warns but never sets e.Cancel,
            ' so the entry is not blocked.
            If mytrans.intnegativeAWB = 1 Or mytrans.intnegativeAWB = 2 Then
                ' With a fractional stock such as 0.5 and the default qty of 1, qty is lowered to
                ' the stock so the warning below is not raised.
                If Val(lblQoh.Text) < 1 And Val(lblQoh.Text) > 0 And Val(txtQty.Text) = 1 Then
                    txtQty.Text = lblQoh.Text
                End If
                If Val(txtQty.Text) > Val(lblQoh.Text) Then
                    NotifyIcon("Negative Qty", "Actual Qty is " & lblQoh.Text & ". you are trying to enter " & txtQty.Text & ". Kindly Make sure Enough qty is available", 5000)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tlpitem_Paint(sender As Object, e As PaintEventArgs) Handles tlpitem.Paint

    End Sub
    Private Sub txtRefNo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtRefNo.KeyDown
        If mytrans.BlnEnableTracking Then
            If e.KeyCode = Keys.Enter Then

            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads PatternString as four name=value pairs in order: a prefix length to skip, then the
    ''' lengths of the machine number, bill number and date fields in barCode. Example: pattern
    ''' "A=2,B=3,C=4,D=6" with barcode "XX0070042150324" gives machine "007", bill 42 and date field
    ''' "150324", which is day 15, month 03, year 2024.
    ''' </summary>
    Function FillItemsFromSQLInjection(barCode As String, PatternString As String) As Boolean
        On Error GoTo errH
        Dim BlnValid As Boolean = True
        Dim arrComands() As String
        Dim Arr() As String
        '---------------------------variables length
        Dim RecLen, ItemCodeLen, QtyLen, PriceLen As Long
        arrComands = Split(PatternString, ",")
        ' Fewer than four pairs, or a barcode shorter than the four lengths added together, makes
        ' the function return its default False.
        If UBound(arrComands) < 3 Then
            BlnValid = False
            Exit Function
        End If
        Arr = Split(arrComands(0), "=")
        RecLen = Val(Arr(1))
        '---------------------------Machinenumber
        Arr = Split(arrComands(1), "=")
        ItemCodeLen = Val(Arr(1))


        If UBound(arrComands) > 1 Then
            Arr = Split(arrComands(2), "=")
            QtyLen = Val(Arr(1))
        End If
        If UBound(arrComands) > 2 Then
            Arr = Split(arrComands(3), "=")
            PriceLen = Val(Arr(1))
        End If
        If Len(barCode) < Val(RecLen + ItemCodeLen + QtyLen + PriceLen) Then
            BlnValid = False
            Exit Function
        End If
        Dim strMachineNo As String = Mid(barCode, RecLen + 1, ItemCodeLen)
        Dim strBillNo As String = Mid(barCode, RecLen + ItemCodeLen + 1, QtyLen)
        Dim strDate As String = Mid(barCode, RecLen + ItemCodeLen + QtyLen + 1, PriceLen)
        ' The ddmmyy field is rebuilt with a month name between day and year and "20" before the
        ' year, so CDate reads it without relying on day/month order.
        strDate = Mid(strDate, 1, 2) & "/" & myleft(MonthName(Mid(strDate, 3, 2), False), 3) & "/" & "20" & Mid(strDate, 5, 2)
        Dim SSqlcmd As New sqlControl
        ' Joins each log row to its item by PLU number and to the lowest active ItemStockID of
        ' that item. The date is matched on its day, month and year parts, so any time stored in
        ' BillDate is ignored.
        SSqlcmd.Open("SELECT        dbo.JHMA_Logs.ID, dbo.JHMA_Logs.MachineNo, dbo.JHMA_Logs.BillNo, dbo.JHMA_Logs.BillDate, dbo.JHMA_Logs.BarCodeInLabel, dbo.JHMA_Logs.Itemcode, dbo.JHMA_Logs.BarCode, dbo.JHMA_Logs.PluNo, 
                         dbo.JHMA_Logs.Qty, dbo.JHMA_Logs.Price, dbo.JHMA_Logs.Total, dbo.JHMA_Logs.InvNo, dbo.tblItemStock.ItemStockID, dbo.tblItemMaster.ItemID, dbo.tblItemMaster.ItemCode , dbo.tblItemMaster.ItemName, dbo.tblItemMaster.ItemID,tblItemStock.BatchUnique
FROM            dbo.JHMA_Logs INNER JOIN
                         dbo.tblItemMaster ON CAST(dbo.JHMA_Logs.PluNo AS varchar(50)) = dbo.tblItemMaster.PLUNo INNER JOIN
                         dbo.tblItemStock ON dbo.tblItemStock.ItemStockID = (SELECT MIN(s.ItemStockID) FROM dbo.tblItemStock s WHERE s.ItemID = dbo.tblItemMaster.ItemID AND s.ActiveStatus = 1) where MachineNo='" & Replace(strMachineNo, "'", "''") & "' AND BillNo=" & Val(strBillNo) & _
                           " AND day(BillDate)='" & CDate(strDate).Day & "' and Month(BillDate)='" & Month(CDate(strDate)) & "' and Year(BillDate)='" & Year(CDate(strDate)) & "'  ")
        ' Each matching log row becomes one grid line. Qty and rate are placed in the entry boxes
        ' first, because btnFill_Click adds the line from them.
        While Not SSqlcmd.eof
            txtQty.Text = Format(Val(SSqlcmd("Qty")), DCSApp.GBizQty)
            fillItemSub(SSqlcmd("ItemCode"), Val(SSqlcmd("ItemID")), Val(SSqlcmd("ItemStockID")), SSqlcmd("BatchUnique"), True, SSqlcmd("BatchUnique"))
            ' Set after fillItemSub, so the logged price is the rate btnFill_Click sees.
            txtrate.Text = Format(Val(SSqlcmd("price")), DCSApp.GBizAmt)
            txtItemName.Text = rs("ItemName")
            btnFill_Click(Nothing, Nothing)
            SSqlcmd.MoveNext()
        End While



        FillItemsFromSQLInjection = True
        Exit Function
' Any runtime error lands here and exits with the default False.
errH:

        Exit Function
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Resume Next
    End Function
    Private Sub btnExportJson_Click(sender As Object, e As EventArgs) Handles btnExportJson.Click
        ' Builds a clstransactionStockJournal from the voucher id held in txtVchNo.Tag and the
        ' current voucher type and parent voucher type.
        Dim res As New clstransactionStockJournal(Val(txtVchNo.Tag), mytrans.MVchTypeID, mytrans.MParentVchTypeID)
    End Sub
    Private Sub DGVItem_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DGVItem.CellValueChanged
        On Error Resume Next
        ' Only edits made while the grid has focus are committed here.
        If Me.ActiveControl.Name <> DGVItem.Name Then Exit Sub
        Select Case e.ColumnIndex
            ' Columns 7 and 9 commit at once, so the new cell value is stored without waiting for
            ' the cell to lose focus.
            Case 7
                DGVItem.CommitEdit(DataGridViewDataErrorContexts.Commit)
            Case 9
                DGVItem.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Select
    End Sub
    Private Sub DGVItem_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVItem.DataError
        On Error Resume Next
        ' The row and column numbers shown are zero-based grid indices.
        MsgBox("The Value entered in Row " & e.RowIndex & " and column " & e.ColumnIndex & " is not correct format. Please correct it", MsgBoxStyle.Critical)
        ' Cancelling keeps the bad value from being accepted, and setting ThrowException to False
        ' stops the grid from raising its own error.
        e.Cancel = True
        e.ThrowException = False
    End Sub

    Private Sub cmbagent_GiveFeedback(sender As Object, e As GiveFeedbackEventArgs) Handles cmbagent.GiveFeedback

    End Sub
    Private Sub DGVItem_CellStateChanged(sender As Object, e As DataGridViewCellStateChangedEventArgs) Handles DGVItem.CellStateChanged

    End Sub

    Private Sub btnSave_Resize(sender As Object, e As EventArgs) Handles btnSave.Resize

    End Sub

    Private Sub lblMRPValue_Click(sender As Object, e As EventArgs) Handles lblMRPValue.Click

    End Sub
    Private Sub txtQty_GotFocus(sender As Object, e As EventArgs) Handles txtQty.GotFocus
        SetQtySelection()
    End Sub
    Private Sub SetQtySelection()
        Try

            ' Selecting all the text on focus lets a typed number replace the quantity instead of
            ' being added to it.
            txtQty.SelectionStart = 0
            txtQty.SelectionLength = txtQty.Text.Length
        Catch ex As Exception
        End Try
    End Sub
    Private Async Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Awaiting keeps the UI thread free while the save runs.
        Await SaveThisTransaction(False)
    End Sub
End Class
