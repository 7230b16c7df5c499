' Maintains the ledger master form. It confirms before closing, fills in the alias from the name,
' and reloads the account tree and the Dr/Cr default when the account group changes. F3 and F4
' open the related master forms to add or edit, and other handlers open the ledger search and
' split IGST into SGST and CGST. It also runs the opening-balance breakdown grid: cell events lock
' either the debit or the credit column on each row and fill in defaults, and CalcTotalOpenAmount
' nets the rows into lblTotalAmount as "amount  Dr" or "amount  Cr". BtnCancel_Click parses that
' label back into txtOpen and cboDRCR, so the label's two-space format is the contract between the
' two methods.
Imports System.Data.SqlClient
Imports ToggleSwitch
Imports Tulpep.NotificationWindow

Partial Public Class frmLedger
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Confirmation is asked only when a ledger name has been typed; a blank or whitespace-only
    ''' name closes the form at once.
    ''' </summary>
    Private Sub CmdClose_Click(sender As Object, e As EventArgs) Handles CmdClose.Click
        Try
            If Trim(txtName.Text.ToString) <> "" Then
                If MsgBox("You Are About To Close The Window.Are You Sure?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Me.Close()
                End If
            Else
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub txtAliasName_GotFocus(sender As Object, e As EventArgs) Handles txtAliasName.GotFocus
        Try
            ' The alias is copied from the name only while it is empty, so an alias the user
            ' already typed survives later focus changes.
            If Trim(txtAliasName.Text) = "" Then
                txtAliasName.Text = txtName.Text.ToString
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Customer and Supplier narrow the tree to one fixed account group id each, clear the HSN
    ''' selection and disable that combo. Any other group shows the whole tree and enables HSN. The
    ''' match ignores case through ToUpper.
    ''' </summary>
    Private Sub cboAccountGroup_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboAccountGroup.SelectedValueChanged
        Try
            Dim Loadtree As New Treeviewdatafil
            If cboAccountGroup.Text.ToUpper = "CUSTOMER" Then
                Loadtree.FillTree(trvAccountGroup, "Select * from VWLEDGERTREE where accountgroupid = 10 Order by CH1,CH2, CH3,CH4, CH5,CH6,CH7")
                ' An error from clearing the HSN selection is swallowed here, so the Dr/Cr default
                ' below still runs for customers.
                Try
                    cboHNSCODE.SelectItem(-1)
                    cboHNSCODE.Enabled = False
                Catch ex As Exception
                End Try
                ' The Dr/Cr default is applied only to a new ledger, so an edited ledger keeps its
                ' stored side. Customer and other groups get item 0 and Supplier gets item 1.
                If Not MblnEditMode = True Then cboDRCR.SelectedIndex = 0
            ElseIf cboAccountGroup.Text.ToUpper = "SUPPLIER" Then
                Loadtree.FillTree(trvAccountGroup, "Select * from VWLEDGERTREE where accountgroupid = 11 Order by CH1,CH2, CH3,CH4, CH5,CH6,CH7")
                cboHNSCODE.SelectItem(Val(-1))
                cboHNSCODE.Enabled = False
                If Not MblnEditMode = True Then cboDRCR.SelectedIndex = 1
            Else
                Loadtree.FillTree(trvAccountGroup, "Select * from VWLEDGERTREE Order by CH1,CH2, CH3,CH4, CH5,CH6,CH7")
                cboHNSCODE.Enabled = True
                If Not MblnEditMode = True Then cboDRCR.SelectedIndex = 0

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub cmdSearch_Click(sender As Object, e As EventArgs) Handles cmdSearch.Click
        Try
            ' The search list shows every ledger, ordered by name.
            ShowSearch(Me, "Select LID,LName,LAliasName from tblLedger order by Lname", "LEDGER")
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub trvAccountGroup_Click(sender As Object, e As EventArgs) Handles trvAccountGroup.Click
        ' The flag is set on every click in the tree, whichever node ends up selected.
        NoNodeSelected = True
    End Sub
    Private Sub TableLayoutPanelDCS2_Paint(sender As Object, e As PaintEventArgs)

    End Sub

    Private Sub tgsblnBillWise_KeyDown(sender As Object, e As KeyEventArgs) Handles tgsblnBillWise.KeyDown
        ' The toggle switches and the tree pass their key presses to KeyDownCode, so they share
        ' the form's keyboard navigation.
        KeyDownCode(e)
    End Sub

    Private Sub tgsblnBank_KeyDown(sender As Object, e As KeyEventArgs) Handles tgsblnBank.KeyDown
        KeyDownCode(e)
    End Sub

    Private Sub tgsBlnWallet_KeyDown(sender As Object, e As KeyEventArgs) Handles tgsBlnWallet.KeyDown
        KeyDownCode(e)
    End Sub

    Private Sub tgsblnCoupon_KeyDown(sender As Object, e As KeyEventArgs) Handles tgsblnCoupon.KeyDown
        KeyDownCode(e)
    End Sub

    Private Sub TgsSmswelcom_KeyDown(sender As Object, e As KeyEventArgs) Handles TgsSmswelcom.KeyDown
        KeyDownCode(e)
    End Sub

    Private Sub trvAccountGroup_KeyDown(sender As Object, e As KeyEventArgs) Handles trvAccountGroup.KeyDown
        KeyDownCode(e)
    End Sub

    Private Sub btnMasterSettings_Click(sender As Object, e As EventArgs) Handles btnMasterSettings.Click
        Try
            ' The settings form is shown before Loadwindow is called, and SetVchSettings first
            ' points it at the "Ledger" section.
            frmMasterSettings.MdiParent = frmMDIParent
            frmMasterSettings.SetVchSettings("Ledger")
            frmMasterSettings.Show()
            frmMasterSettings.Loadwindow(True, 504)
            frmMasterSettings.Focus()
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)

        End Try
    End Sub

    Private Sub cboAccountGroup_KeyDown(sender As Object, e As KeyEventArgs) Handles cboAccountGroup.KeyDown
        Try
            ' F3 opens a fresh account-group form in add mode. The combo is handed over through
            ' ControlPassed, so the child form holds a reference to it.
            If e.KeyCode = Keys.F3 Then
                Dim Frm As New frmAccountsGroup
                Frm.MdiParent = frmMDIParent
                Frm.ControlPassed = cboAccountGroup
                Frm.Show()
                Frm.Loadwindow(False, 0)
                Frm.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub CboArea_KeyDown(sender As Object, e As KeyEventArgs) Handles CboArea.KeyDown
        Try
            ' F3 opens the area form to add an area. F4 opens it on the selected area, whose id
            ' comes from ItemData at the selected index; with no selection that lookup fails and
            ' the catch shows the error.
            If e.KeyCode = Keys.F3 Then
                Dim FRM As New frmArea
                FRM.MdiParent = frmMDIParent
                FRM.ControlPassed = CboArea
                FRM.Show()
                FRM.Loadwindow(False, 0)
                FRM.Focus()
            ElseIf e.KeyCode = Keys.F4 Then
                Dim FRM As New frmArea
                FRM.MdiParent = frmMDIParent
                FRM.ControlPassed = CboArea
                FRM.Show()
                FRM.Loadwindow(True, Val(CboArea.ItemData(CboArea.SelectedIndex).ToString))
                FRM.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub cmbState_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbState.KeyDown
        Try
            ' Keys other than F3 and F4 leave before the states form is created, so only those two
            ' keys construct it.
            If e.KeyCode <> Keys.F3 And e.KeyCode <> Keys.F4 Then Exit Sub
            Dim FRM As New frmStates
            FRM.MdiParent = frmMDIParent
            FRM.ControlPassed = cmbState
            If e.KeyCode = Keys.F3 Then
                FRM.Show()
                FRM.Loadwindow(False, 0)
                FRM.Focus()
            ElseIf e.KeyCode = Keys.F4 Then
                FRM.Show()
                FRM.Loadwindow(True, Val(cmbState.ItemData(cmbState.SelectedIndex).ToString))
                FRM.Focus()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub txtAliasName_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAliasName.KeyDown
        Try
            ' Down arrow opens the ledger search. Non-empty alias text is passed along as the
            ' starting search value.
            If e.KeyCode = Keys.Down Then
                If txtAliasName.Text <> "" Then
                    ShowSearch(Me, "Select LID,LName,LAliasName from tblLedger order by Lname", "LEDGER", , txtAliasName.Text)
                Else
                    ShowSearch(Me, "Select LID,LName,LAliasName from tblLedger order by Lname", "LEDGER")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub txtIGSTPer_TextChanged(sender As Object, e As EventArgs) Handles txtIGSTPer.TextChanged
        Try
            ' IGST is split evenly into SGST and CGST, so 18 gives 9 and 9. Text that Val cannot
            ' read counts as 0.
            txtSGSTPer.Text = Val(txtIGSTPer.Text) / 2
            txtCGSTPer.Text = Val(txtIGSTPer.Text) / 2
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub txtOpen_GotFocus(sender As Object, e As EventArgs) Handles txtOpen.GotFocus
        Try
            ' The breakdown panel appears only when cost centres are enabled; otherwise the
            ' opening amount is typed straight into txtOpen.
            If DCSApp.BlnCostCentre = True Then
                PANELOpeningBalance.Visible = True
                PANELOpeningBalance.BringToFront()
                Call loadOpeningdetails()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub dgvOpening_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgvOpening.RowsAdded
    End Sub

    Private Sub dgvOpening_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dgvOpening.DataError
        ' Handling this event stops the grid's default error dialog. A notification is raised only
        ' when the VchDate column is not typed as DateTime; otherwise the bad value is dropped
        ' silently.
        If dgvOpening.Columns("VchDate").ValueType.ToString <> "System.DateTime" Then
            Dim objNotifier As New notifier
            objNotifier.shownotification("Transaction", "Enter Correct Data")
        End If
    End Sub

    ''' <summary>
    ''' Nets all grid rows into lblTotalAmount and moves cboDRCR to the larger side. Debit 500 and
    ''' credit 200 give "300  Dr" and item 0. Equal totals give "0" and leave cboDRCR as it was. No
    ''' value is returned, so callers get 0.
    ''' </summary>
    Private Function CalcTotalOpenAmount() As Integer
        Dim Rowindex As Integer
        Dim Totaldebit As Double
        Dim Totalcredit As Double
        Try
            Totaldebit = 0
            Totalcredit = 0
            lblTotalAmount.Text = 0
            For Rowindex = 0 To dgvOpening.Rows.Count - 1


                ' Math.Abs counts a negative entry as a positive amount in its own column, and Val
                ' turns empty cells into 0.
                Totalcredit = Val(Totalcredit) + Math.Abs(Val(dgvOpening.Rows(Rowindex).Cells("Credit").Value))
                Totaldebit = Val(Totaldebit) + Math.Abs(Val(dgvOpening.Rows(Rowindex).Cells("debit").Value))
            Next

            If Totaldebit = Totalcredit Then
                lblTotalAmount.Text = 0
            ElseIf Totaldebit > Totalcredit Then
                ' The two spaces before Dr or Cr are the separator BtnCancel_Click splits on.
                lblTotalAmount.Text = Math.Abs(Val(Totaldebit) - Val(Totalcredit)) & "  Dr"
                cboDRCR.SelectedIndex = 0
            Else
                lblTotalAmount.Text = Math.Abs(Val(Totaldebit) - Val(Totalcredit)) & "  Cr"
                cboDRCR.SelectedIndex = 1
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Function

    Private Sub cboHNSCODE_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboHNSCODE.SelectedIndexChanged
        ' On Error Resume Next makes each failing statement skip to the next one instead of
        ' raising an error.
        On Error Resume Next
        ' The tax grid reloads only when the user changes HSN on this combo directly. Changes made
        ' from code, such as SelectItem in the account-group handler, do not reload it.
        If Me.ActiveControl.Name <> cboHNSCODE.Name Then Exit Sub
        If cboHNSCODE.SelectedIndex >= 0 Then Call loadtaxgrid()
    End Sub

    ''' <summary>
    ''' Hides the panel and copies the net total back into txtOpen and cboDRCR. For example, "300
    ''' Cr" splits into "300" and "Cr", which sets txtOpen to 300 and selects item 1.
    ''' </summary>
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Try
            PANELOpeningBalance.Visible = False

            ' A zero total has no Dr/Cr part to split, so it is handled on its own and defaults to
            ' item 0.
            If Val(lblTotalAmount.Text) = 0 Then
                txtOpen.Text = Val(lblTotalAmount.Text)
                cboDRCR.Text = cboDRCR.Items(0)

            Else
                Dim strvalue() = Split(lblTotalAmount.Text, "  ")
                txtOpen.Text = Val(strvalue(0))

                If strvalue(1) = "Cr" Then
                    cboDRCR.Text = cboDRCR.Items(1)
                Else
                    cboDRCR.Text = cboDRCR.Items(0)
                End If


            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnOkOpen_Click(sender As Object, e As EventArgs) Handles btnOkOpen.Click
        Try
            ' The total is recalculated first, so the write-back below reads a label that matches
            ' the grid.
            CalcTotalOpenAmount()
            BtnCancel_Click(sender, e)
            ' txtOpen is enabled after the breakdown is accepted, so the amount can still be
            ' edited by hand.
            txtOpen.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub dgvOpening_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvOpening.CellClick
        Try

            Dim navig As String = ""
            ' The value is read from the current cell, which the click has normally just moved to
            ' the clicked cell.
            navig = dgvOpening.CurrentCell.Value

            ' Header clicks (row -1) are never handled by this click logic.
            If e.RowIndex >= 0 Then

                ' Clicking an empty first-column cell on any row after the first reloads the
                ' opening details.
                If navig = Nothing And e.ColumnIndex = 0 And e.RowIndex > 0 Then

                    loadOpeningdetails()

                End If

                ' A cell showing "Delete" removes its row.
                If navig = "Delete" Then

                    dgvOpening.Rows.RemoveAt(e.RowIndex)

                End If


                If e.ColumnIndex = 0 And dgvOpening.Rows(e.RowIndex).Cells(0).Value <> Nothing Then

                    ' The cost-centre name in column 0 is looked up to get its CCID, which is kept
                    ' in the cell's Tag. Doubling single quotes keeps a name with an apostrophe
                    ' inside the SQL string literal.
                    dgvOpening.Rows(e.RowIndex).Cells(0).Tag = GetTableValue("tblCostCentre", "CCID", "where ccname='" & Replace(dgvOpening.Rows(e.RowIndex).Cells(0).Value.ToString, "'", "''") & "'")

                End If

                If e.ColumnIndex = 1 And dgvOpening.Rows(e.RowIndex).Cells(1).Value = Nothing Then

                    ' An empty date defaults to the day before the financial-year start, so
                    ' opening entries fall before the year begins.
                    dgvOpening.Rows(e.RowIndex).Cells(1).Value = FormatDateTime(DateAdd(DateInterval.Day, -1, DCSApp.FyStartDate), DateFormat.ShortDate)

                End If

                ' Debit (column 2) and credit (column 3) exclude each other. If the other column
                ' holds a non-zero amount, this one is locked and the other stays editable;
                ' otherwise the reverse. Each row therefore carries only one side.
                If e.ColumnIndex = 2 Then
                    If dgvOpening.Rows(e.RowIndex).Cells(3).Value <> "" And dgvOpening.Rows(e.RowIndex).Cells(3).Value <> Nothing And Val(dgvOpening.Rows(e.RowIndex).Cells(3).Value) <> 0 Then
                        dgvOpening.Rows(e.RowIndex).Cells(2).ReadOnly = True
                        dgvOpening.Rows(e.RowIndex).Cells(3).ReadOnly = False

                    Else
                        dgvOpening.Rows(e.RowIndex).Cells(2).ReadOnly = False
                        dgvOpening.Rows(e.RowIndex).Cells(3).ReadOnly = True

                    End If
                End If

                If e.ColumnIndex = 3 Then
                    If dgvOpening.Rows(e.RowIndex).Cells(2).Value <> "" And dgvOpening.Rows(e.RowIndex).Cells(2).Value <> Nothing And Val(dgvOpening.Rows(e.RowIndex).Cells(2).Value) <> 0 Then

                        dgvOpening.Rows(e.RowIndex).Cells(3).ReadOnly = True
                        dgvOpening.Rows(e.RowIndex).Cells(2).ReadOnly = False

                    Else
                        dgvOpening.Rows(e.RowIndex).Cells(3).ReadOnly = False
                        dgvOpening.Rows(e.RowIndex).Cells(2).ReadOnly = True

                    End If
                End If


            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub dgvOpening_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvOpening.CellEnter
        Try
            ' Grid cells are entered during loading too, so this logic runs only while the grid
            ' itself has focus.
            If Me.ActiveControl Is Nothing OrElse Me.ActiveControl.Name <> dgvOpening.Name Then Exit Sub

            ' These are the same date default and debit/credit locks as on click, applied when the
            ' user moves into a cell with the keyboard.
            If e.ColumnIndex = 1 And dgvOpening.Rows(e.RowIndex).Cells(1).Value = Nothing Then
                dgvOpening.Rows(e.RowIndex).Cells(1).Value = FormatDateTime(DateAdd(DateInterval.Day, -1, DCSApp.FyStartDate), DateFormat.ShortDate)

            End If

            If e.ColumnIndex = 2 Then
                If dgvOpening.Rows(e.RowIndex).Cells(3).Value <> "" And dgvOpening.Rows(e.RowIndex).Cells(3).Value <> Nothing And Val(dgvOpening.Rows(e.RowIndex).Cells(3).Value) <> 0 Then
                    dgvOpening.Rows(e.RowIndex).Cells(2).ReadOnly = True
                    dgvOpening.Rows(e.RowIndex).Cells(3).ReadOnly = False
                Else
                    dgvOpening.Rows(e.RowIndex).Cells(2).ReadOnly = False
                    dgvOpening.Rows(e.RowIndex).Cells(3).ReadOnly = True
                End If
            End If

            If e.ColumnIndex = 3 Then
                If dgvOpening.Rows(e.RowIndex).Cells(2).Value <> "" And dgvOpening.Rows(e.RowIndex).Cells(2).Value <> Nothing And Val(dgvOpening.Rows(e.RowIndex).Cells(2).Value) <> 0 Then
                    dgvOpening.Rows(e.RowIndex).Cells(3).ReadOnly = True
                    dgvOpening.Rows(e.RowIndex).Cells(2).ReadOnly = False
                Else
                    dgvOpening.Rows(e.RowIndex).Cells(3).ReadOnly = False
                    dgvOpening.Rows(e.RowIndex).Cells(2).ReadOnly = True
                End If
            End If

            ' The total is recalculated on every cell entry, so lblTotalAmount and cboDRCR follow
            ' each edit once the user moves on.
            Call CalcTotalOpenAmount()

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
End Class
