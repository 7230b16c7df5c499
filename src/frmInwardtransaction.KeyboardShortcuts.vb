' Runs the inward-transaction form's keyboard shortcuts, cancels vouchers and prints them from
' saved report layouts. The KeyDown handler maps function keys, Escape, Shift and Ctrl
' combinations and the paging keys onto the form's own button handlers and panels, so a shortcut
' runs the same code as its button. Cancelling works in a fixed order: it flags the master row,
' saves in "Cancel" mode, deletes the linked voucher rows and reloads the window. Printing loads
' the layout stored for the chosen scheme and writes it to a local report file, then calls
' PrintBill once or once for each confirmed copy, depending on the print flags in mytrans.
Imports System.IO
Imports System.Data.SqlClient

Partial Public Class frmInwardtransaction
    Inherits Form

    Private Async Sub frmtransaction_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try

            ' Escape closes at most one overlay panel per press, checked in this order: extra
            ' charges, rate calculator, search, print settings, hold. Only when none of them is
            ' visible does it fall through to btnClose_Click.
            If e.KeyCode = Keys.Escape And Not e.Shift Then
                If panelExtraCharges.Visible = True Then
                    panelExtraCharges.Visible = False
                    Exit Sub
                ElseIf PanelRateCalc.Visible = True Then
                    PanelRateCalc.Visible = False
                    txtrate.Focus()
                    Exit Sub
                ElseIf panelsearch.Visible = True Then
                    panelsearch.Visible = False
                    txtSearch.Focus()
                    Exit Sub
                ElseIf panelPrintSettings.Visible = True Then
                    panelPrintSettings.Visible = False
                    txtSearch.Focus()
                    Exit Sub
                ElseIf panelHold.Visible = True Then
                    panelHold.Visible = False
                    txtSearch.Focus()
                    Exit Sub
                End If
                btnClose_Click(sender, e)
            ElseIf e.KeyCode = Keys.F2 And Not e.Shift Then 'Change quantity
                Try
                    Dim cellQTy As DataGridViewCell

                    ' The code treats the last grid row as the empty new-item row, so Count - 2 is
                    ' the last real item. For example, with 4 rows the Qty cell of row index 2
                    ' goes into edit mode, and with fewer than 2 rows no item has been entered
                    ' yet.
                    If DGVItem.Rows.Count < 2 Then
                        MsgBox("Please Add Items", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                    cellQTy = DGVItem.Rows(DGVItem.Rows.Count - 2).Cells("Qty")

                    DGVItem.CurrentCell = cellQTy
                    DGVItem.BeginEdit(True)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Information)

                End Try
            ElseIf e.KeyCode = Keys.F11 And Not e.Shift Then 'Show profit margin
                ' F11 is ignored while the rate box has focus. Otherwise it toggles the profit
                ' panel, passing the item id held in txtSearch.Tag and the current rate, then
                ' selects the third rates tab.
                If ActiveControl.Name <> txtrate.Name Then
                    If panelProfit.Visible = False Then
                        ShowItemProfit(Val(txtSearch.Tag), Val(txtrate.Text), 2)
                        tabRates.SelectedIndex = 2
                    Else
                        panelProfit.Visible = False
                    End If

                End If

            ElseIf e.KeyCode = Keys.F12 And Not e.Shift Then 'Go to party search
                If txtpartySearch.Enabled And txtpartySearch.Visible Then
                    txtpartySearch.Focus()
                End If
            ElseIf e.KeyCode = Keys.F9 And Not e.Shift Then 'search from item search box
                txtSearch.Focus()

            ElseIf e.KeyCode = Keys.F5 And Not e.Shift Then
                ' Plain F5 saves and Shift+F5 holds; both pass btnSave as the sender.
                btnSave_Click(btnSave, e)
            ElseIf e.KeyCode = Keys.F5 And e.Shift Then
                btnHold_Click(btnSave, e)

            ElseIf e.KeyCode = Keys.F6 And Not e.Shift And Not panelsearch.Visible Then
                ' F6, F8 and F3 do nothing while the search panel is visible.
                Await btnPrint_Click(sender, e)
            ElseIf e.KeyCode = Keys.F8 And Not e.Shift And Not panelsearch.Visible Then
                btnRefresh_Click(sender, e)
            ElseIf e.KeyCode = Keys.F7 And Not e.Shift Then

                btnCancel_Click(sender, e)
            ElseIf e.KeyCode = Keys.F3 And Not e.Shift And Not panelsearch.Visible Then
                btnSearch_Click(sender, e)

            ElseIf e.KeyCode = Keys.F4 And e.Shift Then
                LoadForm(mytrans.MVchType, False, 0, False, mytrans.MVchTypeID, 0, False, False, Nothing, False, Nothing, "")
            ElseIf e.KeyCode = Keys.A And e.Shift And e.Control Then
                If Not panelAccounts.Visible Then
                    panelAccounts.BringToFront()
                    panelAccounts.Visible = True
                Else
                    panelAccounts.SendToBack()
                    panelAccounts.Visible = False
                End If
            ElseIf e.KeyCode = Keys.PageUp Then
                ' A disabled form takes no user input, so the voucher cannot be edited while
                ' UPDOWNINVOICES moves to another invoice. DoEvents lets the change in state take
                ' effect first. PageUp passes True and PageDown passes False.
                Me.Enabled = False
                Application.DoEvents()
                UPDOWNINVOICES(True)
                Me.Enabled = True
                Application.DoEvents()

            ElseIf e.KeyCode = Keys.PageDown Then
                Me.Enabled = False
                Application.DoEvents()

                UPDOWNINVOICES(False)
                Me.Enabled = True
                Application.DoEvents()

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)

        End Try

    End Sub
    Private Async Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try

            ' Cancelling needs an opened voucher in edit mode, an enabled Cancel button, the
            ' CancelEntry permission keyed by MVchTypeID & "Key", and a Yes answer. Without edit
            ' mode only a notification appears.
            If mytrans.BlnEditMode Then
                If btnCancel.Enabled Then
                    If CheckUserPermission(UserActivity.CancelEntry, MVchTypeID & "Key", False, "") Then
                        If MsgBox("Are you sure you want to cancel this Voucher", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                            Try
                                ' The voucher id comes from txtVchNo.Tag and the cancelled flag is
                                ' written first. If SaveToDatabase returns False, the sub exits
                                ' before the tblvoucher rows are deleted and before the window is
                                ' reloaded.
                                rs.Execute("Update " & StrMastertableName & " set cancelled=1 where InvID=" & Val(txtVchNo.Tag))
                                MSTRhold = "Cancel"
                                If Not Await SaveToDatabase("Cancel", False) Then Exit Sub
                                rs.Execute("Delete from tblvoucher where refid=" & Val(txtVchNo.Tag) & " and vchtypeID=" & mytrans.MVchTypeID)
                                LoadWindow(mytrans.MVchType, False, 0, "", False, mytrans.MVchTypeID, mytrans.MParentVchTypeID, -1, False)
                            Catch ex As Exception
                                MsgBox(ex.Message, MsgBoxStyle.Critical)
                                Exit Sub
                            End Try
                            ' This runs only when every step above succeeded. It depends only on
                            ' rs.RecordCount.
                            If rs.RecordCount > 0 Then NotifyIcon("Voucher Cancel", "Voucher cancelled", 5000)
                        End If

                    End If
                End If
            Else
                NotifyIcon("Voucher Cancel", "Please open a voucher to Cancel", 5000)

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)

        End Try
    End Sub
    Private Async Function ShowWindowsPrint(ByVal BlnTestPrint As Boolean) As Task
        Try
            Dim strPrintReportPath As String
            Dim BlnPrintDefault As Boolean, StrSchemeName As String, drp As DataRow
            Dim str As String
            BlnPrintDefault = False
            ' Every print writes the layout to this one local file, overwriting whatever the
            ' previous print left there.
            strPrintReportPath = frmBackupManager.LocalPath("C:\DCSData\Report1.rdlc")
            StrSchemeName = cmbPrintScheme1.Text
            ' Single quotes in the scheme name are doubled for the SQL literal, so Bill's becomes
            ' Bill''s.
            rs.Open("Select ReportData from tblreportxml where vchtypeid =" & mytrans.MVchTypeID & " and reportname='" & StrSchemeName.Replace("'", "''") & "'")
            ' The default layout is used when no row matches or when ReportData is null or empty;
            ' in those cases the file is not rewritten.
            If rs.eof Then
                BlnPrintDefault = True
            Else
                drp = rs.sqlDT.Rows(0)
                str = IIf(IsDBNull(drp("ReportData")) = True, "", drp("ReportData"))
                If str <> "" Then
                    Using sw As New StreamWriter(strPrintReportPath)
                        Await sw.WriteLineAsync(str)
                    End Using
                Else
                    BlnPrintDefault = True
                End If
            End If

            ' With print confirmation on, printing always happens. Without it, printing happens
            ' only when print-immediately, test print or show-preview is set.
            If mytrans.BLNPRINTCONFIRMATION Then
                ' A copy count below 2, including 0, prints once as copy 1. A count of 3 asks
                ' three times and passes copy numbers 1, 2 and 3 for each copy the user accepts.
                If mytrans.IntPrintCopies < 2 Then
                    Await PrintBill(BlnPrintDefault, strPrintReportPath, StrSchemeName, BlnTestPrint, "Printer", "", 1)

                Else
                    For i As Long = 1 To mytrans.IntPrintCopies
                        If MsgBox("Do you want to print Copy [" & i & "]", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                            Await PrintBill(BlnPrintDefault, strPrintReportPath, StrSchemeName, BlnTestPrint, "Printer", "", i)
                        End If

                    Next
                End If
            Else

                If mytrans.BLNPRINTIMMEDIATELY Or BlnTestPrint Or mytrans.BLNSHOWPREVIEW Then

                    If mytrans.IntPrintCopies < 2 Then
                        Await PrintBill(BlnPrintDefault, strPrintReportPath, StrSchemeName, BlnTestPrint, "Printer", "", 1)

                    Else
                        For i As Long = 1 To mytrans.IntPrintCopies
                            If MsgBox("Do you want to print Copy [" & i & "]", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                                Await PrintBill(BlnPrintDefault, strPrintReportPath, StrSchemeName, BlnTestPrint, "Printer", "", i)
                            End If

                        Next
                    End If
                End If

            End If
        Catch ex As Exception
            ' Any failure in loading, writing or printing the layout is shown as a plain message
            ' box, and the print stops.
            MsgBox(ex.Message)

        End Try
    End Function


End Class
