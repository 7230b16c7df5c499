' Turns keyboard shortcuts on the GST receipt form into the form's button actions, and handles
' cancelling and printing a voucher. Printing branches on the numeric data string of the selected
' print scheme. Scheme 1 opens a barcode form, scheme 2 drives PD, scheme 3 drives Wp, and any
' other value renders a stored report through ShowWindowsPrint. The print paths share the mytrans
' flags BLNPRINTIMMEDIATELY, BLNSHOWPREVIEW and BLNPRINTCONFIRMATION, which decide whether a
' preview stays open and whether the user is asked first. Voucher identity comes from txtVchNo.Tag
' (the database InvID) and from the prefix and number text boxes.
Imports System.IO

Partial Public Class frmReceiptGST
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keys are tested in a fixed order, and only the first match acts. Most shortcuts require
    ''' Shift to be up. Any exception from a shortcut is caught here and shown as a message, so a
    ''' failing action never leaves the handler unhandled.
    ''' </summary>
    Private Async Sub frmreceipt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try


            ' Escape peels back one layer per press: the search panel first, then the print
            ' settings panel, and only when neither is open does it close the window.
            If e.KeyCode = Windows.Forms.Keys.Escape And e.Shift = False Then
                If panelsearch.Visible = True Then
                    panelsearch.Visible = False
                    txtSearch.Focus()
                ElseIf panelPrintSettings.Visible Then
                    panelPrintSettings.Visible = False
                    txtSearch.Focus()
                Else
                    WindowClose_Click(sender, e)
                End If
            ElseIf e.KeyCode = Windows.Forms.Keys.F2 And e.Shift = False Then
                Try
                    Dim dgvCell As DataGridViewCell
                    ' At least two grid rows are needed. Count - 2 selects the row just above the
                    ' last grid row; with 5 rows, editing starts on the Qty cell of row index 3.
                    If DGVItem.Rows.Count < 2 Then MsgBox("Please Add Items", vbInformation) : Exit Sub
                    dgvCell = DGVItem.Rows(DGVItem.Rows.Count - 2).Cells("Qty")
                    DGVItem.CurrentCell = dgvCell
                    DGVItem.BeginEdit(True)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Information)
                End Try
            ElseIf e.KeyCode = Windows.Forms.Keys.F12 And e.Shift = False Then


                If txtpartySearch.Enabled = True And txtpartySearch.Visible = True Then txtpartySearch.Focus()
            ElseIf e.KeyCode = Windows.Forms.Keys.F9 And e.Shift = False Then
                txtSearch.Focus()
            ElseIf e.KeyCode = Windows.Forms.Keys.F5 And e.Shift = False Then
                btnSave_Click(btnSave, e)
            ElseIf e.KeyCode = Windows.Forms.Keys.F5 And e.Shift = True Then

            ElseIf e.KeyCode = Windows.Forms.Keys.F6 And e.Shift = False Then
                ' btnPrint_Click is a Task-returning Function rather than a Sub, so this handler
                ' can Await the whole print before continuing.
                Await btnPrint_Click(sender, e)
            Else

                ' F8, F7 and F3 are ignored while the search panel is open, so these keys do not
                ' trigger refresh, cancel or search behind it.
                If e.KeyCode = Windows.Forms.Keys.F8 And e.Shift = False And Not panelsearch.Visible Then
                    btnRefresh_Click(sender, e)
                ElseIf e.KeyCode = Windows.Forms.Keys.F7 And e.Shift = False And Not panelsearch.Visible Then
                    btnCancel_Click(sender, e)
                ElseIf e.KeyCode = Windows.Forms.Keys.F3 And e.Shift = False And Not panelsearch.Visible Then
                    btnSearch_Click(sender, e)
                ElseIf e.KeyCode = Windows.Forms.Keys.F4 And e.Shift = True Then
                    ' Shift+F4 opens a fresh instance of the same voucher type through LoadForm,
                    ' with the remaining arguments left blank.
                    LoadForm(Me.mytrans.MVchType, False, 0, False, Me.mytrans.MVchTypeID, 0, False, False, Nothing, False, Nothing, "")
                End If
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Async Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancelling is only possible on a voucher that has been opened for editing. Otherwise the
        ' user only gets a notification.
        If mblnEditMode = True Then
            If MsgBox("Are you sure you want to cancel this Voucher", vbQuestion + vbYesNo) = vbYes Then
                Try
                    ' The voucher row is flagged cancelled before the save runs. MSTRhold then
                    ' tells SaveToDatabase that this is a cancel, not a normal save.
                    rs.Execute("Update tblAccVoucher set cancelled=1 where InvID=" & Val(txtVchNo.Tag))

                    MSTRhold = "Cancel"
                    ' A failed save leaves the form as it is, with no reload and no notification.
                    If Not Await SaveToDatabase("Cancel") Then Exit Sub
                    LoadWindow(mytrans.MVchType, False, 0, "", False, mytrans.MVchTypeID, mytrans.MParentVchTypeID, -1, False)
                    ' This sits inside the Try, so it is reached only after the cancel and save succeed.
                    NotifyIcon("Voucher Cancel", "Voucher cancelled", 5000)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                End Try
            End If

        Else
            NotifyIcon("Voucher Cancel", "Please open a voucher to Cancel", 5000)
        End If
    End Sub

    Private Async Function btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) As Task Handles btnPrint.Click
        Try
            ' When permission is denied, nothing runs: no print, no log entry and no cursor
            ' change.
            If CheckUserPermission(UserActivity.Printinvoice, MVchTypeID & "Key", False, "") = True Then 'Check user role permission to access Form
                Me.Cursor = Cursors.WaitCursor
                ' ItemDataString holds the scheme kind as text. The comparison with 1, 2 or 3
                ' relies on conversion to a number.
                If cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex) = 1 Then
                    Dim strprintscheme As String
                    strprintscheme = Me.cmbPrintScheme1.Text
                    Dim objBarCode As New frmBarCode
                    objBarCode.MdiParent = frmMDIParent
                    Call DockChildForm(objBarCode, "")
                    objBarCode.Show()
                    ' The barcode form receives the voucher type, the InvID from the Tag, the
                    ' displayed prefix and number, and the scheme name.
                    objBarCode.loadwindow(Me.mytrans.MVchTypeID, Val(txtVchNo.Tag), Me.txtvchnoPrefix.Text & Val(Me.txtVchNo.Text), strprintscheme)
                    objBarCode.Focus()
                ElseIf Me.cmbPrintScheme1.ItemDataString(Me.cmbPrintScheme1.SelectedIndex) = 2 Then
                    ' PD is only filled and shown when immediate printing or preview is enabled.
                    ' With both flags off, scheme 2 prints nothing, though the print is still
                    ' logged.
                    If Me.mytrans.BLNPRINTIMMEDIATELY = True Or Me.mytrans.BLNSHOWPREVIEW = True Then
                        FillPrintDetails(False)
                        PD.SetformType(Me.mytrans.MParentVchTypeID, Val(Me.cmbPrintScheme1.ItemData(cmbPrintScheme1.SelectedIndex)), Me.mytrans.MVchTypeID, Me.cmbPrintScheme1.Text, True, False)
                        PD.Show()
                        PD.Focus()
                        If Me.mytrans.BLNPRINTCONFIRMATION = True Then

                            If MsgBox("Do you want to print now", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                PD.btnprint_Click(sender, e)
                                ' Without preview, PD is closed once printing is done. With
                                ' preview, it stays open for the user.
                                If Me.mytrans.BLNSHOWPREVIEW = False Then PD.Close()
                            End If
                        Else
                            PD.btnprint_Click(sender, e)
                            If Me.mytrans.BLNSHOWPREVIEW = False Then PD.Close()
                        End If
                    End If
                ElseIf Me.cmbPrintScheme1.ItemDataString(Me.cmbPrintScheme1.SelectedIndex) = 3 Then
                    If Me.mytrans.BLNPRINTIMMEDIATELY = True Or Me.mytrans.BLNSHOWPREVIEW = True Then
                        FillPrintDetails(False)
                        Wp.Visible = False
                        Wp.SetformType(Me.mytrans.MParentVchTypeID, Val(Me.cmbPrintScheme1.ItemData(cmbPrintScheme1.SelectedIndex)), Me.mytrans.MVchTypeID, Me.cmbPrintScheme1.Text, True, False)
                        If Me.mytrans.BLNSHOWPREVIEW Then
                            Wp.Show()
                            Wp.Focus()
                        Else
                            ' Show followed by DoEvents lets Wp process its pending messages
                            ' before it is hidden again when no preview is wanted.
                            Wp.Show() : Application.DoEvents() : Wp.Visible = False
                        End If

                        If Me.mytrans.BLNPRINTCONFIRMATION = True Then
                            If MsgBox("Do you want to print now", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                Wp.btnprint_Click(sender, e)
                                If Me.mytrans.BLNSHOWPREVIEW = False Then Wp.Close()
                            End If
                        Else
                            Wp.btnprint_Click(sender, e)
                            ' On the unconfirmed path Wp is hidden rather than closed, unlike the
                            ' confirmed path above.
                            If Me.mytrans.BLNSHOWPREVIEW = False Then Wp.Hide()
                        End If
                    End If
                Else
                    Await ShowWindowsPrint(False)
                End If
                ' The log entry is written after whichever print branch ran.
                Call writeuserlog(UserActivity.Printinvoice, "PrintPOS", " " & Me.txtvchnoPrefix.Text.ToString & Me.txtVchNo.Text.ToString & " has been printed", Me.mytrans.MVchTypeID, Me.mytrans.MParentVchTypeID, txtpartySearch.Text, Val(txtVchNo.Tag), "SalesPOS")
                Me.Cursor = Cursors.Default
            End If

        Catch ex As Exception
            ' Print errors are shown after the cursor is restored.
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Function

    ''' <summary>
    ''' Fetches the report definition saved for this voucher type and scheme name. It writes that
    ''' definition to a local .rdlc file and hands it to PrintBill, with a flag saying whether a
    ''' stored scheme was found.
    ''' </summary>
    Private Async Function ShowWindowsPrint(BlnTestPrint As Boolean) As Task
        Try

            Dim blnReportSchemeNotExist As Boolean = False

            Dim strReportFile As String = frmBackupManager.LocalPath("C:\DCSData\Report1.rdlc")
            Dim schemName As String = cmbPrintScheme1.Text

            ' Single quotes in the scheme name are doubled so the name stays inside the SQL string
            ' literal.
            rs.Open("Select ReportData from tblreportxml where vchtypeid =" & mytrans.MVchTypeID & " and reportname='" & schemName.Replace("'", "''") & "'")
            If rs.eof Then
                ' Both a missing row and an empty ReportData count as no stored scheme. In those
                ' cases the file on disk is not rewritten.
                blnReportSchemeNotExist = True
            Else
                Dim Dr As DataRow = rs.sqlDT.Rows(0)
                Dim strReportData As String = Dr.Item("ReportData")

                If strReportData = "" Then
                    blnReportSchemeNotExist = True
                Else
                    ' The StreamWriter path constructor replaces any existing file, so each print
                    ' starts from the current stored definition.
                    Using writer As New StreamWriter(strReportFile)
                        Await writer.WriteLineAsync(strReportData)
                    End Using
                End If
            End If

            ' With confirmation on, PrintBill always runs. Without it, PrintBill runs only for
            ' immediate printing, a test print, or preview.
            If mytrans.BLNPRINTCONFIRMATION Then
                Await PrintBill(blnReportSchemeNotExist, strReportFile, schemName, BlnTestPrint)
            Else
                If mytrans.BLNPRINTIMMEDIATELY = True Or BlnTestPrint = True Or mytrans.BLNSHOWPREVIEW = True Then
                    Await PrintBill(blnReportSchemeNotExist, strReportFile, schemName, BlnTestPrint)

                End If
            End If

        Catch ex As Exception
            ' Any failure while loading or printing the report is shown as a plain message box.
            MsgBox(ex.Message)
        End Try
    End Function
End Class
