' Fills the form's item entry fields from a scanned code, first decoding weight and rate from a
' weighing-machine barcode or QR string when the code matches one. A QR code containing the split
' character is handled segment by segment, and each accepted segment is filled and added through
' btnFill_Click. Any other code goes through one fillItemSub lookup, then gets a quantity and an
' amount recalculation. The function returns True when an item is filled and False when the lookup
' fails or an exception is shown.
Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

    Private Function FillItem(ByVal SearchStringItemCode As String, ByVal ItemID As Integer, ByVal Itemstockid As Integer, ByVal BatchCode As String) As Boolean
        Try
            Dim Bc As String = BatchCode
            Dim weight As Double = 0
            Dim Rate As Double = 0
            Dim BdecimalPoints As Long = 1000
            Dim BlnmultiItems As Boolean = False


            Dim BarCodeWeighingMachine As String

            ' The first MWM_IdentifierLen characters mark a weighing-machine barcode when they
            ' occur in StrBarCodeWeighingMachineValue.
            BarCodeWeighingMachine = myleft(BatchCode, MWM_IdentifierLen)

            If mytrans.BLNEnableBarCodeWeighingMachine = False Then
                mytrans.StrBarCodeWeighingMachineValue = ""
                GoTo calookup
            End If
            If myleft(Trim(BatchCode), 2) = myleft("", 2) Then GoTo calookup

            If InStr(mytrans.StrBarCodeWeighingMachineValue, BarCodeWeighingMachine, CompareMethod.Text) > 0 Then
                ' weight and Rate are read back after this call, and a positive weight sets
                ' BlnmultiItems for fillItemSub.
                Bc = getBatchCodeFromWeighingMachine(Trim(BatchCode), weight, Rate, mytrans.StrBarCodeWeighingMachineValue, BdecimalPoints)
                If weight > 0 Then BlnmultiItems = True
                GoTo calookup
            End If

            If mytrans.QRCodeString = "" Then GoTo calookup

            If InStr(BatchCode, mytrans.QRCodeSplitChar) > 0 Then
                Dim splitarray As String() = BatchCode.Split(mytrans.QRCodeSplitChar)
                Dim x As Integer
                ' Index 0 is skipped: "A|B|C" split on "|" processes only "B" and "C".
                For x = 1 To UBound(splitarray)
                    weight = 0 : Rate = 0
                    Bc = getBatchCodeFromWeighingMachine(Trim(splitarray(x)), weight, Rate, Replace(mytrans.QRCodeString, mytrans.QRCodeSplitChar & ",", ""), BdecimalPoints)
                    BlnmultiItems = (weight > 0)
                    ' A segment whose lookup fails is skipped, and the remaining segments still
                    ' run.
                    If fillItemSub(SearchStringItemCode, ItemID, Itemstockid, BatchCode, BlnmultiItems, Bc, False) = False Then Continue For
                    If Rate <> 0 Then txtrate.Text = Rate
                    If weight <> 0 Then txtQty.Text = weight

                    txtItemName.Text = rs("ItemName")

                    btnFill_Click(Nothing, Nothing)
                Next
                FillItem = True
                txtSearch.Focus()
                Exit Function
            End If
calookup:
            If fillItemSub(SearchStringItemCode, ItemID, Itemstockid, BatchCode, BlnmultiItems, Bc, False) = False Then Exit Function

            If mytrans.WM_BlnWeighingMachineEnabled Then
                If MdblWeighingmachineValue > 0 Then
                    txtQty.Text = MdblWeighingmachineValue
                Else
                    txtQty.Text = 1
                    ' A quantity on hand between 0 and 1 replaces the default: "0.25" gives txtQty
                    ' "0.25".
                    If Val(lblQoh.Text) < 1 And Val(lblQoh.Text) > 0 Then
                        If Val(txtQty.Text) = 1 Then txtQty.Text = lblQoh.Text
                    End If
                End If
            Else
                txtQty.Text = 1
                If Val(lblQoh.Text) < 1 And Val(lblQoh.Text) > 0 Then
                    If Val(txtQty.Text) = 1 Then txtQty.Text = lblQoh.Text
                End If
            End If

            txtItemName.Text = rs("ItemName")
            If Rate <> 0 Then txtrate.Text = Rate
            ' A barcode weight overrides whichever quantity was chosen above.
            If weight <> 0 Then txtQty.Text = weight

            FillItem = True

            calcItemAmount()
            Exit Function

        Catch myerror As Exception
            MsgBox(myerror.Message, MsgBoxStyle.Information)
        End Try
        ' Reached only after a caught exception; a failed lookup exits earlier with the default
        ' False.
        Return False
    End Function

End Class
