' Handles cancelling and printing of the voucher open in the touch entry form. Cancelling runs
' only in edit mode after a permission check and a confirmation: it flags the master row as
' cancelled, saves with "Cancel", removes the voucher's ledger rows, releases any gift voucher and
' reloads the window. Printing checks permission, then picks a path from the selected print
' scheme's item data: 1 opens the barcode window, 2 prints through PD, 3 calls PrintBillWindows,
' and anything else runs ShowWindowsPrint. That last path loads a stored report template into
' Report1.rdlc. A user log entry is written after any print path that raises no error.
Partial Public Class frmTouchEntry
    Inherits Form

    Private Async Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Returns at once when the button is disabled, so a click raised from code cannot cancel
        ' through a disabled button.
        If btnCancel.Enabled = False Then Exit Sub
        If mytrans.BlnEditMode Then
            ' The permission key is the voucher type id with "Key" appended, so type 5 gives
            ' "5Key".
            If CheckUserPermission(UserActivity.CancelEntry, MVchTypeID & "Key") = False Then
                Exit Sub
            End If
            If MsgBox("Are you sure you want to cancel this Voucher", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Try
                    Me.Cursor = Cursors.WaitCursor
                    ' txtVchNo.Tag holds the InvID; Val turns an empty or non-numeric tag into 0.
                    rs.Execute("Update " & StrMastertableName & " set cancelled=1 where InvID=" & Val(txtVchNo.Tag))
                    Hold = "Cancel"
                    Me.SaveToDatabase("Cancel")
                    ' The ledger rows are matched by both refid and voucher type, so rows of other
                    ' voucher types with the same id are kept.
                    rs.Execute("Delete from tblvoucher where refid=" & Val(txtVchNo.Tag) & " and vchtypeID=" & mytrans.MVchTypeID)
                    ' Only a positive gift voucher number is released; it gets status
                    ' BILLCANCELLED and its RedeemSalesID is reset to 0.
                    If Val(txtGiftVoucherNo.Text) > 0 Then
                        rs.Execute("Update tblGiftVoucher Set STATUS='BILLCANCELLED',RedeemSalesID=0 where GiftVoucherNo=" & Val(txtGiftVoucherNo.Text) & " ")
                    End If
                    LoadWindow(mytrans.MVchType, False, , , , mytrans.MVchTypeID, mytrans.MParentVchTypeID)
                    Me.Cursor = Cursors.Default
                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    ' Statements that ran before the failure stay applied, because nothing in this
                    ' block reverses them.
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                    Exit Sub
                End Try
                ' This runs only when every step above succeeded. It depends only on
                ' rs.RecordCount.
                If rs.RecordCount > 0 Then
                    NotifyIcon("Voucher Cancel", "Voucher cancelled", 5000)
                End If

            End If

        Else
            ' Outside edit mode there is no voucher to cancel, so only a notification is shown.
            NotifyIcon("Voucher Cancel", "Please open a voucher to Cancel", 5000)
        End If
    End Sub


    Private Async Function BtnPrint_Click(sender As Object, e As EventArgs) As Task Handles btnPrint.Click
        Try
            If CheckUserPermission(UserActivity.Printinvoice, MVchTypeID & "Key") = False Then
                Exit Function
            End If
            Me.Cursor = Cursors.WaitCursor

            ' The item data string of the selected scheme is compared numerically to choose the
            ' print path.
            If cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex) = 1 Then 'If print view is barcode
                Await AddLog("Print Barcode")
                Dim strPrintSchemeName As String
                strPrintSchemeName = cmbPrintScheme1.Text
                Dim BarCodeWin As New frmBarCode
                BarCodeWin.MdiParent = frmMDIParent
                DockChildForm(BarCodeWin, "")
                BarCodeWin.Show()
                ' The displayed number joins the prefix with Val of the text, so prefix "S" with
                ' text "0012" gives "S12".
                BarCodeWin.loadwindow(mytrans.MVchTypeID, Val(txtVchNo.Tag), txtvchnoPrefix.Text & Val(txtVchNo.Text), strPrintSchemeName) 'Print Selected Form Number
                BarCodeWin.Focus()
                Await AddLog("Completed Print Barcode")
            ElseIf cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex) = 2 Then 'If print type is BC Invoice Print, A5 Thermal Print
                Await AddLog("Print dos print")
                ' PD is used only when immediate printing or preview is enabled; otherwise this
                ' branch only writes its two log lines.
                If mytrans.BLNPRINTIMMEDIATELY = True Or mytrans.BLNSHOWPREVIEW = True Then
                    FillPrintDetails(False, , 1)
                    ' The numeric item data of the selected scheme is passed as the scheme id,
                    ' together with its display text.
                    PD.SetformType(mytrans.MParentVchTypeID, Val(cmbPrintScheme1.ItemData(cmbPrintScheme1.SelectedIndex)), mytrans.MVchTypeID, cmbPrintScheme1.Text, True, False)
                    PD.Show()
                    PD.Focus()
                    ' With confirmation on, printing happens only on Yes, and the preview stays
                    ' open only when preview is enabled.
                    If mytrans.BLNPRINTCONFIRMATION = True Then
                        Dim intAns = MsgBox("Do you want to print now", MsgBoxStyle.YesNo)
                        If intAns = MsgBoxResult.Yes Then
                            PD.btnprint_Click(sender, e)
                            If mytrans.BLNSHOWPREVIEW = False Then PD.Close()
                        End If
                    Else
                        PD.btnprint_Click(sender, e)
                        ' On this single-line If, both Show and Focus belong to the Else part, so
                        ' the preview is shown again only when preview is enabled.
                        If mytrans.BLNSHOWPREVIEW = False Then PD.Close() Else PD.Show() : PD.Focus()
                    End If
                End If
                Await AddLog("Completed Print dos print")

            ElseIf cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex) = 3 Then '3 for windows print
                PrintBillWindows(sender, e, 1)
            Else
                Await AddLog("ShowWindowsPrint")
                Await ShowWindowsPrint()
                Await AddLog("Completed ShowWindowsPrint")
            End If
            ' Runs after each branch, so every print path that completes without an exception is
            ' logged.
            writeuserlog(UserActivity.Printinvoice, "PrintPOS", " " & txtvchnoPrefix.Text.ToString & txtVchNo.Text.ToString & " has been printed", mytrans.MVchTypeID, mytrans.MParentVchTypeID, txtpartySearch.Text, Val(txtVchNo.Tag), "SalesPOS")
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' An error ends printing with the cursor restored and the error shown.
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function

    ''' <summary>
    ''' Reads the template for this voucher type and scheme name. The flag defaultReport is set when
    ''' no row is found or its data is empty.
    ''' </summary>
    Private Async Function ShowWindowsPrint(Optional ByVal BlnTestPrint As Boolean = False) As Task
        'Handle print
        Try
            Dim defaultReport As Boolean = False
            Dim ReportTemplateName As String = frmBackupManager.LocalPath("C:\DCSData\") & "Report1.rdlc"
            Dim CurrentReportName As String
            CurrentReportName = cmbPrintScheme1.Text
            ' Single quotes in the scheme name are doubled, so Bill's becomes 'Bill''s' inside the
            ' query.
            rs.Open("Select ReportData from tblreportxml where vchtypeid =" & mytrans.MVchTypeID & " and reportname='" & CurrentReportName.Replace("'", "''") & "'")
            If rs.eof() Then
                defaultReport = True
                GoTo skiplabel
            End If

            Dim dRow As DataRow = rs.sqlDT.Rows(0)
            ' A DBNull value is treated as an empty template.
            Dim reportXml As String = IIf(IsDBNull(dRow("ReportData")) = True, "", dRow("ReportData"))
            ' An empty template skips the write, leaving any existing Report1.rdlc untouched; both
            ' labels lead to the same point.
            If reportXml = "" Then defaultReport = True : GoTo skipro
            ' The StreamWriter overwrites the template file each time a stored template is found.
            Dim SW As New IO.StreamWriter(ReportTemplateName)
            Await SW.WriteLineAsync(reportXml)
            SW.Close()
skipro:
skiplabel:
            ' Confirmation, test print or preview take this branch; the immediate-print branch
            ' runs only when none of them is set.
            If mytrans.BLNPRINTCONFIRMATION Or BlnTestPrint Or mytrans.BLNSHOWPREVIEW Then
                If mytrans.IntPrintCopies < 2 Then
                    If mytrans.BLNPRINTCONFIRMATION = True Then
                        Dim intAns = MsgBox("Do you want to print bill", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                        If intAns = MsgBoxResult.Yes Then
                        End If
                    End If
                Else
                    ' Asks once per copy, so three copies give prompts for Copy [1], [2] and [3].
                    For IntCopyCounter = 1 To mytrans.IntPrintCopies
                        Dim intAns = MsgBox("Do you want to print Copy [" & IntCopyCounter & "]", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                        If intAns = MsgBoxResult.Yes Then
                        End If
                    Next
                End If
            ElseIf mytrans.BLNPRINTIMMEDIATELY = True Then
                If mytrans.IntPrintCopies < 2 Then
                    If mytrans.BLNPRINTCONFIRMATION = True Then
                        Dim intAns = MsgBox("Do you want to print bill", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                        If intAns = MsgBoxResult.Yes Then
                        End If
                    End If
                Else
                    For IntCopyCounter = 1 To mytrans.IntPrintCopies
                        Dim intAns = MsgBox("Do you want to print Copy [" & IntCopyCounter & "]", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                        If intAns = MsgBoxResult.Yes Then
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            ' The error is shown but not rethrown, so BtnPrint_Click still logs completion and
            ' writes the user log.
            MsgBox(ex.Message)
        End Try

    End Function

End Class
