' Saves the transaction currently on the form and then resets the form for the next entry.
' SaveThisTransaction can first switch the transaction settings to import mode. It then validates
' the entry and disables the form while SaveToDatabase runs. On success it sends an SMS if
' enabled, updates the pole display, and clears and reloads the window. It then brings forward the
' preview that matches the selected print scheme. It returns an empty string on success, or a
' prefix and voucher-number description on failure.
#Region " Imports "

Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Data.SqlClient

#End Region

Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form

    Public Async Function SaveThisTransaction(Optional ByVal blnForImportOnly As Boolean = False) As Task(Of String)
        Try
            ' Import mode turns off immediate printing, preview, automatic SMS and cash-desk
            ' handling, so each imported record saves without those follow-up actions.
            If blnForImportOnly = True Then
                Me.mytrans.BLNPRINTIMMEDIATELY = False
                Me.mytrans.BLNSHOWPREVIEW = False
                Me.mytrans.blnAutoSendSMS = False
                Me.mytrans.BLNCASHDESK = False
                Me.mytrans.BLNImportOnly = True
            End If
            ' A failed validation returns the voucher identifier without saving. An exception in
            ' this block is caught and ignored, and control continues to the save.
            If ValidateForSave(False) = False Then
                Return "Prefix : " & txtvchnoPrefix.Text & "; VchNo : " & txtVchNo.Text
            End If
        Catch ex As Exception
        End Try
        Try
            frmExplorer.Cursor = Cursors.AppStarting
            ' The form is disabled and messages are pumped so the user cannot edit fields while
            ' the awaited save runs.
            Me.Enabled = False
            Application.DoEvents()

            Dim blnstatus As Boolean = Await SaveToDatabase(blnForImportOnly)
            Me.Enabled = True
            frmExplorer.Cursor = Cursors.Default
            Me.Focus()
            Application.DoEvents()
            If blnstatus Then
                If Me.mytrans.blnAutoSendSMS Then
                    btnSMS_Click(Nothing, Nothing)
                End If
                WriteToPoleDisplay("Inv# " & txtvchnoPrefix.Text + txtVchNo.Text, lblBalance.Text)
                ' clearControl and then LoadWindow reset the form for a fresh voucher of the same
                ' type.
                Me.clearControl()
                If Me.BlnrefreshItemSearchWindow Then
                    BindSubwindow()
                End If
                Me.LoadWindow(MVchType, False, -1, "", False, MVchTypeID, MParentVchTypeID, -1, False)
                If txtVchNo.Enabled = True And txtVchNo.Visible = True Then
                    txtVchNo.Focus()
                End If
            End If
            ' The scheme value picks the preview. A value of 0 focuses rd or rv, and 1 does
            ' nothing. Values 2 and 3 bring PD or Wp forward only when preview is enabled, and
            ' otherwise hide it.
            If Val(cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex)) = 0 Then
                If rd.Visible Then
                    rd.Focus()
                    rd.BringToFront()
                ElseIf rv.Visible Then
                    rv.Focus()
                    rv.BringToFront()
                End If

            ElseIf Val(cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex)) = 1 Then

            ElseIf Val(cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex)) = 2 Then
                If Me.mytrans.BLNSHOWPREVIEW Then
                    PD.Focus()
                    PD.BringToFront()
                Else
                    PD.Hide()
                End If
            ElseIf Val(cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex)) = 3 Then
                If Me.mytrans.BLNSHOWPREVIEW Then
                    Wp.Focus()
                    Wp.BringToFront()
                Else
                    Wp.Hide()
                End If
            End If
            If blnstatus Then Return ""
            ' On failure the form was not cleared, so these fields still hold the voucher that
            ' failed to save.
            Return "Prefix : " & txtvchnoPrefix.Text & "; VchNo : " & txtVchNo.Text
        Catch ex As Exception
            Me.Enabled = True
            frmExplorer.Cursor = Cursors.Default
            MsgBox(ex.Message & "Save_Click", MsgBoxStyle.Information)
            ' Reading the text boxes is itself guarded, so an error there still returns a fallback
            ' message.
            Try
                Return "Prefix : " & txtvchnoPrefix.Text.ToString & "; VchNo : " & txtVchNo.Text.ToString
            Catch ex1 As Exception
                Return "Un identifiable error"
            End Try
        End Try

    End Function
End Class
