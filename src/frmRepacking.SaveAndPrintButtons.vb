' Handles the Save and Print buttons of the repacking voucher window. Save checks the user's
' permission and the required fields, then awaits SaveToDatabase with MSTRhold, and clears and
' reloads the window only when that returns True. SaveToDatabase awaits btnPrint_Click after its
' commit and posting, so every successful save also prints. Print chooses its path from the
' selected scheme's item data: the barcode window, the print designer, or the stored report layout
' written to a file and passed to PrintBill. The print paths read the mytrans print-immediately,
' preview and confirmation flags.
Partial Public Class frmRepacking
    Inherits System.Windows.Forms.Form

    ''' <summary>Position of the finished grid's "Description" column, -1 while the grid has none.</summary>
    Private ReadOnly Property ColindexDGVDesc As Integer
        Get
            ' Contains guards the lookup, so a grid without the column gives -1 instead of
            ' throwing.
            If DGVItem.Columns.Contains("Description") Then Return DGVItem.Columns("Description").Index
            Return -1
        End Get
    End Property

    ''' <summary>
    ''' Saves the open voucher with MSTRhold ("Hold" from btnHold_Click) and, once saved, clears the
    ''' window and opens a new voucher of the same type.
    ''' </summary>
    Private Async Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        Try
            ' IIf picks the update permission in edit mode and the new-entry permission otherwise.
            ' The key is the voucher type ID followed by "Key", so type 7 gives "7Key".
            If CheckUserPermission(IIf(mblnEditMode, UserActivity.UpdateEntry, UserActivity.new_Entry), MVchTypeID & "Key", False, "") = False Then Exit Sub
            ' The checks run in this order and stop at the first failure. The failing control gets
            ' focus only when it is enabled and visible.
            If DGVItem.Rows.Count = 0 Then
                MsgBox("Please enter details to save.", MsgBoxStyle.Exclamation)
                If txtSearch.Enabled And txtSearch.Visible Then txtSearch.Focus()
                Exit Sub
            End If
            If Trim(txtVchNo.Text) = "" Then
                MsgBox("Please enter a InvoiceNo.", MsgBoxStyle.Information)
                If txtVchNo.Enabled And txtVchNo.Visible Then txtVchNo.Focus()
                Exit Sub
            End If
            If cmbCostCentre.SelectedIndex < 0 Then
                MsgBox("Please select a CostCenter.", MsgBoxStyle.Information)
                If cmbCostCentre.Enabled And cmbCostCentre.Visible Then cmbCostCentre.Focus()
                Exit Sub
            End If
            If cmbStaff.SelectedIndex < 0 Then
                MsgBox("Please select SalesStaff.", MsgBoxStyle.Information)
                If cmbStaff.Enabled And cmbStaff.Visible Then cmbStaff.Focus()
                Exit Sub
            End If
            If cmbTaxMode.SelectedIndex < 0 Then
                MsgBox("Please select TaxMode.", MsgBoxStyle.Information)
                If cmbTaxMode.Enabled And cmbTaxMode.Visible Then cmbTaxMode.Focus()
                Exit Sub
            End If
            ' On False nothing is cleared, so the entered lines stay in the window for the user to
            ' correct and save again.
            If Await SaveToDatabase(MSTRhold) Then
                clearControl()
                If BlnrefreshItemSearchWindow Then BindSubwindow()
                ' Reloads with the same voucher type and parent type IDs, so the next entry is a
                ' voucher of the same kind.
                LoadWindow(MVchType, False, -1, "", False, MVchTypeID, MParentVchTypeID, -1, False)
                If txtVchNo.Enabled And txtVchNo.Visible Then txtVchNo.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the open voucher by the chosen scheme (item data 1 barcode labels, 2 print designer,
    ''' anything else the stored report layout). SaveToDatabase awaits it after every save.
    ''' </summary>
    Private Async Function btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) As Task Handles btnPrint.Click
        Try
            If CheckUserPermission(UserActivity.Printinvoice, MVchTypeID & "Key", False, "") = False Then Exit Function
            ' Without a selected scheme, ItemDataString below would be read at index -1, so
            ' printing stops here.
            If cmbPrintScheme1.SelectedIndex < 0 Then
                MsgBox("Print Schemes not loaded", MsgBoxStyle.Critical)
                Exit Function
            End If
            Me.Cursor = Cursors.WaitCursor
            ' Only the values 1 and 2 pick a special path. Any other item data falls through to
            ' the stored report layout.
            If cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex) = 1 Then
                Dim frm As New frmBarCode
                frm.MdiParent = frmMDIParent
                DockChildForm(frm, "")
                frm.Show()
                frm.loadwindow(mytrans.MVchTypeID, Val(txtVchNo.Tag), txtvchnoPrefix.Text & Val(txtVchNo.Text), cmbPrintScheme1.Text)
                frm.Focus()
            ElseIf cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex) = 2 Then
                ' The designer path does nothing unless print-immediately or preview is set. With
                ' confirmation on, answering No leaves the designer open without printing.
                If mytrans.BLNPRINTIMMEDIATELY Or mytrans.BLNSHOWPREVIEW Then
                    FillPrintDetails(False)
                    Dim FRMDesign As New frmPrintDesigner
                    FRMDesign.SetformType(mytrans.MParentVchTypeID, Val(cmbPrintScheme1.ItemData(cmbPrintScheme1.SelectedIndex)), mytrans.MVchTypeID, cmbPrintScheme1.Text, True, False)
                    FRMDesign.Show()
                    FRMDesign.Focus()
                    If mytrans.BLNPRINTCONFIRMATION = False OrElse MsgBox("Do you want to print now", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        FRMDesign.btnprint_Click(sender, e)
                        ' The designer is closed after printing only when preview is off, so a
                        ' preview stays on screen.
                        If mytrans.BLNSHOWPREVIEW = False Then FRMDesign.Close()
                    End If
                End If
            Else
                Await ShowWindowsPrint(False)
            End If
            ' The log records both the prefixed number text and the InvID held in the Tag.
            Call writeuserlog(UserActivity.Printinvoice, "PrintRepacking", " " & txtvchnoPrefix.Text & txtVchNo.Text & " has been printed", mytrans.MVchTypeID, mytrans.MParentVchTypeID, txtVchNo.Text, Val(txtVchNo.Tag), "Repacking")
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursor is reset here too, because an exception skips the reset above.
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function

    ''' <summary>
    ''' Writes the scheme's stored layout to the report file and prints through PrintBill; with no
    ''' stored layout PrintBill opens the designer. Without print confirmation it prints only for a
    ''' test print or when print-immediately or preview is set.
    ''' </summary>
    Private Async Function ShowWindowsPrint(ByVal BlnTestPrint As Boolean) As Task
        Try
            Dim blnReportSchemeNotExist As Boolean = False
            ' Each print overwrites this one report file with the selected scheme's layout.
            Dim strReportFile As String = frmBackupManager.LocalPath("C:\DCSData\Report1.rdlc")
            Dim schemName As String = cmbPrintScheme1.Text
            Dim rsReport As New sqlControl
            ' Single quotes in the scheme name are doubled so the name can sit inside the SQL
            ' literal.
            rsReport.Open("Select ReportData from tblreportxml where vchtypeid =" & mytrans.MVchTypeID & " and reportname='" & schemName.Replace("'", "''") & "'")
            ' A missing row and an empty ReportData are treated alike. The flag tells PrintBill
            ' that no stored layout exists.
            If rsReport.eof Then
                blnReportSchemeNotExist = True
            Else
                Dim strReportData As String = rsReport.sqlDT.Rows(0).Item("ReportData").ToString
                If strReportData = "" Then
                    blnReportSchemeNotExist = True
                Else
                    ' The Using block closes the writer before PrintBill reads the file.
                    Using writer As New System.IO.StreamWriter(strReportFile)
                        Await writer.WriteLineAsync(strReportData)
                    End Using
                End If
            End If
            If mytrans.BLNPRINTCONFIRMATION Or mytrans.BLNPRINTIMMEDIATELY Or BlnTestPrint Or mytrans.BLNSHOWPREVIEW Then
                Await PrintBill(blnReportSchemeNotExist, strReportFile, schemName, BlnTestPrint)
            End If
        Catch ex As Exception
            ' The error is shown but not rethrown, so btnPrint_Click goes on to write its print
            ' log entry.
            MsgBox(ex.Message)
        End Try
    End Function

End Class
