' Saves the voucher being entered on this touch entry form and then prepares the window for what
' comes next. The save button and any caller go through SaveThisTransaction. It blocks the form,
' awaits SaveToDatabase with Hold, and then does one of two things. If another form opened this
' one, it passes the voucher details back and closes. Otherwise it clears and reloads the window
' for a new voucher. It then handles the print output for the selected print scheme and disposes
' the report objects.
Imports System.Data.SqlClient
Imports Newtonsoft.Json.JsonConvert
Imports Newtonsoft.Json
Imports System.Drawing.Imaging
Imports Microsoft.Reporting.WinForms
Imports ThoughtWorks.QRCode.Codec
Imports ThoughtWorks.QRCode.Codec.Data
Imports System.Math

Partial Public Class frmTouchEntry
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The returned string is discarded here; failures have already been logged and shown in a
    ''' message box by SaveThisTransaction itself.
    ''' </summary>
    Private Async Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim strResult As String = Await SaveThisTransaction()
    End Sub


    ''' <summary>
    ''' Returns "" only after a successful save that stays in this window. Every other path returns
    ''' the voucher text: handing back to a passed form, a False result from SaveToDatabase, or a
    ''' caught exception. For example, prefix "S" and number "12" give "Prefix : S; VchNo : 12".
    ''' </summary>
    Public Async Function SaveThisTransaction(Optional blnForImportOnly As Boolean = False) As Task(Of String)
        Dim err As Exception
        Try
            ' Import mode switches off immediate printing, preview, automatic SMS and cash desk on
            ' mytrans before the save, so SaveToDatabase runs with them off; nothing here turns
            ' them back on.
            If blnForImportOnly Then
                mytrans.BLNPRINTIMMEDIATELY = False
                mytrans.BLNSHOWPREVIEW = False
                mytrans.blnAutoSendSMS = False
                mytrans.BLNCASHDESK = False
                mytrans.BLNImportOnly = True
            End If
            ' The form stays visible but disabled while the save is awaited, so no second click or
            ' edit can start another save; DoEvents repaints it before the await.
            Me.Enabled = False
            Me.Visible = True
            Me.BringToFront()
            Application.DoEvents()


            Await AddLog("Saving details to table", False)
            Dim blnResult As Boolean = Await SaveToDatabase(Hold)
            Await AddLog("Saved all details to table", False)
            ' The form is re-enabled whatever blnResult is.
            Me.Enabled = True
            Me.Visible = True
            Me.Focus()
            Application.DoEvents()
            If blnResult Then

                ' The voucher number, the ID held in txtVchNo.Tag and the balance read with Val
                ' are copied into myMIgrationdata before clearControl empties the controls.
                If frmPassedForm Is Nothing = False Then
                    myMIgrationdata.SalesReturnVchNo = txtvchnoPrefix.Text & txtVchNo.Text
                    myMIgrationdata.SalesReturnVchID = txtVchNo.Tag
                    myMIgrationdata.SalesReturnAmount = Val(lblBalance.Text)

                    clearControl()
                    Me.Hide()
                    frmPassedForm.Show()
                    frmPassedForm.Focus()
                    Me.Close()
                    Return "Prefix : " & txtvchnoPrefix.Text & "; VchNo : " & txtVchNo.Text
                Else
                    Await AddLog("Clear all controls", False)
                    clearControl()
                    Await AddLog("Refresh sub window", False)
                    If BlnrefreshItemSearchWindow Then BindSubwindow()
                    Await AddLog("Load window", False)
                    ' Reloads the window with the current voucher type IDs so the next voucher
                    ' starts from a fresh state.
                    LoadWindow(MVchType, False, -1, "", False, MVchTypeID, MParentVchTypeID, -1, False)
                    mytrans.BlnEditMode = False
                    mytrans.BlnEditMode = False

                    If txtVchNo.Enabled = True And txtVchNo.Visible = True Then txtVchNo.Focus()
                End If


                ' The selected print scheme's item data decides the output handling. Scheme 0
                ' brings whichever of rd or rv is visible to the front. Scheme 1 does nothing.
                ' Schemes 2 and 3 focus PD or Wp when a preview is wanted.
                If cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex) = 0 Then
                    If rd.Visible Then
                        Await AddLog("Focus to rd", False)
                        rd.Focus()
                        rd.BringToFront()
                        Await AddLog("Completed focusing to rd", False)
                    ElseIf rv.Visible Then
                        Await AddLog("Focus to rv", False)
                        rv.Focus()
                        rv.BringToFront()
                        Await AddLog("Completed focusing to rv", False)
                    End If

                ElseIf cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex) = 1 Then
                ElseIf Val(cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex)) = 2 Then

                    If mytrans.BLNSHOWPREVIEW Then
                        Await AddLog("Focus to pd", False)
                        PD.Focus()
                        PD.BringToFront()
                        Await AddLog("Completed focusing to pd", False)
                    Else
                        Await AddLog("No preview for pd", False)
                        ' Without a preview, PD is closed only when Hold is non-empty, while Wp
                        ' below is hidden only when Hold is empty.
                        If Hold <> "" Then PD.Close()
                        Await AddLog("Exit No preview for pd", False)
                    End If
                ElseIf Val(cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex)) = 3 Then

                    If mytrans.BLNSHOWPREVIEW Then
                        Await AddLog("Focus to wp", False)
                        Wp.Focus()
                        Wp.BringToFront()
                        Await AddLog("Completed focusing to wp", False)
                    Else
                        Await AddLog("No preview for wp", False)
                        If Hold = "" Then Wp.Hide()
                        Await AddLog("Exit No preview for wp", False)
                    End If
                End If

            End If

            ' This runs whether or not the save succeeded, so every save ends with the report
            ' objects released. The DOS print window stays for the next bill (its preview stays
            ' shown) and is released with the window in DisposeMyObjects.
            Await AddLog("Disposing print objects", False)
            rv.Dispose()
            rd.Dispose()
            Await AddLog("Completed Disposing print objects", False)
            If blnResult Then Return ""
            Return "Prefix : " & txtvchnoPrefix.Text & "; VchNo : " & txtVchNo.Text
        Catch ex As Exception
            ' The failure path re-enables the form so the user can try again, logs the message
            ' without awaiting, shows it, and returns the voucher text.
            err = ex
            Me.Enabled = True
            Me.AddLog("Error occured : " & err.Message, False)
            MsgBox(err.Message, MsgBoxStyle.Information)
            Return "Prefix : " & txtvchnoPrefix.Text & "; VchNo : " & txtVchNo.Text
        End Try
    End Function


End Class
