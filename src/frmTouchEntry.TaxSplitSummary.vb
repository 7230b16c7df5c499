' Builds a fixed-width tax summary grouped by tax rate from the item grid, warns when an entered
' quantity exceeds stock on hand, sends payment-mode choices to one setter, sets up the log file
' path, and prepares the invoice print on a background worker. GetTaxSplitString reads dgvItem
' cells by the column indices declared below. It reads cmbTaxMode to choose between a VAT column
' and separate SGST, CGST and IGST columns. CreateLogFile stores its path in the shared
' LogFileName field. The worker handlers toggle mblnBackGroundWorkCompleted around filling
' PrintForm.
Imports System.IO
Partial Public Class frmTouchEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column indices into dgvItem: tax rate, the tax amount summed in VAT mode, SGST and CGST
    ''' amounts, and the amount used as taxable value for zero-rate rows.
    ''' </summary>
    Private Const ctaxPer As Integer = 18
    Private Const ctax As Integer = 19
    Private Const cSGST As Integer = 21
    Private Const cCGST As Integer = 22
    Private Const cNonTaxable As Integer = 28

    ''' <summary>
    ''' Returns a text block with a rule, a header, a rule, one line per distinct tax rate, and a
    ''' closing rule. Rates appear in the order they first occur in the grid.
    ''' </summary>
    Private Function GetTaxSplitString() As String
        Try
            ' Has rows 0 to RowCount, so there is always room for one bucket per grid row. Slots 0
            ' to 5 hold rate, taxable, SGST, CGST, IGST and VAT, indexed by the Single variables
            ' below. Buckets fill from row 0 upward through lngRowcnt.
            Dim TaxSplit(dgvItem.RowCount, 5) As Object
            Dim ctaxperc As Single = 0
            Dim CtaxableVal As Single = 1
            Dim ctaxCGST As Single = 3
            Dim ctaxSGST As Single = 2
            Dim ctaxIGST As Single = 4
            Dim ctaxVat As Single = 5
            Dim bFound As Boolean
            Dim PrevTotal As Double
            Dim LCntr1 As Integer, lCntr2 As Integer
            Dim lngRowcnt As Long = 0
            Dim Tax2String As String
            Dim StrLengthBefore As Integer, LineIN As String
            Dim blnCGST, blnSGST, blnigst, blnvat As Boolean

            For LCntr1 = 0 To dgvItem.RowCount - 1
                bFound = False
                ' A Nothing tag is replaced with "" so Val has a string to read. Rows whose tag
                ' evaluates to 0, including blank ones, are left out of the summary entirely.
                If dgvItem.Item(CItemName, LCntr1).Tag Is Nothing Then dgvItem.Item(CItemName, LCntr1).Tag = ""
                If Val(dgvItem.Item(CItemName, LCntr1).Tag) = 0 Then
                Else

                    ' The row's tax rate is the grouping key for buckets.
                    PrevTotal = Val(dgvItem.Item(ctaxPer, LCntr1).Value)
                    For lCntr2 = 0 To UBound(TaxSplit) - 1
                        ' A tax column is printed only if at least one included row has a positive
                        ' amount for it, so all-zero columns are dropped from the header and every
                        ' line.
                        If cmbTaxMode.Text = "VAT" Then
                            If Val(dgvItem.Item(ctax, LCntr1).Value) > 0 Then
                                blnvat = True
                            End If
                        Else
                            If Val(dgvItem.Item(cSGST, LCntr1).Tag) > 0 Then
                                blnSGST = True
                            End If
                            If Val(dgvItem.Item(cCGST, LCntr1).Tag) > 0 Then
                                blnCGST = True
                            End If
                            If Val(dgvItem.Item(cIGST, LCntr1).Tag) > 0 Then
                                blnigst = True
                            End If
                        End If
                        ' Unused slots hold Nothing, which equals "" under VB's loose string
                        ' comparison, so they never match. New buckets are made only when no match
                        ' exists, so each rate has at most one bucket.
                        If (TaxSplit(lCntr2, ctaxperc) <> "") And Val(TaxSplit(lCntr2, ctaxperc)) = PrevTotal Then
                            ' Zero-rate rows add the non-taxable column to the taxable total.
                            ' Taxed rows add the ctaxable column.
                            If Val(PrevTotal) = 0 Then
                                TaxSplit(lCntr2, CtaxableVal) = FormatAmt(Val(TaxSplit(lCntr2, CtaxableVal)) + Val(dgvItem.Item(cNonTaxable, LCntr1).Value), "")
                            Else
                                TaxSplit(lCntr2, CtaxableVal) = FormatAmt(Val(TaxSplit(lCntr2, CtaxableVal)) + Val(dgvItem.Item(ctaxable, LCntr1).Value), "")
                            End If
                            If cmbTaxMode.Text = "VAT" Then
                                TaxSplit(lCntr2, ctaxVat) = Val(TaxSplit(lCntr2, ctaxVat)) + (Val(dgvItem.Item(ctax, LCntr1).Value))
                            Else
                                TaxSplit(lCntr2, ctaxSGST) = Val(TaxSplit(lCntr2, ctaxSGST)) + Val(dgvItem.Item(cSGST, LCntr1).Value)
                                TaxSplit(lCntr2, ctaxCGST) = Val(TaxSplit(lCntr2, ctaxCGST)) + Val(dgvItem.Item(cCGST, LCntr1).Value)
                                TaxSplit(lCntr2, ctaxIGST) = Val(TaxSplit(lCntr2, ctaxIGST)) + Val(dgvItem.Item(cIGST, LCntr1).Value)
                            End If
                            bFound = True
                        End If
                    Next
                    ' With no bucket for this rate, the next free slot is started. Rows with a
                    ' blank item name start nothing. Example: rows at 18% with taxable 100 and 50
                    ' and CGST 9 and 4.5 end as one 18 bucket holding 150 and 13.5.
                    If Not bFound Then
                        If dgvItem.Item(CItemName, LCntr1).Value <> "" Then
                            TaxSplit(lngRowcnt, ctaxperc) = FormatAmt(PrevTotal, "")
                            If Val(PrevTotal) = 0 Then
                                TaxSplit(lngRowcnt, CtaxableVal) = FormatAmt(Val(TaxSplit(lngRowcnt, CtaxableVal)) + Val(dgvItem.Item(cNonTaxable, LCntr1).Value), "")
                            Else
                                TaxSplit(lngRowcnt, CtaxableVal) = FormatAmt(Val(TaxSplit(lngRowcnt, CtaxableVal)) + Val(dgvItem.Item(ctaxable, LCntr1).Value), "")
                            End If
                            If cmbTaxMode.Text = "VAT" Then
                                TaxSplit(lngRowcnt, ctaxVat) = FormatAmt(Val(TaxSplit(lngRowcnt, ctaxVat)) + Val(dgvItem.Item(ctax, LCntr1).Value), "")
                            Else
                                TaxSplit(lngRowcnt, ctaxSGST) = FormatAmt(Val(TaxSplit(lngRowcnt, ctaxSGST)) + Val(dgvItem.Item(cSGST, LCntr1).Value), "")
                                TaxSplit(lngRowcnt, ctaxCGST) = FormatAmt(Val(TaxSplit(lngRowcnt, ctaxCGST)) + Val(dgvItem.Item(cCGST, LCntr1).Value), "")
                                TaxSplit(lngRowcnt, ctaxIGST) = FormatAmt(Val(TaxSplit(lngRowcnt, ctaxIGST)) + Val(dgvItem.Item(cIGST, LCntr1).Value), "")
                            End If

                            lngRowcnt += 1
                        End If
                    End If
                End If
            Next
            ' StrLengthBefore is set before either branch, so the final wrap always has a defined
            ' rule length.
            StrLengthBefore = 0
            LineIN = "_________________________________________"
            ' Aligntext takes the text, a width and an alignment flag. Rate uses width 8 and flag
            ' 0, taxable width 12 and tax columns width 10, each with flag 1.
            Tax2String = Aligntext("Tax%", 8, 0) & Aligntext("Taxable", 12, 1)
            If cmbTaxMode.Text = "VAT" Then
                If blnvat Then Tax2String = Tax2String & Aligntext("VAT", 10, 1)
                ' The underline matches the header's length, but Mid limits it to the 41
                ' characters in LineIN.
                StrLengthBefore = Tax2String.Length
                Tax2String = Tax2String & vbCrLf & Mid(LineIN, 1, StrLengthBefore) & vbCrLf
            Else
                If blnCGST Then Tax2String = Tax2String & Aligntext("CGST", 10, 1)
                If blnSGST Then Tax2String = Tax2String & Aligntext("SGST", 10, 1)
                If blnigst Then Tax2String = Tax2String & Aligntext("IGST", 10, 1)
                StrLengthBefore = Tax2String.Length
                Tax2String = Tax2String & vbCrLf & Mid(LineIN, 1, StrLengthBefore) & vbCrLf
            End If

            ' With no qualifying rows, the result is only the rules and header.
            If lngRowcnt > 0 Then

                For LCntr1 = 0 To lngRowcnt - 1
                    Tax2String = Tax2String & Aligntext(TaxSplit(LCntr1, ctaxperc), 8, 0) & Aligntext(FormatAmt(TaxSplit(LCntr1, CtaxableVal)), 12, 1)
                    If cmbTaxMode.Text = "VAT" Then
                        If blnvat Then Tax2String = Tax2String & Aligntext(FormatAmt(TaxSplit(LCntr1, ctaxVat)), 10, 1)
                    Else

                        If blnCGST Then Tax2String = Tax2String & Aligntext(FormatAmt(TaxSplit(LCntr1, ctaxCGST)), 10, 1)
                        If blnSGST Then Tax2String = Tax2String & Aligntext(FormatAmt(TaxSplit(LCntr1, ctaxSGST)), 10, 1)
                        If blnigst Then Tax2String = Tax2String & Aligntext(FormatAmt(TaxSplit(LCntr1, ctaxIGST)), 10, 1)
                    End If
                    Tax2String = Tax2String & vbCrLf
                Next
            End If
            ' Adds the opening rule above the header, and the closing rule after the last row
            ' line.
            Tax2String = Mid(LineIN, 1, StrLengthBefore) & vbCrLf & Tax2String & Mid(LineIN, 1, StrLengthBefore)

            ' If any step throws, the empty Catch leaves the return value as Nothing, not a
            ' partial string.
            GetTaxSplitString = Tax2String
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Shown only when intnegativeAWB is 1 or 2. It is a warning only: e.Cancel is never set, so
    ''' the entered quantity is still accepted.
    ''' </summary>
    Private Sub TXTqTY_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TXTqTY.Validating
        Try
            If mytrans.intnegativeAWB = 1 Or mytrans.intnegativeAWB = 2 Then
                If Val(TXTqTY.Text) > Val(lblQoh.Text) Then
                    NotifyIcon("Negative Qty", "Actual Qty is " & lblQoh.Text & ". you are trying to enter " & TXTqTY.Text & ". Kindly Make sure Enough qty is available", 5000)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Each payment option click sends a fixed mode string to SetMOPToButton, so every payment-mode
    ''' control updates through that one routine.
    ''' </summary>
    Private Sub optCash_Click(sender As Object, e As EventArgs) Handles optCash.Click
        SetMOPToButton("CASH")
    End Sub
    Private Sub optCounter_Click(sender As Object, e As EventArgs) Handles optCounter.Click
        SetMOPToButton("COUNTER")
    End Sub
    Private Sub optMixed_Click(sender As Object, e As EventArgs) Handles optMixed.Click
        SetMOPToButton("MIXED")
    End Sub
    Private Sub OptCredit_Click(sender As Object, e As EventArgs) Handles OptCredit.Click
        SetMOPToButton("CREDIT")
    End Sub
    ''' <summary>
    ''' The combo box passes its displayed text, so its item texts must match the strings the option
    ''' buttons send.
    ''' </summary>
    Private Sub cmbMOP_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMOP.SelectedIndexChanged
        SetMOPToButton(cmbMOP.Text)
    End Sub
    Private Sub btnSave_PaddingChanged(sender As Object, e As EventArgs) Handles btnSave.PaddingChanged

    End Sub
    Private Sub txtNarration_TextChanged(sender As Object, e As EventArgs) Handles txtNarration.TextChanged

    End Sub

    Private Sub dgvItem_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvItem.CellContentClick

    End Sub

    Private Sub frmTouchEntry_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

    End Sub
    ''' <summary>
    ''' Sets the shared LogFileName to the file in the application's startup folder and returns
    ''' whether that file exists afterward.
    ''' </summary>
    Private Function CreateLogFile() As Boolean
        Try
            LogFileName = "SalesTouchEntryLog.txt"
            ' A separator is added only if StartupPath lacks a trailing one. An empty StartupPath
            ' makes Substring throw, which ends in False.
            If Application.StartupPath.Substring(Application.StartupPath.Length - 1, 1) = "\" Then
                LogFileName = Application.StartupPath & LogFileName
            Else
                LogFileName = Application.StartupPath & "\" & LogFileName
            End If
            If File.Exists(LogFileName) Then
                Return True
            End If
            ' File.Create returns an open FileStream. Closing it at once leaves an empty file that
            ' later writers can open.
            System.IO.File.Create(LogFileName).Close()
            If File.Exists(LogFileName) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Sub dgvItem_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvItem.CellValueChanged
        Try
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs on a worker thread. The flag stays False until PrintForm has been assigned and
    ''' RunWorkerCompleted has fired.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        mblnBackGroundWorkCompleted = False
        PrintForm = PrepareInvoicePrint()
    End Sub

    ''' <summary>
    ''' Raised after DoWork ends, including when PrepareInvoicePrint throws, so the flag turns True
    ''' even if PrintForm was never set.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        mblnBackGroundWorkCompleted = True
    End Sub
End Class
