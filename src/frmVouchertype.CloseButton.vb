' Closes the form from its close button, asking for a Yes/No confirmation only when the voucher
' type box holds text; any exception's message appears in a dialog titled with the product name
' setting.
Option Explicit On

Partial Public Class frmVouchertype
    Inherits System.Windows.Forms.Form

#Region "CLOSE BUTTON"
    Private Sub BtnClose_Click(sender As System.Object, e As System.EventArgs) Handles BtnClose.Click
        Try
            ' Text made only of spaces trims to empty, so the form closes without asking.
            If Trim(txtVchType.Text.ToString) <> "" Then
                If MsgBox("You Are About To Close The Window.Are You Sure?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Me.Close()
                End If
            Else
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
#End Region

End Class
