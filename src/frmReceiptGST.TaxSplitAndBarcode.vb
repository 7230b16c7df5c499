' Builds a plain-text tax summary from the item grid, decodes weighing-scale barcodes into an item
' code, weight and amount, and handles several form events. GetTaxSplitString reads DGVItem row by
' row, groups rows by tax rate in a working array, and prints only the tax columns that hold a
' nonzero value somewhere in the grid. cmbTaxMode decides throughout whether the VAT column or the
' three GST columns are read. The closing handler uses mytrans and lblBalance to decide whether
' the form may close, and the remaining handlers open related forms, re-lay out the search panel
' or recalculate amounts.
Partial Public Class frmReceiptGST
    Inherits System.Windows.Forms.Form

    Private Function GetTaxSplitString() As String
        Try
            Dim i As Integer
            ' These are index numbers into the second dimension of arrSplit, slots 0 to 5, not
            ' amounts.
            Dim RATE As Single = 0, TAXABLE As Single = 1, CGST As Single = 2, SGST As Single = 3, IGST As Single = 4, VAT As Single = 5
            ' There is one array row per grid row plus one spare, so every distinct rate can get
            ' its own slot; Count tracks how many slots are filled.
            Dim arrSplit(DGVItem.RowCount, 5) As Object
            Dim blnSGST As Boolean = False, blnCGST As Boolean = False, blnIGST As Boolean = False, blnVAT As Boolean = False
            Dim j As Integer, retrate As Double, exist As Boolean
            Dim Count As Long = 0
            Dim dashcount As Integer
            Dim blankline As String, totalline As String

            ' The loop stops one row before the end, so the last grid row is never read.
            For i = 0 To DGVItem.RowCount - 2
                exist = False
                ' The rate in ctaxPer is the grouping key, so rows with equal rates add into one
                ' summary line.
                retrate = Val(DGVItem.Item(ctaxPer, i).Value.ToString) 'IGST RATE
                ' Every slot is scanned, used or not; empty slots fail the RATE test below and are
                ' passed over.
                For j = 0 To UBound(arrSplit, 1) - 1
                    ' These flags record whether any row has a nonzero tax of each kind, and they
                    ' later decide which columns are printed. The GST flags read the cell Tag,
                    ' while the amounts read the cell Value.
                    If cmbTaxMode.Text = "VAT" Then
                        If Val(DGVItem.Item(ctax, i).Value.ToString) > 0 Then blnVAT = True
                    Else
                        If Val(DGVItem.Item(cSGST, i).Tag.ToString) > 0 Then blnSGST = True
                        If Val(DGVItem.Item(cCGST, i).Tag.ToString) > 0 Then blnCGST = True
                        If Val(DGVItem.Item(cIGST, i).Tag.ToString) > 0 Then blnIGST = True
                    End If

                    ' The stored rate is text from FormatAmt and is turned back into a number with
                    ' Val for the match, so a row at 18 adds into the slot already holding 18.
                    If arrSplit(j, RATE) <> "" And Val(arrSplit(j, RATE)) = retrate Then
                        'TOTALS
                        arrSplit(j, TAXABLE) = Val(arrSplit(j, TAXABLE)) + Val(DGVItem.Item(ctaxable, i).Value.ToString)

                        If cmbTaxMode.Text = "VAT" Then
                            arrSplit(j, VAT) = Val(arrSplit(j, VAT)) + Val(DGVItem.Item(ctax, i).Value.ToString)
                        Else
                            arrSplit(j, CGST) = Val(arrSplit(j, CGST)) + Val(DGVItem.Item(cSGST, i).Value.ToString)
                            arrSplit(j, SGST) = Val(arrSplit(j, SGST)) + Val(DGVItem.Item(cCGST, i).Value.ToString)
                            arrSplit(j, IGST) = Val(arrSplit(j, IGST)) + Val(DGVItem.Item(cIGST, i).Value.ToString)
                        End If
                        ' Marks the row as merged so that no new slot is opened for it below.
                        exist = True
                    End If
                Next

                'ASSIGN RATE AMOUNT TO ARRAY

                If exist = False Then
                    ' Rows with a blank ledger name never open a slot, so they appear in no
                    ' summary line.
                    If DGVItem.Item(CLedgerName, i).Value.ToString <> "" Then
                        arrSplit(Count, RATE) = FormatAmt(retrate, "")
                        arrSplit(Count, TAXABLE) = FormatAmt(Val(arrSplit(Count, TAXABLE)) + Val(DGVItem.Item(ctaxable, i).Value.ToString), "")

                        If cmbTaxMode.Text = "VAT" Then
                            arrSplit(Count, VAT) = FormatAmt(Val(arrSplit(Count, VAT)) + Val(DGVItem.Item(ctax, i).Value.ToString), "")
                        Else
                            arrSplit(Count, CGST) = FormatAmt(Val(arrSplit(Count, CGST)) + Val(DGVItem.Item(cSGST, i).Value.ToString), "")
                            arrSplit(Count, SGST) = FormatAmt(Val(arrSplit(Count, SGST)) + Val(DGVItem.Item(cCGST, i).Value.ToString), "")
                            arrSplit(Count, IGST) = FormatAmt(Val(arrSplit(Count, IGST)) + Val(DGVItem.Item(cIGST, i).Value.ToString), "")
                        End If
                        ' The next new rate goes into the next free slot.
                        Count = Count + 1
                    End If
                End If
            Next
            dashcount = 0
            blankline = "   ________________________________"
            ' The header always starts with the rate and taxable columns; tax columns are added
            ' after it only when their flag is set.
            totalline = Aligntext("Tax%", 8, 1, False) & Aligntext("Taxable", 10, 2, False)
            'Creating a Heading Row
            If cmbTaxMode.Text = "VAT" Then
                If blnVAT = True Then totalline = totalline & Aligntext("VAT", 8, 2, False)
                ' The header width sets how much of blankline is used as the underline, so the
                ' rule matches the header and can be no longer than blankline.
                dashcount = totalline.Length
                totalline = totalline & vbNewLine & Mid(blankline, 1, dashcount) & vbNewLine
            Else
                If blnCGST = True Then totalline = totalline & Aligntext("CGST", 6, 2, False)
                If blnSGST = True Then totalline = totalline & Aligntext("SGST", 7, 2, False)
                If blnIGST = True Then totalline = totalline & Aligntext("IGST", 8, 2, False)
                dashcount = totalline.Length
                totalline = totalline & vbNewLine & Mid(blankline, 1, dashcount) & vbNewLine
            End If

            If Count > 0 Then
                For j = 0 To Count - 1
                    ' Each summary line repeats the header layout: the rate, the taxable total,
                    ' then the tax totals chosen by the same flags.
                    totalline = totalline & Aligntext(arrSplit(j, RATE), 8, 1, False) & Aligntext(FormatAmt(arrSplit(j, TAXABLE), ""), 10, 2, False)
                    If cmbTaxMode.Text = "VAT" Then
                        If blnVAT = True Then totalline = totalline & Aligntext(FormatAmt(arrSplit(j, VAT), ""), 10, 2, False)
                    Else
                        If blnCGST = True Then totalline = totalline & Aligntext(FormatAmt(arrSplit(j, SGST), ""), 7, 2, False)
                        If blnSGST = True Then totalline = totalline & Aligntext(FormatAmt(arrSplit(j, CGST), ""), 7, 2, False)
                        If blnIGST = True Then totalline = totalline & Aligntext(FormatAmt(arrSplit(j, IGST), ""), 10, 2, False)
                    End If
                    totalline = totalline & vbNewLine
                Next
            End If
            ' The finished table is framed by the same rule line above and below.
            totalline = Mid(blankline, 1, dashcount) & vbNewLine & totalline & Mid(blankline, 1, dashcount)

            GetTaxSplitString = totalline
        Catch ex As Exception
            ' After an error the function returns Nothing, because no result was assigned.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Function

    Private Sub txtLedgerName_Click(sender As Object, e As EventArgs) Handles txtLedgerName.Click
        ' Opens the item master with the code held in txtLedgerName.Tag.
        LoadForm("ITEMMASTER", True, (Val(txtLedgerName.Tag)), False, 0, 0, False, False, Nothing, False, Nothing, "")
    End Sub
    Private Sub BTNrEFRESHsUBWINDOW_Click(sender As Object, e As EventArgs) Handles BTNrEFRESHsUBWINDOW.Click
        ' The subwindow is rebound before the notification is shown.
        BindSubwindow()
        Dim NSubwindow As New notifier
        NSubwindow.shownotification("ItemSubwindow", "Please enter username. Admin is default user name admin is default password")
    End Sub
    ''' <summary>
    ''' Handling DataError stops the grid's own error dialog. Bad input in a Double column is
    ''' dropped silently, and other columns show a notification.
    ''' </summary>
    Private Sub DGVItem_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGVItem.DataError
        If DGVItem.Columns(e.ColumnIndex).ValueType.ToString = "System.Double" Then
        Else
            Dim Ntransaction As New notifier
            Ntransaction.shownotification("Transaction", "Enter Correct Data")
        End If
    End Sub

    ''' <summary>
    ''' The pattern has at least four comma-separated parts: two prefixes joined by "/", then three
    ''' "name=length" parts giving the lengths of the batch code, weight and amount fields. With
    ''' pattern "21/22,a=5,b=5,c=5", factor 1000 and barcode "21123450123400099", it returns "12345"
    ''' with weight 1.234 and amount 99.
    ''' </summary>
    Public Function getBatchCodeFromWeighingMachine(ByVal batchcode As String, ByRef retWeight As Double, ByRef retAmount As Double, mStrbarCodePattern As String, MDBlFactor As Double) As String
        On Error GoTo err_

        Dim lngItemCodeLen As Long
        Dim bytSWeightLen As Long, bytSAmountLen As Long
        Dim bytEAmountLen As Long
        Dim strScaleCode As String
        Dim strBatchCode As String, strWeight As String, strAmount As String
        Dim strPattern() As String
        Dim stSplit() As String
        Dim stLength() As String

        strPattern = Split(mStrbarCodePattern, ",")
        ' With fewer than four parts, the 0 becomes the string "0", and the ByRef outputs are left
        ' unchanged.
        If UBound(strPattern) < 3 Then
            getBatchCodeFromWeighingMachine = 0
            Exit Function
        End If
        ' The prefix length is taken from the first prefix, so both prefixes are expected to be
        ' the same length.
        If InStr(1, strPattern(0), "/", CompareMethod.Text) > 0 Then
            stSplit = Split(strPattern(0), "/")
            lngItemCodeLen = Len(stSplit(0))
        Else
            MsgBox("Old Weighing machine format detected. please change to new with qty Field also", MsgBoxStyle.Critical)
            lngItemCodeLen = Len(strPattern(0))
        End If

        stLength = Split(strPattern(1), "=")
        bytSWeightLen = Val(stLength(1))

        If UBound(strPattern) > 1 Then
            stLength = Split(strPattern(2), "=")
            bytSAmountLen = Val(stLength(1))
        End If

        If UBound(strPattern) > 2 Then
            stLength = Split(strPattern(3), "=")
            bytEAmountLen = Val(stLength(1))
        End If


        ' A barcode that starts with neither prefix, compared without regard to case, is returned
        ' as it is, and the weight and amount are not set.
        If UCase(stSplit(0)) <> UCase(myleft(batchcode, lngItemCodeLen)) And UCase(stSplit(1)) <> UCase(myleft(batchcode, lngItemCodeLen)) Then
            getBatchCodeFromWeighingMachine = batchcode
            Exit Function
        End If

        strScaleCode = UCase(myleft(batchcode, lngItemCodeLen))
        strBatchCode = Mid(batchcode, lngItemCodeLen + 1, bytSWeightLen)
        Dim BytweightBeforeQty As Boolean = False

        ' The second prefix means the weight field is used as it stands; the first means it is
        ' divided by the factor.
        If strScaleCode = stSplit(1) Then
            BytweightBeforeQty = True
        End If

        ' A zero factor becomes 1000, so the division below never divides by zero.
        If MDBlFactor = 0 Then MDBlFactor = 1000

        strWeight = Mid(batchcode, lngItemCodeLen + bytSWeightLen + 1, bytSAmountLen)
        If BytweightBeforeQty Then
            strWeight = Val(strWeight)
        Else
            strWeight = Val(strWeight) / MDBlFactor
        End If

        strAmount = Mid(batchcode, lngItemCodeLen + bytSWeightLen + bytSAmountLen + 1, bytEAmountLen)

        getBatchCodeFromWeighingMachine = strBatchCode
        retWeight = Val(strWeight)
        retAmount = Val(strAmount)
        Exit Function
err_:
        ' After an error the return value keeps its default, and only fields assigned before the
        ' error are set.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Exit Function
        Resume
    End Function

    Private Sub frmReceiptGST_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' When this option is on, any row with a positive ledger code in its Tag blocks the
            ' close.
            If mytrans.blnDontCloseSalesWithItems Then
                Dim i As Integer
                For i = 0 To DGVItem.RowCount - 1
                    If Val(DGVItem.Item(CLedgerCode, i).Tag) > 0 Then
                        MsgBox("You are not able to close the window. Permission denied to close the window", MsgBoxStyle.Critical)
                        e.Cancel = True
                        Exit Sub
                    End If
                Next
            End If

            ' A positive balance asks for confirmation; a zero or negative balance closes without
            ' a prompt.
            If Val(lblBalance.Text) > 0 Then
                If MsgBox("You Are About To Close The Window.Are You Sure?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    Me.Dispose()
                Else
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub frmReceiptGST_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Try
            ' The search panel sits 150 pixels below the height of the layout's second row and
            ' fills the rest of the form, with margins.
            panelsearch.Top = Val(tlpmaintable.RowStyles(1).Height) + 150
            panelsearch.Width = Me.Width - 30
            panelsearch.Height = Me.Height - Val(tlpmaintable.RowStyles(1).Height) - 180
            panelsearch.Left = 10
        Catch ex As Exception

        End Try


    End Sub
    Private Sub btnCloseprintSettings_Click(sender As Object, e As EventArgs) Handles btnCloseprintSettings.Click
        panelPrintSettings.Visible = False
    End Sub
    Private Sub txtQty_TextChanged(sender As Object, e As EventArgs) Handles txtQty.TextChanged
        On Error Resume Next
        ' Recalculates on every keystroke; errors are ignored so that partial input does not
        ' interrupt typing.
        calcItemAmount()
    End Sub

    Private Sub btnItemEdit_Click(sender As Object, e As EventArgs) Handles btnItemEdit.Click
        Try
            If Val(dgvSubMenu.Rows.Count.ToString) < 1 Then Exit Sub
            If dgvSubMenu.CurrentRow.Cells(1).Value.ToString Is Nothing Then Exit Sub
            ' The code comes from the first cell of the first selected row, and any error, such as
            ' having no selection, is swallowed.
            Dim lngitmcode As Long = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
            LoadForm("LEDGER", True, lngitmcode, False, 0, 0, False, False, Nothing, False, Nothing, "")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnAccounts_Click(sender As Object, e As EventArgs) Handles btnAccounts.Click
        ' The work is passed on entirely to AccountsPosting.
        AccountsPosting()
    End Sub
End Class
