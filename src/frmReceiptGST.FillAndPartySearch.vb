' Builds entry rows in the DGVItem grid from the ledger, amount and quantity boxes, and handles
' keyboard lookups on the party search box. btnFill_Click checks that a ledger name and amount are
' entered, reuses the last grid row unless its ledger-code tag is nonzero, writes that row's
' cells, resets the search inputs and calls CALCTOTAL. It then appends a fresh row, focuses
' txtSearch and scrolls to the new last row. In the party box, Enter calls FillParty and moves
' focus to item search or the mobile number box, F12 opens the ledger sub-window linked to this
' form, and F4 opens the customer form for the mobile number's tag.
Partial Public Class frmReceiptGST
    Inherits System.Windows.Forms.Form

#Region "Then Your Subrutines"
    ''' <summary>
    ''' Column positions passed to DGVItem.Item for the CGST, net amount and ledger ID cells.
    ''' </summary>
    Private Const cCGST As Integer = 10
    Private Const cNetAmount As Integer = 11
    Private Const CledgerID As Integer = 12
    Private Sub btnFill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFill.Click
        Try
            If txtLedgerName.Text.ToString = "" Then
                NotifyIcon("ButtonFill", "Please enter Item details.", 5000)
                Exit Sub
            ElseIf txtAmount.Text.ToString = "" Then
                NotifyIcon("ButtonFill", "Please enter Amount.", 5000)
                Exit Sub
            End If

            If Me.DGVItem.Rows.Count = 0 Then
                AddRow()
            End If
            ' Val of an empty or zero CLedgerCode tag gives 0, so such a row counts as unused and
            ' is filled in place; any nonzero code means the row is taken and a new one is
            ' appended first.
            If Val(DGVItem.Item(CLedgerCode, DGVItem.RowCount - 1).Tag) <> 0 Then
                AddRow()
            End If
            ' The serial number equals the row count, so the third row gets 3.
            DGVItem.Item(CSlNo, DGVItem.Rows.Count - 1).Value = DGVItem.Rows.Count
            DGVItem.Item(CLedgerCode, DGVItem.Rows.Count - 1).Value = txtSearch.Text.ToString
            DGVItem.Item(CLedgerCode, DGVItem.Rows.Count - 1).Tag = Val(txtSearch.Tag)
            DGVItem.Item(CLedgerName, DGVItem.Rows.Count - 1).Value = txtLedgerName.Text.ToString
            DGVItem.Item(CLedgerName, DGVItem.Rows.Count - 1).Tag = Convert.ToString(txtLedgerName.Tag)
            ' A missing ledger tag is stored as 0 instead of Nothing.
            If txtLedgerName.Tag IsNot Nothing Then
                DGVItem.Item(CLedgerName, DGVItem.Rows.Count - 1).Tag = txtLedgerName.Tag
            Else
                DGVItem.Item(CLedgerName, DGVItem.Rows.Count - 1).Tag = 0
            End If
            DGVItem.Item(CQty, DGVItem.Rows.Count - 1).Value = Val(txtQty.Text)

            DGVItem.Item(cAmount, DGVItem.Rows.Count - 1).Value = FormatAmt(Val(txtAmount.Text), "")
            DGVItem.Item(ctaxable, DGVItem.Rows.Count - 1).Value = "dbltaxableValueAfterItemDiscount"
            DGVItem.Item(ctaxPer, DGVItem.Rows.Count - 1).Value = FormatAmt(Val(Val(dgvItemMaster.Item(1, 3).Value)), DCSApp.Gdecimal)

            DGVItem.Item(ctax, DGVItem.Rows.Count - 1).Value = FormatAmt(Val(dbltaxAmount), DCSApp.Gdecimal)
            ' The IGST, SGST and CGST cells are always zeroed here; only the tax and net amount
            ' cells carry values.
            DGVItem.Item(cIGST, DGVItem.Rows.Count - 1).Value = 0
            DGVItem.Item(cSGST, DGVItem.Rows.Count - 1).Value = 0
            DGVItem.Item(cCGST, DGVItem.Rows.Count - 1).Value = 0
            DGVItem.Item(cNetAmount, DGVItem.Rows.Count - 1).Value = FormatAmt(Val(txtNetAmount.Text.ToString()), DCSApp.Gdecimal)
            DGVItem.Item(CledgerID, DGVItem.Rows.Count - 1).Value = txtLedgerName.Tag
            txtSearch.Text = ""
            txtQty.Text = 1
            ' Runs after the row's cells are written, so the totals include the new row.
            CALCTOTAL()
        Catch ex As Exception
            MsgBox(Err.Description, vbInformation)
        End Try
        ' Sits in its own Try, so AddRow still runs when filling the row failed; if AddRow fails,
        ' the method exits before the focus and scroll steps.
        Try
            AddRow()
        Catch ex As Exception
            MsgBox(Err.Description, vbInformation)
            Exit Sub
        End Try
        Try
            txtSearch.Focus()
        Catch ex As Exception
        End Try
        ' Clears the selection, scrolls to the last row and selects it; errors here are ignored.
        Try
            DGVItem.ClearSelection()
            DGVItem.FirstDisplayedScrollingRowIndex = DGVItem.RowCount - 1
            DGVItem.Rows(DGVItem.RowCount - 1).Selected = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmreceipt_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim Rpos_X, Rpos_Y As Single

        ' Centres the form in the MDI parent's client area and raises it by 30 pixels; for a
        ' client width of 1000 and a form width of 600, X is 200.
        Rpos_X = (frmMDIParent.ClientSize.Width - Me.Width) / 2
        Rpos_Y = (frmMDIParent.ClientSize.Height - Me.Height) / 2 - 30
        Me.SetBounds(Rpos_X, Rpos_Y, Me.Width, Me.Height)

        Me.MdiParent = frmMDIParent
        Me.Icon = frmMDIParent.Icon
        Dim lang As mylanguage = New mylanguage()
        Try
            lang.SetLanguageinForm(Me)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)


        End Try
    End Sub

    Private Sub txtpartySearch_GotFocus(sender As Object, e As System.EventArgs) Handles txtpartySearch.GotFocus
        textboxgotfocus(txtpartySearch)
    End Sub

    Public Sub txtpartySearch_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtpartySearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' When FillParty returns true, focus goes to the item search box; otherwise it goes to
            ' the mobile number box if that box is enabled and visible.
            If FillParty(txtpartySearch.Text.ToString, "") Then
                txtSearch.Focus()
            Else
                If txtMobileNo.Enabled And txtMobileNo.Visible Then
                    txtMobileNo.Focus()
                Else
                    txtSearch.Focus()
                End If
            End If


        ElseIf e.KeyCode = Keys.F12 Then
            frmsubWindowLedger.Show()
            With frmsubWindowLedger
                .txtSearch.Text = ""
                .MdiParent = frmMDIParent
                Dim i As Integer
                i = Val(txtpartySearch.Tag)
                ' The sub-window gets this text box and this form through CONTROLPASSED and
                ' formpassedreceipt before SetFormType is called with "PARTY".
                .CONTROLPASSED = txtpartySearch
                .formpassedreceipt = Me
            End With
            frmsubWindowLedger.SetFormType("", "PARTY", 0, "")
            frmsubWindowLedger.Focus()
            frmsubWindowLedger.txtSearch.Focus()
        ElseIf e.KeyCode = Keys.F3 Then
        ElseIf e.KeyCode = Keys.F4 And Val(txtMobileNo.Tag) > 0 Then
            Try
                ' F4 only reaches this line when the mobile number's tag is positive; exceptions
                ' from LoadForm are discarded.
                If LoadForm("Customer", True, Val(txtMobileNo.Tag), False, 0, 0, False, False, Nothing, False, Nothing, "") = False Then MsgBox("Could not open window")
            Catch ex As Exception

            End Try
        End If

    End Sub

    Private Sub txtpartySearch_LostFocus(sender As Object, e As System.EventArgs) Handles txtpartySearch.LostFocus
        textboxlostfocus(txtpartySearch)
    End Sub


    Private Sub txtpartySearch_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtpartySearch.TextChanged
        Try
            ' Emptying the party text also clears the GST and mobile number fields.
            If txtpartySearch.Text.Length = 0 Then
                txtGSTNo.Text = ""
                txtMobileNo.Text = ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

#End Region
End Class
