' Keeps the report-filter list boxes in step with their "select all" checkboxes, and builds the
' report tree for a voucher group. Each toggle handler ticks or clears every entry in its list.
' The sales button checks the user's permission before calling LoadReports. AddReportNodes clears
' and refills trvReports, using settings on DCSApp to decide which optional reports appear, and
' then selects the first node.
Imports Microsoft.Reporting.WinForms
Partial Public Class frmMyreports
    Inherits System.Windows.Forms.Form


    Private Sub ChkTaxclass_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkTaxClass.CheckedChanged
        Try

            ' Every entry in lstTaxClass is set to the checkbox's new state, so an empty list
            ' leaves nothing to change.
            If ChkTaxClass.Checked = True Then
                For i As Integer = 0 To lstTaxClass.Items.Count - 1
                    lstTaxClass.SetItemChecked(i, True)
                Next
            Else
                For i As Integer = 0 To lstTaxClass.Items.Count - 1
                    lstTaxClass.SetItemChecked(i, False)
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub ChkTaxmode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkTaxmode.CheckedChanged
        Try

            ' The helper catches its own exceptions, so failures while ticking items never reach
            ' this message box.
            SetCheckedUncheckedListBox(LstTaxMode, ChkTaxmode.Checked)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Sets each item in order. If an item throws, the loop stops there and the error is silently
    ''' dropped, leaving earlier items already changed.
    ''' </summary>
    Private Sub SetCheckedUncheckedListBox(ByVal chkdlistBox As DCSCustomControls.CheckedListBoxDCS, ByVal BlnChecked As Boolean)
        Try
            For intCnt As Integer = 0 To chkdlistBox.Items.Count - 1
                chkdlistBox.SetItemChecked(intCnt, BlnChecked)
            Next
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ChkCostCentre_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkCostCentre.CheckedChanged
        Try

            ' This is the same all-or-nothing toggle as the tax class handler, applied to
            ' LstCostCentre.
            If ChkCostCentre.Checked = True Then
                For i As Integer = 0 To LstCostCentre.Items.Count - 1
                    LstCostCentre.SetItemChecked(i, True)
                Next i
            Else
                For i As Integer = 0 To LstCostCentre.Items.Count - 1
                    LstCostCentre.SetItemChecked(i, False)
                Next i
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub ChkVoucherType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkVoucherType.CheckedChanged
        Try

            ' Mirrors the checkbox state onto every voucher type entry.
            If ChkVoucherType.Checked = True Then
                For i As Integer = 0 To LstVchType.Items.Count - 1
                    LstVchType.SetItemChecked(i, True)
                Next i
            Else
                For i As Integer = 0 To LstVchType.Items.Count - 1
                    LstVchType.SetItemChecked(i, False)
                Next i
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSales.Click
        ' The flag is cleared before the permission check, so it is reset even when access is
        ' denied.
        MblnDateChange = False
        ' Sales reports load only if the user may display the "SalesReports" window; otherwise a
        ' message is shown and the tree is left untouched.
        If CheckUserPermission(UserActivity.DisplayWindow, "SalesReports", False, "") Then
            LoadReports("Sales", 1)
        Else
            MessageBox.Show("Permission Denied", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Public Sub AddReportNodes(ByVal parentvoucher As String)
        Try
            lblcaption.Text = parentvoucher + " Reports"
            ' The tree is emptied first so that calling this again for another voucher group does
            ' not pile up nodes.
            trvReports.Nodes.Clear()
            ' Every node is added at root level with image 0 and selected image 1. Most nodes
            ' share the "Day Book" key, so their displayed text is what tells them apart.
            trvReports.Nodes.Add(parentvoucher + " Day Book", parentvoucher + " Day Book", 0, 1)
            trvReports.Nodes.Add(parentvoucher + " Day Book", parentvoucher + " Detail", 0, 1)
            trvReports.Nodes.Add(parentvoucher + " Day Book ", parentvoucher + " Summary", 0, 1)
            trvReports.Nodes.Add(parentvoucher + " Day Book", parentvoucher + " Item Wise", 0, 1)
            trvReports.Nodes.Add(parentvoucher + " Day Book", parentvoucher + " Category Wise", 0, 1)
            trvReports.Nodes.Add(parentvoucher + " Day Book", parentvoucher + " Manufacturer Wise", 0, 1)
            ' Unlike its siblings, this caption is fixed and does not carry the voucher prefix.
            trvReports.Nodes.Add(parentvoucher + " Day Book", "HSNCODE Wise TaxSplit", 0, 1)
            trvReports.Nodes.Add(parentvoucher + " Day Book", parentvoucher + " MOP Wise", 0, 1)
            ' For example, "Sales" in GST mode with agents and cost centres off gives 14 nodes: 8
            ' fixed, BillType, SalesStaff, User, State, Customer and On Hold.
            If DCSApp.IntTaxmodeNONEVATGST = GIntTaxModeEnum.GST Then
                trvReports.Nodes.Add(parentvoucher + " Day Book", parentvoucher + " BillType Wise", 0, 1)
            End If
            If DCSApp.blnAgent = True Then
                trvReports.Nodes.Add(parentvoucher + " Day Book", parentvoucher + " Agent Wise", 0, 1)
            End If
            trvReports.Nodes.Add(parentvoucher + " Day Book", parentvoucher + " SalesStaff Wise", 0, 1)
            trvReports.Nodes.Add(parentvoucher + " Day Book", parentvoucher + " User Wise", 0, 1)
            If DCSApp.BlnCostCentre = True Then
                trvReports.Nodes.Add(parentvoucher + " Day Book", parentvoucher + " CostCentre Wise", 0, 1)
            End If
            ' State Wise appears in both GST and VAT modes, while BillType appears only in GST
            ' mode.
            If DCSApp.IntTaxmodeNONEVATGST = GIntTaxModeEnum.GST Or DCSApp.IntTaxmodeNONEVATGST = GIntTaxModeEnum.VAT Then
                trvReports.Nodes.Add(parentvoucher + " Day Book", parentvoucher + " State Wise", 0, 1)
            End If
            trvReports.Nodes.Add(parentvoucher + " Day Book", parentvoucher + " Customer Wise", 0, 1)
            ' On Hold is always added last, with an empty key.
            trvReports.Nodes.Add("", parentvoucher + " On Hold", 0, 1)
            ' Day Book is always the first node added, so it becomes the initial selection.
            trvReports.SelectedNode = trvReports.Nodes(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

End Class
