' Turns a scanned code into an item line on the transaction form. A code starting with the
' configured split marker goes whole to FillItemsFromSQLInjection. A code whose leading characters
' appear in the weighing-machine barcode pattern is parsed by getBatchCodeFromWeighingMachine for
' batch code, quantity and price. A QR code holding the split character is cut into segments, and
' each segment is looked up and posted through btnFill_Click. Otherwise fillItemSub looks up the
' item, then quantity, rate and name are set from the barcode, the scale or a default of 1 before
' calcItemAmount.
Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form

    Private Function FillItem(SearchStringItemCode As String, ItemID As Integer, Itemstockid As Integer, BatchCode As String, Optional ByRef BlnSQLinjectionDone As Boolean = False) As Boolean
        Try
            Dim scanedBatchCode As String = BatchCode 'if normal scanning
            Dim tempQty As Double = 0
            Dim tempRate As Double = 0
            Dim tempPrice As Double = 0
            Dim qtyDividingFactor As Long = 1000
            Dim IsWeighingQtyFromBarcode As Boolean = False
            Dim WMIdentifierTemp As String = myleft(BatchCode, MWM_IdentifierLen)

            ' With the feature off, the pattern is emptied, so the InStr test below returns 0 and
            ' no code is treated as a weighing barcode.
            If mytrans.BLNEnableBarCodeWeighingMachine = False Then
                mytrans.StrBarCodeWeighingMachineValue = ""
            Else
            End If
            ' And does not short-circuit, so a Nothing marker would throw on .Length; turning it
            ' into "" makes that operand False instead.
            If mytrans.InvSqlInjectionSplitChar Is Nothing Then mytrans.InvSqlInjectionSplitChar = ""
            If myleft(Trim(BatchCode), 2) = mytrans.InvSqlInjectionSplitChar And mytrans.InvSqlInjectionSplitChar.Length > 0 And BatchCode.Length > 0 Then
                If FillItemsFromSQLInjection(Trim(BatchCode), mytrans.InvSqlInjectionCodeString) Then
                    ' The ByRef flag tells the caller the scan was fully handled.
                    BlnSQLinjectionDone = True
                    Return True
                Else
                    Return False
                End If
            End If

            If InStr(mytrans.StrBarCodeWeighingMachineValue, WMIdentifierTemp, CompareMethod.Text) > 0 Then
                scanedBatchCode = getBatchCodeFromWeighingMachine(Trim(BatchCode), tempQty, tempPrice, mytrans.StrBarCodeWeighingMachineValue, qtyDividingFactor, tempRate)
                ' The quantity counts as barcode-supplied only when the parse gave a positive
                ' value.
                If tempQty > 0 Then IsWeighingQtyFromBarcode = True

            ElseIf mytrans.QRCodeString <> "" Then
                If InStr(BatchCode, mytrans.QRCodeSplitChar) > 0 Then
                    Dim b() As String = BatchCode.Split(mytrans.QRCodeSplitChar)
                    Dim k As Integer = 0
                    ' Segment 0, the text before the first split character, is skipped; for
                    ' "X|A|B" with "|" as the split character, only A and B are filled.
                    For k = 1 To UBound(b)
                        If b(k) <> "" Then
                            tempQty = 0 : tempPrice = 0

                            ' The split character and its comma are removed from the QR pattern
                            ' before each segment is parsed.
                            scanedBatchCode = getBatchCodeFromWeighingMachine(Trim(b(k)), tempQty, tempPrice, Replace(mytrans.QRCodeString, mytrans.QRCodeSplitChar & ",", ""), qtyDividingFactor, tempRate)
                            IsWeighingQtyFromBarcode = (tempQty > 0)
                            ' A failed lookup or an empty recordset skips only this segment.
                            If fillItemSub(SearchStringItemCode, ItemID, Itemstockid, BatchCode, IsWeighingQtyFromBarcode, scanedBatchCode) = False OrElse rs.eof Then Continue For
                            If tempPrice <> 0 Then txtrate.Text = tempPrice + tempRate
                            If tempQty <> 0 Then txtQty.Text = tempQty
                            txtItemName.Text = rs("ItemName")
                            ' Each segment is posted as its own line before the next one
                            ' overwrites the fields.
                            btnFill_Click(Nothing, Nothing)
                        End If
                    Next

                    ' Returns True even when every segment was skipped; DoEvents lets pending UI
                    ' messages run before the search box is re-enabled and focused.
                    FillItem = True
                    Application.DoEvents()
                    txtSearch.Enabled = True
                    Application.DoEvents()
                    txtSearch.Focus()
                    Application.DoEvents()
                    Exit Function
                End If

            End If

            ' A failed lookup leaves the function's default result of False.
            If fillItemSub(SearchStringItemCode, ItemID, Itemstockid, BatchCode, IsWeighingQtyFromBarcode, scanedBatchCode) = False Then Exit Function

            ' A positive scale reading sets the quantity, otherwise 1 is used; a barcode quantity
            ' overrides both below.
            If mytrans.WM_BlnWeighingMachineEnabled = True Then
                If MdblWeighingmachineValue > 0 Then
                    txtQty.Text = MdblWeighingmachineValue
                Else
                    txtQty.Text = 1
                    SetQtySelection()
                End If
            Else
                txtQty.Text = 1
                SetQtySelection()
            End If
            txtItemName.Text = rs("ItemName")


            ' The price carries the whole part and the rate the decimals, so price 12 with rate 0.05
            ' gives 12.05; this applies only when the barcode gave a nonzero price.
            If tempPrice <> 0 Then txtrate.Text = tempPrice + tempRate
            If tempQty <> 0 Then txtQty.Text = tempQty

            FillItem = True
            ' Runs last so the amount uses the final quantity and rate.
            calcItemAmount()
        Catch ex As Exception
            ' The message gets "FillItem" appended, and the scan reports failure.
            MsgBox(ex.Message + "FillItem", MsgBoxStyle.Information)
            Return False
        End Try
    End Function

End Class
