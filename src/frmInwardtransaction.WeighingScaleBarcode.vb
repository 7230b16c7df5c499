' Reads weight and rate out of weighing-scale barcodes and rebuilds accounting vouchers for a
' voucher type. The barcode parser takes a comma-separated pattern whose first entry holds the
' identifier prefixes and whose next three entries are "name=length" widths for consecutive
' fixed-width fields. It stores the identifier length in MWM_IdentifierLen, which the slicing here
' also reads. ResaveVouchers loads each active invoice into this form, recalculates it, writes its
' tax total back and calls AccountsPosting.
Imports PJLControls

Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Example: pattern "AB/CD,q=5,r=5,m=4" and barcode "AB12345006007890" return "12345", with
    ''' retWeight 600 and retrate 7890. With prefix "CD" instead, retWeight is 600/1000 = 0.6. On a
    ''' runtime error the handler shows the message and the result stays unassigned.
    ''' </summary>
    Public Function getBatchCodeFromWeighingMachine(ByVal batchcode As String, ByRef retWeight As Double, ByRef retrate As Double, ByVal mStrbarCodePattern As String, ByVal MDBlFactor As Double) As String

        On Error GoTo L0

        Dim arrs() As String
        Dim intQtyPos As Long
        Dim intRatePos As Long
        Dim intMatCodePos As Long
        Dim SplitStr() As String
        arrs = Split(mStrbarCodePattern, ",")
        ' Fewer than four pattern entries returns "0", and the ByRef outputs are left unchanged.
        If UBound(arrs) < 3 Then
            getBatchCodeFromWeighingMachine = 0
            Exit Function
        Else
            Dim SPlitMatCode() As String
            Dim strLen As String
            ' With "/", the prefix before it marks barcodes whose weight is used as read, and the
            ' prefix after it marks weights divided by MDBlFactor. Both prefixes are expected to
            ' have the same length.
            If InStr(1, arrs(0), "/") > 0 Then
                SPlitMatCode = Split(arrs(0), "/")
                strLen = Len(SPlitMatCode(0))
                MWM_IdentifierLen = strLen

            Else
                ' Without "/", the whole first entry is treated as the only identifier.
                MsgBox("Old Weighing machine format detected. please change to new with qty Field also", MsgBoxStyle.Critical)
                SPlitMatCode = New String() {arrs(0), ""}
                strLen = Len(arrs(0))
                MWM_IdentifierLen = strLen
            End If


            SplitStr = Split(arrs(1), "=")

            intQtyPos = Val(SplitStr(1))

            If UBound(arrs) > 1 Then
                SplitStr = Split(arrs(2), "=")
                intRatePos = Val(SplitStr(1))
            End If
            If UBound(arrs) > 2 Then
                SplitStr = Split(arrs(3), "=")
                intMatCodePos = Val(SplitStr(1))
            End If

            ' A barcode with neither prefix is returned unchanged, so ordinary batch codes pass
            ' straight through.
            If UCase(SPlitMatCode(0)) = UCase(myleft(batchcode, strLen)) Or UCase(SPlitMatCode(1)) = UCase(myleft(batchcode, strLen)) Then

            Else
                getBatchCodeFromWeighingMachine = batchcode
                Exit Function
            End If

            Dim tmpstring As String
            Dim mat, Qty As String
            Dim BIsKG As Boolean
            mat = UCase(myleft(batchcode, MWM_IdentifierLen))
            ' Fields are read one after another after the identifier. Each one starts where the
            ' previous width ends.
            Qty = Mid(batchcode, MWM_IdentifierLen + 1, intQtyPos)
            BIsKG = False
            If mat = SPlitMatCode(0) Then
                BIsKG = True
            End If
            ' A factor of zero falls back to 1000.
            If MDBlFactor = 0 Then
                MDBlFactor = 1000
            End If
            tmpstring = Mid(batchcode, MWM_IdentifierLen + intQtyPos + 1, intRatePos)
            If BIsKG Then
                tmpstring = Val(tmpstring)
            Else
                tmpstring = Val(tmpstring) / MDBlFactor
            End If
            Dim tmprate As String
            tmprate = Mid(batchcode, MWM_IdentifierLen + intQtyPos + intRatePos + 1, intMatCodePos)
            getBatchCodeFromWeighingMachine = Qty
            retWeight = CDbl(tmpstring)
            retrate = Val(tmprate)
        End If
        Exit Function
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Exit Function
        Resume

    End Function

    Private Sub DGVBatch_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DGVBatch.MouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then

                ' A left click on the grid hides the batch popup.
                batchDisplay.Visible = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub btnAccounts_Click(sender As Object, e As EventArgs) Handles btnAccounts.Click
        Try
            AccountsPosting()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Public Sub ResaveVouchers(VchtypeID As Long, ParentVchTypeID As Long)
        Try
            Dim dtc As New sqlControl
            Dim dtc1 As New sqlControl
            Dim dtc2 As New sqlControl
            ' SetWindow runs with the parent type before any query that uses StrMastertableName.
            SetWindow(ParentVchTypeID)
            dtc.Open("Select *  from " & StrMastertableName & " where CANCeLLED =1 AND BLNHOLD=0 AND VchTypeID=" & VchtypeID)

            frmProgress.Show()
            ' For cancelled invoices that are not on hold, their tblvoucher rows for this type are
            ' deleted and nothing is reposted.
            While Not dtc.eof()

                dtc2.Execute("Delete from tblvoucher where refid=" & Val(dtc("INvID")) & " and vchtypeID=" & VchtypeID)
                dtc.MoveNext()
            End While
            dtc.Open("Select *  from " & StrMastertableName & " where CANCeLLED =0 AND BLNHOLD=0 AND VchTypeID=" & VchtypeID)
            frmProgress.Show()
            While Not dtc.eof()
                ' Each active invoice is loaded into this form. The grid, totals and txtVchNo.Tag
                ' then refer to it for the next steps.
                LoadWindow("", True, dtc("INvID"), , True, VchtypeID, ParentVchTypeID)
                CALCTOTAL()
                Me.Focus()
                ' Old voucher rows are removed before AccountsPosting is called for this invoice.
                dtc1.Execute("Delete from tblvoucher where refid=" & Val(dtc("INvID")) & " and vchtypeID=" & VchtypeID)
                ' The tax total from the recalculated grid is written back to the master row.
                dtc1.Execute("update " & StrMastertableName & " set TaxAmt=" & Val(dgv.GetValue(indx.pTaxAmount).ToString) & "  where InvID=" & Val(txtVchNo.Tag.ToString))
                AccountsPosting()
                frmProgress.lblStatus.Text = dtc.Item("inVnO")
                frmProgress.changeprgValue(0)
                dtc.MoveNext()
            End While
            frmProgress.Close()
            MsgBox("Finished. ", MsgBoxStyle.OkOnly)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

End Class
