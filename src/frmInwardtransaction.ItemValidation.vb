' Checks item entries on the inward transaction form. Grid format errors are reported to the user
' and not thrown. When mytrans.intnegativeAWB is 1 or 2, quantities are compared with the on-hand
' figure in lblQoh.
Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

    Private Sub DGVItem_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGVItem.DataError
        Try
            MsgBox("the Value entered is not correct format. please correct it", MsgBoxStyle.Critical)
            e.Cancel = True
            ' Setting ThrowException to False stops the grid from raising its own exception after
            ' the message box.
            e.ThrowException = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub txtQty_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtQty.Validating
        Try
            If (mytrans.intnegativeAWB = 1) Or (mytrans.intnegativeAWB = 2) Then
                ' If on-hand is a fraction such as 0.5, a typed 1 becomes 0.5.
                If Val(lblQoh.Text) < 1 And Val(lblQoh.Text) > 0 Then
                    If (Val(txtQty.Text) = 1) Then txtQty.Text = lblQoh.Text

                End If
                ' This only shows a five-second warning and does not cancel validation, so a
                ' larger quantity is kept.
                If Val(txtQty.Text) > Val(lblQoh.Text) Then
                    Call NotifyIcon("Negative Qty", "Actual Qty is " & lblQoh.Text & _
                                    ". you are trying to enter " & txtQty.Text & ". Kindly Make sure Enough qty is available", 5000)
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub
End Class
