' Closes the item form, asking for confirmation only when an item code has been entered, and shows
' any error in a message box.
Imports ThoughtWorks.QRCode.Codec

Partial Public Class frmItemMaster
    Inherits System.Windows.Forms.Form

#Region "Events"

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Try
            ' A blank or all-space code closes at once; answering No keeps the form open.
            If Trim(txtItemCode.Text.ToString) <> "" Then
                If MsgBox("You Are About To Close The Window.Are You Sure?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then Me.Close()
            Else
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

#End Region

End Class
