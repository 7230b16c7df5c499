' Handles price-list captions, the batch list for the chosen item and unit, and a landing-cost
' panel where extra charges are entered in dgvExtraCharges. btnLandingCost_Click opens the panel
' and refills the two shared suggestion collections (MACSCSupplierName, MACSCExpenseLedger), which
' EditingControlShowing later attaches to the cell editor by column header. CellEnter and
' CellValidated turn typed ledger names into ledger ids kept in cell Tags, recompute each row's
' Total, and call extracostgrid to sum the grid. extracostgrid writes the sums to the EC text
' boxes and to txtCostAllocation, whose TextChanged copies the amount onto the landing-cost
' button. Closing with Button1 or removing a row then runs CALCTOTAL for the form totals.
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Drawing.Printing
Imports Tulpep.NotificationWindow
Imports ZensaNo.sqlControl

Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of the five price-list rows gives a caption in column 0 and a flag in column 2. A flag
    ''' that Val reads as 0, including non-numeric text, hides that rate's label, text box and
    ''' layout panel. For example, Pricelist(1, 2) = "0" hides lblSRate2, txtSrate2 and tlpSrate2.
    ''' </summary>
    Private Sub pricelistcaption()
        Try
            lblSRate1.Text = DCSApp.Pricelist(0, 0).ToString
            lblSRate1.Visible = IIf(Val(DCSApp.Pricelist(0, 2)) = 0, False, True)
            txtSrate1.Visible = IIf(Val(DCSApp.Pricelist(0, 2)) = 0, False, True)
            tlpSrate1.Visible = IIf(Val(DCSApp.Pricelist(0, 2)) = 0, False, True)
            lblSRate2.Text = DCSApp.Pricelist(1, 0).ToString
            lblSRate2.Visible = IIf(Val(DCSApp.Pricelist(1, 2)) = 0, False, True)
            txtSrate2.Visible = IIf(Val(DCSApp.Pricelist(1, 2)) = 0, False, True)
            tlpSrate2.Visible = txtSrate2.Visible
            lblSRate3.Text = DCSApp.Pricelist(2, 0).ToString
            lblSRate3.Visible = IIf(Val(DCSApp.Pricelist(2, 2)) = 0, False, True)
            txtSrate3.Visible = IIf(Val(DCSApp.Pricelist(2, 2)) = 0, False, True)
            tlpSrate3.Visible = txtSrate3.Visible
            lblSRate4.Text = DCSApp.Pricelist(3, 0).ToString
            lblSRate4.Visible = IIf(Val(DCSApp.Pricelist(3, 2)) = 0, False, True)
            txtSrate4.Visible = IIf(Val(DCSApp.Pricelist(3, 2)) = 0, False, True)
            tlpSrate4.Visible = txtSrate4.Visible
            lblSRate5.Text = DCSApp.Pricelist(4, 0).ToString
            lblSRate5.Visible = IIf(Val(DCSApp.Pricelist(4, 2)) = 0, False, True)
            txtSrate5.Visible = IIf(Val(DCSApp.Pricelist(4, 2)) = 0, False, True)
            tlpSrate5.Visible = txtSrate5.Visible
            If Val(DCSApp.Pricelist(4, 2)) = 0 Then

            Else

            End If
        Catch ex As Exception
            ' Any failure, such as a price-list index out of range, is reported in a box titled
            ' with the product name, and the remaining rows are left as they were.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try
    End Sub
    ''' <summary>
    ''' Reloads cboBatch with the stock batches of the item in txtItemName.Tag. When On Error Resume
    ''' Next is in effect, a failing statement is skipped and the next one runs.
    ''' </summary>
    Private Sub cmbUnit_Validated(sender As Object, e As EventArgs) Handles cmbUnit.Validated
        On Error Resume Next

        ' When cboBatch.Tag already holds the item-unit key, for example "42-3" for item 42 with
        ' unit data 3, the list is kept so the current batch choice is not wiped.
        If cboBatch.Tag IsNot Nothing AndAlso cmbUnit.SelectedIndex >= 0 AndAlso cboBatch.Tag.ToString = txtItemName.Tag & "-" & cmbUnit.ItemData(cmbUnit.SelectedIndex).ToString Then
            Exit Sub
        End If
        ' A blank or non-numeric item Tag gives Val 0, meaning no item is chosen and there is
        ' nothing to load.
        If Val(txtItemName.Tag) = 0 Then
            Exit Sub
        End If

        Dim minammount As String = ""
        ' With a single unit, no unit filter is added and every batch of the item is listed.
        ' Otherwise the filter uses the selected unit's ItemData, and with no selection it falls
        ' back to all units.
        If cmbUnit.Items.Count = 1 Then
            minammount = ""
        Else
            If cmbUnit.SelectedIndex >= 0 Then
                minammount = " and unitid= " & cmbUnit.ItemData(cmbUnit.SelectedIndex)
            End If
        End If
        ' The item id passes through Val, so only a number is concatenated into the query. Batches
        ' are ordered by BatchUnique.
        mdlMain.loadcontrol(cboBatch, "SELECT        ItemStockID, BatchUnique, UnitID         FROM dbo.vwstockqty WHERE        (ItemStockID > 0) and itemID=" _
                               & Val(txtItemName.Tag) & minammount & "   Order by BatchUnique", False, False, False, False)
        ' The comparison ignores case. In every batch mode except this one, an "<AutoBatch>" entry
        ' with data 0 is appended after the loaded batches.
        If lblbatchMode.Text.ToUpper <> "BoardRate Product Single Barcode".ToUpper Then
            cboBatch.AddItem("<AutoBatch>", 0, "", 0)
        End If

    End Sub

    Private Sub cboBatch_Validated(sender As Object, e As EventArgs) Handles cboBatch.Validated

    End Sub

    Private Sub headingPanel_Paint(sender As Object, e As PaintEventArgs) Handles headingPanel.Paint

    End Sub


    Private Sub cmbStaff_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbStaff.SelectedIndexChanged

    End Sub

    Private Sub cmbMOP_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMOP.SelectedIndexChanged


    End Sub
    ''' <summary>
    ''' Shows the panel on top, 400 pixels narrower than the form and centred on it. Clearing before
    ''' refilling keeps the suggestion lists free of duplicates and picks up ledgers added since the
    ''' panel was last opened. Autosize is switched off so the fixed widths hold. The grid needs at
    ''' least nine columns, or the width assignments throw and the catch reports it.
    ''' </summary>
    Private Sub btnLandingCost_Click(sender As Object, e As EventArgs) Handles btnLandingCost.Click
        Try
            panelExtraCharges.Show()
            panelExtraCharges.BringToFront()

            panelExtraCharges.BackColor = My.Settings.MyBGColor
            panelExtraCharges.Width = Me.Width - 400
            panelExtraCharges.Left = (Me.Width - panelExtraCharges.Width) / 2
            panelExtraCharges.Top = (Me.Height - panelExtraCharges.Height) / 2

            lblEcCharges.Font = New Font(My.Settings.FontName, Convert.ToSingle(16), FontStyle.Regular)
            lblEcCharges.BackColor = My.Settings.MyContrastColor

            MACSCSupplierName.Clear()
            MACSCExpenseLedger.Clear()
            ' Ledgers in account group 11 become supplier-name suggestions, and those in group 9
            ' become expense-ledger suggestions, both sorted by name.
            addAutocomplete(MACSCSupplierName, " Select dbo.tblLedger.LName FROM            dbo.tblLedger INNER JOIN dbo.tblAccountGroup ON dbo.tblLedger.AccountGroupID = dbo.tblAccountGroup.AccountGroupID WHERE(dbo.tblAccountGroup.AccountGroupID = 11) Order by dbo.tblLedger.LName")
            addAutocomplete(MACSCExpenseLedger, " Select dbo.tblLedger.LName FROM            dbo.tblLedger INNER JOIN dbo.tblAccountGroup ON dbo.tblLedger.AccountGroupID = dbo.tblAccountGroup.AccountGroupID WHERE(dbo.tblAccountGroup.AccountGroupID = 9) Order by dbo.tblLedger.LName")

            dgvExtraCharges.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None

            dgvExtraCharges.Columns(0).Width = 200
            dgvExtraCharges.Columns(1).Width = 210
            dgvExtraCharges.Columns(2).Width = 90
            dgvExtraCharges.Columns(3).Width = 90
            dgvExtraCharges.Columns(4).Width = 90
            dgvExtraCharges.Columns(5).Width = 90
            dgvExtraCharges.Columns(6).Width = 90
            dgvExtraCharges.Columns(7).Width = 90
            dgvExtraCharges.Columns(8).Width = 190

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Adds the first field of each row until eof. If the query fails partway, the rows already
    ''' added stay in the collection and the message is shown.
    ''' </summary>
    Sub addAutocomplete(ByVal col As AutoCompleteStringCollection, ByVal Sql As String)
        Try
            Dim SQLLedger As New sqlControl
            SQLLedger.Open(Sql)
            Do While Not SQLLedger.eof
                col.Add(SQLLedger.fields(0))
                SQLLedger.MoveNext()
            Loop

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' A DBNull cell is set to 0 instead of being read. A cell reading "Yes" shows its Tag. A cell
    ''' reading "X" offers to delete its row.
    ''' </summary>
    Private Sub dgvExtraCharges_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvExtraCharges.CellClick
        Try
            Dim mm As String = ""
            If Not IsDBNull(dgvExtraCharges.CurrentCell.Value) Then
                mm = dgvExtraCharges.CurrentCell.Value
            Else
                dgvExtraCharges.CurrentCell.Value = 0
            End If
            If mm = "Yes" Then
                MsgBox(dgvExtraCharges.CurrentCell.Tag)
            End If
            If mm = "X" Then
                ' A click on the header row (index -1) is ignored.
                If e.RowIndex < 0 Then Exit Sub

                ' vbDefaultButton2 makes No the default, so pressing Enter does not delete the
                ' row.
                If MsgBox("Do you want to remove this item '" & dgvExtraCharges.Item(1, e.RowIndex).Value & "'", MsgBoxStyle.Question + vbYesNo + vbDefaultButton2) = MsgBoxResult.Yes Then

                    ' Removing the row runs extracostgrid first and CALCTOTAL second, so the form
                    ' totals are recomputed only after the charge sums and txtCostAllocation have
                    ' been refreshed.
                    dgvExtraCharges.Rows.RemoveAt(e.RowIndex)
                    extracostgrid()

                    CALCTOTAL()
                End If

            End If
            Exit Sub


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub dgvExtraCharges_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvExtraCharges.CellEndEdit

    End Sub

    ''' <summary>
    ''' In the first two columns, the cell text is looked up as a ledger alias, with single quotes
    ''' doubled inside the SQL literal. On a match, the ledger's LID goes into the cell Tag. With no
    ''' match, the text is blanked and Tag is set to 0, so an unknown name cannot remain. Errors
    ''' here are swallowed.
    ''' </summary>
    Private Sub dgvExtraCharges_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvExtraCharges.CellEnter
        Try
            If dgvExtraCharges(e.ColumnIndex, e.RowIndex).Value Is Nothing Then
                Exit Sub
            End If

            Select Case e.ColumnIndex
                Case 0, 1
                    Dim CSSQL As String
                    CSSQL = "Select LID from tblLedger where LaliasNAme='" & dgvExtraCharges(e.ColumnIndex, e.RowIndex).Value.ToString.Replace("'", "''") & "'"
                    Dim SQLExpenseLedger As New sqlControl
                    SQLExpenseLedger.Open(CSSQL)
                    If Not SQLExpenseLedger.eof Then
                        dgvExtraCharges(e.ColumnIndex, e.RowIndex).Tag = Val(SQLExpenseLedger("LID"))
                    Else
                        dgvExtraCharges(e.ColumnIndex, e.RowIndex).Value = ""
                        dgvExtraCharges(e.ColumnIndex, e.RowIndex).Tag = 0
                    End If

            End Select

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs the ledger lookup again so a name typed into the cell is resolved when the user leaves
    ''' it. An edit to Taxable or Tax sets Total = Tax + Taxable in the GBizAmt format; for example
    ''' Taxable 100 and Tax 18 give 118, and then the grid is re-summed.
    ''' </summary>
    Private Sub dgvExtraCharges_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles dgvExtraCharges.CellValidated
        Try
            If dgvExtraCharges(e.ColumnIndex, e.RowIndex).Value Is Nothing Then
                Exit Sub
            End If
            dgvExtraCharges_CellEnter(sender, e)

            Select Case e.ColumnIndex
                ' Columns are found by name, so this still works if the Taxable and Tax columns
                ' are moved.
                Case Val(dgvExtraCharges.Columns("Taxable").Index), Val(dgvExtraCharges.Columns("Tax").Index)
                    ' An empty partner cell counts as 0, so entering only Taxable still produces a
                    ' Total.
                    If dgvExtraCharges(dgvExtraCharges.Columns("Taxable").Index, e.RowIndex).Value Is Nothing Then
                        dgvExtraCharges(dgvExtraCharges.Columns("Taxable").Index, e.RowIndex).Value = 0
                    End If
                    If dgvExtraCharges(dgvExtraCharges.Columns("Tax").Index, e.RowIndex).Value Is Nothing Then
                        dgvExtraCharges(dgvExtraCharges.Columns("Tax").Index, e.RowIndex).Value = 0
                    End If
                    dgvExtraCharges(dgvExtraCharges.Columns("Total").Index, e.RowIndex).Value = Format(Val(dgvExtraCharges(dgvExtraCharges.Columns("Tax").Index, e.RowIndex).Value) + Val(dgvExtraCharges(dgvExtraCharges.Columns("Taxable").Index, e.RowIndex).Value), DCSApp.GBizAmt)

                    extracostgrid()
                Case Else
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the three sums to 0 and, for each row, adds that row's value to the running text
    ''' re-read with Val. Empty cells, including those in a blank new row, add nothing. For example,
    ''' row totals of 118 and 50 give 168. That figure is copied to txtCostAllocation, which updates
    ''' the button caption.
    ''' </summary>
    Private Sub extracostgrid()
        Try
            txtECtax.Text = "0"
            txtECtaxable.Text = "0"
            txtECtotal.Text = "0"
            For i As Integer = 0 To dgvExtraCharges.Rows.Count - 1
                txtECtax.Text = Format(Val(txtECtax.Text) _
                    + Val(dgvExtraCharges(dgvExtraCharges.Columns("Tax").Index, i).Value), DCSApp.GBizAmt)

                txtECtaxable.Text = Format(Val(txtECtaxable.Text) _
                    + Val(dgvExtraCharges(dgvExtraCharges.Columns("Taxable").Index, i).Value), DCSApp.GBizAmt)

                txtECtotal.Text = Format(Val(txtECtotal.Text) _
                    + Val(dgvExtraCharges(dgvExtraCharges.Columns("Total").Index, i).Value), DCSApp.GBizAmt)
            Next
            txtCostAllocation.Text = txtECtotal.Text
        Catch ex As Exception
            MsgBox(ex.Message & " EC GRID CALC")
        End Try
    End Sub
    ''' <summary>
    ''' Accepts digits, backspace and a single decimal point. And binds tighter than Or, so "." is
    ''' rejected only when the text already contains one; typing "." into "12.5" is refused.
    ''' Rejected keys are blanked and marked handled.
    ''' </summary>
    Private Sub TextBox_keyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            Dim tb As TextBox = CType(sender, TextBox)

            If (InStr("1234567890.", e.KeyChar) = 0 And (Asc(e.KeyChar) <> 8) Or e.KeyChar = "." And InStr(tb.Text, ".") > 0) Then
                e.KeyChar = ChrW(0)
                e.Handled = True
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Same filter without the decimal point: only digits and backspace pass.
    ''' </summary>
    Private Sub TextBox_keyPress1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            Dim tb As TextBox = CType(sender, TextBox)

            If (InStr("1234567890", e.KeyChar) = 0 And (Asc(e.KeyChar) <> 8)) Then
                e.KeyChar = ChrW(0)
                e.Handled = True
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Blocks digits and the listed symbols; letters and all other characters pass.
    ''' </summary>
    Private Sub TextBox_keyPress2(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            If InStr("1234567890!@#$%^&*()_+=-", e.KeyChar) > 0 Then
                e.KeyChar = ChrW(0)
                e.Handled = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    ''' <summary>
    ''' The grid reuses one editing TextBox across cells. The KeyPress filter is therefore removed
    ''' first and re-added only for Taxable and Tax, so it does not carry over to text columns or
    ''' get attached more than once.
    ''' </summary>
    Private Sub dgvExtraCharges_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvExtraCharges.EditingControlShowing
        Try
            Dim strHeader As String = dgvExtraCharges.Columns(dgvExtraCharges.CurrentCell.ColumnIndex).HeaderText
            RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf TextBox_keyPress

            Dim tb As TextBox = TryCast(e.Control, TextBox)
            If tb IsNot Nothing Then

                tb.AutoCompleteMode = AutoCompleteMode.Suggest
                tb.AutoCompleteSource = AutoCompleteSource.CustomSource

                ' Header text must match exactly, including case. The ledger columns get the
                ' suggestion lists filled when the panel was opened.
                If strHeader.Equals("ExpenseLedger") Then
                    tb.AutoCompleteCustomSource = MACSCExpenseLedger
                ElseIf strHeader.Equals("SupplierName") Then
                    tb.AutoCompleteCustomSource = MACSCSupplierName
                ElseIf strHeader.Equals("Taxable") Then
                    AddHandler CType(e.Control, TextBox).KeyPress, AddressOf TextBox_keyPress
                ElseIf strHeader.Equals("Tax") Then
                    AddHandler CType(e.Control, TextBox).KeyPress, AddressOf TextBox_keyPress

                ElseIf strHeader.Equals("VatType") Then

                    ' Suggestions follow the tax mode: 0 gives NONE; 1 gives VAT and NONE; 2 gives
                    ' GST, Reverce Charge and NONE. Any other mode gives an empty list.
                    Dim col As New System.Windows.Forms.AutoCompleteStringCollection()
                    If DCSApp.IntTaxmodeNONEVATGST = 0 Then
                        col.Add("NONE")
                    ElseIf DCSApp.IntTaxmodeNONEVATGST = 1 Then
                        col.Add("VAT")
                        col.Add("NONE")
                    ElseIf DCSApp.IntTaxmodeNONEVATGST = 2 Then
                        col.Add("GST")
                        col.Add("Reverce Charge")
                        col.Add("NONE")
                    End If
                    tb.AutoCompleteCustomSource = col
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Enter moves to the next column. From the last column it moves to the first cell of the next
    ''' row, and on the last row it stays put. Setting Handled stops the grid's default move down
    ''' one row.
    ''' </summary>
    Private Sub dgvExtraCharges_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvExtraCharges.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                Dim col As Integer = dgvExtraCharges.ColumnCount
                Dim row As Integer = dgvExtraCharges.RowCount
                Dim cur As DataGridViewCell = Me.dgvExtraCharges.CurrentCell
                If cur.ColumnIndex = col - 1 Then
                    If cur.RowIndex < row - 1 Then
                        dgvExtraCharges.CurrentCell = dgvExtraCharges(0, cur.RowIndex + 1)
                    End If
                Else
                    dgvExtraCharges.CurrentCell = dgvExtraCharges(cur.ColumnIndex + 1, cur.RowIndex)
                End If
                e.Handled = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub dgvExtraCharges_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgvExtraCharges.RowsAdded
        Try

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Hides the panel without recomputing the form totals.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs)
        Try
            panelExtraCharges.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the panel and then recalculates the form totals with CALCTOTAL.
    ''' </summary>
    Private Sub Button1_Click_2(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ' Changing the current cell ends any edit in progress, so the validation of that cell
            ' runs and its row Total and the sums are updated before the panel closes.
            dgvExtraCharges.CurrentCell = dgvExtraCharges(0, dgvExtraCharges.Rows.Count - 1)
            dgvExtraCharges.CurrentCell.Value = ""

            For i As Integer = 0 To dgvExtraCharges.Rows.Count - 1
                If Val(dgvExtraCharges(dgvExtraCharges.Columns("Total").Index, i).Value) = 0 Then
                End If
                If Val(dgvExtraCharges(dgvExtraCharges.Columns("SupplierName").Index, i).Tag) = 0 Then
                End If
                If Val(dgvExtraCharges(dgvExtraCharges.Columns("ExpenseLedger").Index, i).Tag) = 0 Then
                End If
            Next
            panelExtraCharges.Visible = False
            CALCTOTAL()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the landing-cost button caption equal to the current extra-charge total.
    ''' </summary>
    Private Sub txtCostAllocation_TextChanged(sender As Object, e As EventArgs) Handles txtCostAllocation.TextChanged
        Try
            btnLandingCost.Text = txtCostAllocation.Text
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

End Class
