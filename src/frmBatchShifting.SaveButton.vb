' Lets the user edit a stock batch's barcode, rates and expiry, then save the changes. The new
' batch code is checked for duplicates when the field loses focus; a duplicate restores the old
' code and keeps focus in the field. The save handler runs its checks in a fixed order:
' permission, entered details, voucher number, cost centre, staff, required fields, then whether
' anything changed. Only then does it await SaveToDatabase, and after a successful save it clears
' and reloads the form. The barcode list can hand the selected stock row's batch code to
' frmBarCode for printing.
Imports System.ComponentModel

Partial Public Class frmBatchShifting
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtItemName As DCSCustomControls.LabelDCS
    Friend WithEvents batchDisplay As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents txtOldBarcode As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtPrate As DCSCustomControls.TextBoxDCS

    ''' <summary>
    ''' Splits on vbCr: piece 0 goes to address1 as is, piece 1 goes to address2 with line feeds
    ''' removed, and every later piece is appended to address3 with a trailing space. For example,
    ''' "A" vbCrLf "B" vbCrLf "C" vbCrLf "D" gives "A", "B" and "C D ". address3 is ByRef and is
    ''' never reset, so the appended text adds to whatever the caller passed in.
    ''' </summary>
    Private Sub splitStrToThree(ByVal StringVal As String, ByRef address1 As String, ByRef address2 As String, ByRef address3 As String)
        Dim X As Long
        Dim arr() As String
        arr = Split(StringVal, vbCr)

        For X = 0 To UBound(arr)
            If X = 0 Then
                address1 = arr(X)
            ElseIf X = 1 Then
                address2 = Replace(arr(X), vbLf, "")
            Else
                address3 = address3 + Replace(arr(X), vbLf, "") + " "
            End If

        Next
    End Sub
    Private Sub btnNotesProcessing_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Only warns when no note voucher types are configured; otherwise it does nothing.
        If mytrans.strNoteVchTypeIDS = "" Then
            MsgBox("Please goto vchtype Settings and select concerned delivery note/receipt Note Voucher types ro proceed")
            Exit Sub
        Else
        End If
    End Sub
#Region "Barcodelist window Control"
    Private Sub txtItemName_Click(sender As System.Object, e As System.EventArgs) Handles txtItemName.Click
        ' Val of the Tag gives the item ID to open, and a missing or non-numeric tag yields 0.
        LoadForm("ITEMMASTER", True, Val(txtItemName.Tag), False, 0, 0, False, False, Nothing, False, Nothing, "")
    End Sub
    Private Sub BTNrEFRESHsUBWINDOW_Click(sender As System.Object, e As System.EventArgs) Handles BTNrEFRESHsUBWINDOW.Click
        Call BindSubwindow()

        Dim not1 As New notifier
        not1.shownotification("ItemSubwindow", "Please enter username. Admin is default user name admin is default password")

    End Sub

    Private Sub btnPrintbarCode_Click(sender As System.Object, e As System.EventArgs) Handles btnPrintbarCode.Click
        ' Without a current cell there is no stock row to print, so nothing opens.
        If dgvSubMenu.CurrentCell Is Nothing Then Exit Sub
        frmBarCode.Show()
        Try
            ' The first cell of the first selected row holds the ItemStockID. If no row is
            ' selected, the exception is caught and its message is shown below.
            Dim itemStockID As Integer = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)

            frmBarCode.loadwindow(2, 0, 0, "")

            ' Looks up the batch code stored for that stock ID so frmBarCode can search by it.
            Dim barcode As String = GetTableValue("tblItemStock", "BatchCode", "where ItemStockID=" & itemStockID)
            Dim idx As Integer = Convert.ToInt64(dgvSubMenu.CurrentCell.RowIndex)
            ' When the current row is at or past the last row index, the search is not filled in,
            ' although frmBarCode is already shown and loaded.
            If idx >= dgvSubMenu.Rows.Count - 1 Then Exit Sub
            frmBarCode.rdbSearchBarcode.Checked = True
            frmBarCode.txtSearchBarcode.Text = barcode
            frmBarCode.Focus()
            ' Calls the search-button handler directly, so the barcode search runs as if the user
            ' had clicked it.
            frmBarCode.txtSearchBarcode_TButtonClick(sender, e)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

#End Region

#Region "Batch Code search display"
    Private Sub DGVBatch_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DGVBatch.MouseDown
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ' A left click anywhere in DGVBatch hides the batch display panel.
                batchDisplay.Visible = False
                Exit Select
        End Select
    End Sub

    Private Sub txtBatchCode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtBatchCode.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Enter moves focus to the purchase rate only when that field can take focus,
                ' which avoids an exception on a hidden or disabled control.
                If txtPrate.Enabled = True And txtPrate.Visible = True Then
                    txtPrate.Focus()
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub
#Region "Select CostCentre From Costcentre Master"

#End Region
#End Region

    Private Sub tlpmaintable_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles tlpmaintable.Paint

    End Sub

    Private Sub txtBatchCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBatchCode.TextChanged

    End Sub

    Private Sub txtBatchCode_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles txtBatchCode.Validating
        ' On a duplicate, the old barcode is restored and a balloon shows the help text. Setting
        ' Cancel keeps focus in the field.
        If CheckBatchDuplicate() Then
            txtBatchCode.Text = txtOldBarcode.Text
            NotifyasBaloon("Batch Duplicated", lblNewBatchHelp.Text)
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Being Async lets the save be awaited without freezing the form. Each failed check uses Exit
    ''' Try, which skips the save entirely, and the Catch reports errors, including errors from the
    ''' awaited save.
    ''' </summary>
    Private Async Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        Dim mblnSaved As Boolean
        Dim sqlcon As New sqlControl
        Try
            ' IIf chooses the update-entry or new-entry permission from mblnEditMode, checked
            ' against the key MVchTypeID & "Key".
            If CheckUserPermission(IIf(mblnEditMode, UserActivity.UpdateEntry, UserActivity.new_Entry), MVchTypeID & "Key", False, "") = False Then Exit Try
            If txtSearch.Text <> "" And txtBatchCode.Text = "" Then
                Dim m As New notifier
                Call m.shownotification("Sales Save", "Please Enter details to save.... ")
                Exit Try

            End If
            If Trim(txtVchNo.Text) = "" Then
                MsgBox("Please enter a InvoiceNo.", MsgBoxStyle.Information)
                If txtVchNo.Enabled = True And txtVchNo.Visible = True Then txtVchNo.Focus()
                Exit Try
            End If
            If cmbCostCentre.SelectedIndex < 0 Then
                MsgBox("Please select a CostCenter.", MsgBoxStyle.Information)
                If cmbCostCentre.Enabled = True And cmbCostCentre.Visible = True Then
                    cmbCostCentre.Focus()
                End If
                Exit Try
            End If
            If cmbStaff.SelectedIndex < 0 Then
                MsgBox("Please select SalesStaff.", MsgBoxStyle.Information)
                If cmbStaff.Enabled = True And cmbStaff.Visible = True Then
                    cmbStaff.Focus()
                End If
                Exit Try
            End If
            Dim rowIndex As Integer = 0
            ' A Tag of zero or less means no item was chosen, even if search text is present.
            If txtSearch.Text = "" Or Val(txtSearch.Tag) <= 0 Or txtOldBarcode.Text = "" Or txtBatchCode.Text = "" Then
                MsgBox("Please enter details to save.", MsgBoxStyle.Exclamation)
                txtSearch.Focus()
                Exit Try
            End If
            ' If every new value equals its old counterpart, there is nothing to shift, so no save
            ' is attempted.
            If txtOldBarcode.Text = txtBatchCode.Text And txtOldPrate.Text = txtPrate.Text And txtOldCrate.Text = txtCrate.Text And txtOldMRP.Text = txtMRP.Text And txtOldSRate1.Text = txtSRate1.Text And txtOldSRate2.Text = txtSRate2.Text And txtOldSRate3.Text = txtSRate3.Text And txtOldSRate4.Text = txtSRate4.Text And
                txtMRP.Text = txtMRP.Text And dtpOldExpiry.Value = dtpExpiryDate.Value And txtOldSRate5.Text = txtSRate5.Text Then
                MsgBox("No difference between old barcode and new barcode details. Please verify the entry and try again.")
                Exit Try
            End If

            Dim booldata = Await SaveToDatabase("")

            mblnSaved = booldata
            If mblnSaved Then
                ' After a successful save the form is cleared, the subwindow is optionally
                ' rebound, and the window is reloaded for the same voucher type, with focus
                ' returned to the voucher number for the next entry.
                clearControl()
                If BlnrefreshItemSearchWindow = True Then

                    BindSubwindow()
                End If

                Call LoadWindow(MVchType, False, -1, "", False, MVchTypeID, MParentVchTypeID, -1, False)

                If txtVchNo.Enabled = True And txtVchNo.Visible = True Then
                    txtVchNo.Focus()
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

End Class
