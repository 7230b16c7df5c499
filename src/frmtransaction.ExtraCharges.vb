' Manages the extra-charges grid on the transaction form. It filters keystrokes, gives
' autocomplete per column, and moves across cells on Enter. It also loads, inserts or deletes the
' grid's rows in tblExtraCharges for the current voucher type and invoice. Each grid cell shows
' display text in Value, while the SupplierName and ExpenseLedger cells keep ledger ids in Tag;
' the save path reads those Tags, so anything that fills the grid must set both. The remaining
' handlers cover panel sizing and tooltips, an order-assist dialog whose results go through the
' normal item-fill path, gift voucher checks against a validity window, and a helper that cuts
' long item names into fixed-width pieces.
Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lets only the ten digits and backspace (Asc 8) through. Any other key is replaced with
    ''' ChrW(0) and marked Handled, so the text box never receives it.
    ''' </summary>
    Private Sub TextBox_keyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Dim txt As TextBox = sender
        If InStr("1234567890", e.KeyChar) = 0 And Asc(e.KeyChar) <> 8 Then 'backspace
            e.KeyChar = ChrW(0)
            e.Handled = True
            Return
        End If
    End Sub
    ''' <summary>
    ''' Blocks the digits and the listed symbols, because InStr returns a position above zero only
    ''' for characters in that list. Letters, space, backspace and any other key pass through
    ''' unchanged.
    ''' </summary>
    Private Sub TextBox_keyPress2(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        If InStr("1234567890!@#$%^&*()_+=-", e.KeyChar) > 0 Then
            e.KeyChar = ChrW(0)
            e.Handled = True
            Return
        End If
    End Sub
#Region "ExpenseLedgers"

#End Region
    ''' <summary>
    ''' The grid reuses one editing TextBox for all its text columns. The KeyPress handler is
    ''' therefore detached first and re-attached only for Taxable and Tax. Without the removal, a
    ''' filter added while editing Tax would keep acting on text typed later into SupplierName.
    ''' </summary>
    Private Sub dgvExtraCharges_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvExtraCharges.EditingControlShowing
        ' Columns are matched by header text, not by column name. The case-sensitive Equals checks
        ' below depend on the headers reading exactly these strings.
        Dim lvwcurrentcolumn As String = dgvExtraCharges.Columns(dgvExtraCharges.CurrentCell.ColumnIndex).HeaderText
        RemoveHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf TextBox_keyPress
        Dim autoText As TextBox = TryCast(e.Control, TextBox)
        If autoText IsNot Nothing Then
            ' Suggest shows a drop-down of matches without completing text inline. The list itself
            ' comes from the custom source chosen per column below, so columns with no branch keep
            ' whatever source was last assigned to the shared TextBox.
            autoText.AutoCompleteMode = AutoCompleteMode.Suggest
            autoText.AutoCompleteSource = AutoCompleteSource.CustomSource

            If lvwcurrentcolumn.Equals("ExpenseLedger") Then
                autoText.AutoCompleteCustomSource = MACSCExpenseLedger
            ElseIf lvwcurrentcolumn.Equals("SupplierName") Then
                autoText.AutoCompleteCustomSource = MACSCSupplierName
            ElseIf lvwcurrentcolumn.Equals("Taxable") Then
                AddHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf TextBox_keyPress
            ElseIf lvwcurrentcolumn.Equals("Tax") Then
                AddHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf TextBox_keyPress

            ElseIf lvwcurrentcolumn.Equals("VatType") Then
                ' A new collection is built on every edit, based on DCSApp.IntTaxmodeNONEVATGST.
                ' Mode 0 offers NONE; mode 1 offers VAT and NONE; mode 2 offers GST, "Reverce
                ' Charge" and NONE. Any other value leaves the collection empty, so no suggestions
                ' appear.
                Dim mcolTaxtype As New AutoCompleteStringCollection()
                If DCSApp.IntTaxmodeNONEVATGST = 0 Then
                    mcolTaxtype.Add("NONE")
                ElseIf DCSApp.IntTaxmodeNONEVATGST = 1 Then
                    mcolTaxtype.Add("VAT")
                    mcolTaxtype.Add("NONE")
                ElseIf DCSApp.IntTaxmodeNONEVATGST = 2 Then
                    mcolTaxtype.Add("GST")
                    mcolTaxtype.Add("Reverce Charge")
                    mcolTaxtype.Add("NONE")
                End If
                autoText.AutoCompleteCustomSource = mcolTaxtype
            End If
        End If

    End Sub
    ''' <summary>
    ''' Enter moves right within the row, and the last column wraps to column 0 of the next row. For
    ''' example, with 5 columns, a cell at column 4 of row 2 moves to column 0 of row 3. Setting
    ''' Handled stops the grid's own Enter behaviour of moving down.
    ''' </summary>
    Private Sub dgvExtraCharges_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvExtraCharges.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim colCount As Integer = dgvExtraCharges.ColumnCount
            Dim rowCount As Integer = dgvExtraCharges.RowCount
            Dim cell As DataGridViewCell = dgvExtraCharges.CurrentCell

            If (cell.ColumnIndex = colCount - 1) Then
                ' The wrap is skipped only on the grid's final row. When AllowUserToAddRows is on,
                ' that final row is the blank new-row, so the cell stays put there.
                If (cell.RowIndex < rowCount - 1) Then
                    dgvExtraCharges.CurrentCell = dgvExtraCharges(0, cell.RowIndex + 1)
                End If
            Else
                dgvExtraCharges.CurrentCell = dgvExtraCharges(cell.ColumnIndex + 1, cell.RowIndex)
            End If

            e.Handled = True
        End If
    End Sub

    Private Sub dgvExtraCharges_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvExtraCharges.RowsAdded
        Try
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Changing CurrentCell ends any edit in progress, so the last typed value is committed before
    ''' the panel closes. After that, the panel is hidden and CALCTOTAL(False) recomputes the form's
    ''' totals.
    ''' </summary>
    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim introw As Integer
        dgvExtraCharges.CurrentCell = dgvExtraCharges(0, dgvExtraCharges.Rows.Count - 1)
        dgvExtraCharges.CurrentCell.Value = ""
        For introw = 0 To dgvExtraCharges.Rows.Count - 1
            If Val(dgvExtraCharges.Item(dgvExtraCharges.Columns("Total").Index, introw).Value) = 0 Then
            End If
            If Val(dgvExtraCharges.Item(dgvExtraCharges.Columns("SupplierName").Index, introw).Tag) = 0 Then 'no party selected 
            End If
            If Val(dgvExtraCharges.Item(dgvExtraCharges.Columns("ExpenseLedger").Index, introw).Tag) = 0 Then 'no Narration selected 
            End If
        Next
        panelExtraCharges.Visible = False
        CALCTOTAL(False)
    End Sub
    ''' <summary>
    ''' Mirrors the cost allocation text onto the landing-cost button, so the button caption always
    ''' shows the current value.
    ''' </summary>
    Private Sub txtCostAllocation_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCostAllocation.TextChanged
        btnLandingCost.Text = txtCostAllocation.Text
    End Sub
    ''' <summary>
    ''' Works in one of three modes. When blnLoadGrid is set, it reloads the grid from the database
    ''' and returns. Otherwise, Blndelete removes every row for this voucher type and InvID, or else
    ''' each valid grid row is inserted. Insert mode does not remove existing rows, so saving twice
    ''' without a delete call in between stores the charges twice. Any exception is swallowed with
    ''' no message, which can leave the grid or table partly updated.
    ''' </summary>
    Private Sub InsertDeleteExtraCosts(ByVal Blndelete As Boolean, ByRef InvID As Long, Optional ByVal blnLoadGrid As Boolean = False)
        Try
            Dim sqlCnn As New sqlControl
            If blnLoadGrid Then

                Dim sqlcmd As New sqlControl
                ' tblLedger is joined twice. Alias tblLedger_1, matched on CrLID, supplies the
                ' supplier name, and the plain join on DrLID supplies the expense ledger name.
                ' Because both are inner joins, a charge whose ledger id has no matching ledger
                ' row is not loaded.
                Dim CMDtext As String = " SELECT    DrLID,CrLID,     " & _
                    "dbo.tblExtraCharges.ECID, tblLedger_1.LAliasName AS SupplierName, " &
                "dbo.tblLedger.LAliasName AS ExpenseLedger, " &
                "dbo.tblExtraCharges.RefNo, dbo.tblExtraCharges.DocumentNo, " &
                    "dbo.tblExtraCharges.TaxMode, dbo.tblExtraCharges.Taxable, " &
                    "dbo.tblExtraCharges.Tax, dbo.tblExtraCharges.Total " &
                    "FROM            dbo.tblExtraCharges INNER JOIN  " &
                    "dbo.tblLedger AS tblLedger_1 ON " &
                    "dbo.tblExtraCharges.CrLID = tblLedger_1.LID INNER JOIN " &
                    "dbo.tblLedger ON dbo.tblExtraCharges.DrLID = dbo.tblLedger.LID WHERE        (dbo.tblExtraCharges.InvID = " & InvID & ") AND (dbo.tblExtraCharges.vchTypeID =" & mytrans.MVchTypeID & ")"
                sqlcmd.Open(CMDtext)
                ' The grid is cleared and the three total boxes are reset to "0" before loading,
                ' so the sums below start from zero.
                dgvExtraCharges.Rows.Clear()
                txtECtax.Text = "0"
                txtECtaxable.Text = "0"
                txtECtotal.Text = "0"
                With dgvExtraCharges
                    .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                    ' New-row is turned off while filling, so RowCount - 1 always points at the
                    ' row just added. With it on, Rows.Add inserts above the blank new-row, and
                    ' RowCount - 1 would address that blank row instead.
                    .AllowUserToAddRows = False
                    While Not sqlcmd.eof
                        .Rows.Add()
                        .Item(.Columns("SupplierName").Index, dgvExtraCharges.RowCount - 1).Value = sqlcmd.Item("supplierName")

                        ' The ledger id goes into Tag while Value keeps the name. The insert path
                        ' later reads the id back with Val(Tag), never from the text.
                        .Item(.Columns("SupplierName").Index, .RowCount - 1).Tag = sqlcmd.Item("CrLID")
                        .Item(.Columns("ExpenseLedger").Index, .RowCount - 1).Value = sqlcmd.Item("ExpenseLedger")

                        .Item(.Columns("ExpenseLedger").Index, .RowCount - 1).Tag = sqlcmd.Item("DrLID")
                        .Item(.Columns("DocumentNo").Index, .RowCount - 1).Value = sqlcmd.Item("DocumentNo")

                        .Item(.Columns("RefNo").Index, .RowCount - 1).Value = sqlcmd.Item("RefNo")
                        .Item(.Columns("VatType").Index, .RowCount - 1).Value = sqlcmd.Item("TaxMode")
                        ' Amounts are stored in the grid as text formatted with DCSApp.GBizAmt,
                        ' and every later sum re-reads them with Val.
                        .Item(.Columns("Taxable").Index, .RowCount - 1).Value = Format(Val(sqlcmd.Item("Taxable")), DCSApp.GBizAmt)
                        .Item(.Columns("Tax").Index, .RowCount - 1).Value = Format(Val(sqlcmd.Item("Tax")), DCSApp.GBizAmt)
                        .Item(.Columns("Total").Index, .RowCount - 1).Value = Format(Val(sqlcmd.Item("Total")), DCSApp.GBizAmt)
                        sqlcmd.MoveNext()
                    End While
                    .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                    ' Re-enabling new-row makes the blank entry row appear again at the bottom of
                    ' the grid.
                    .AllowUserToAddRows = True
                    For introws As Integer = 0 To .RowCount - 1
                        ' Running sums are kept as formatted text. For example, rows with Tax 5
                        ' and 7.5 take txtECtax from "0" to 5 and then to 12.5, each step
                        ' formatted with GBizAmt.
                        txtECtax.Text = Format(Val(txtECtax.Text) + Val(dgvExtraCharges.Item(dgvExtraCharges.Columns("Tax").Index, introws).Value), DCSApp.GBizAmt)
                        txtECtaxable.Text = Format(Val(txtECtaxable.Text) + Val(dgvExtraCharges.Item(dgvExtraCharges.Columns("Taxable").Index, introws).Value), DCSApp.GBizAmt)
                        txtECtotal.Text = Format(Val(txtECtotal.Text) + Val(dgvExtraCharges.Item(dgvExtraCharges.Columns("Total").Index, introws).Value), DCSApp.GBizAmt)
                    Next

                End With
                Exit Sub
            End If
            If Blndelete Then
                ' Removes all extra charges stored for this invoice id under the current voucher
                ' type.
                sqlCnn.Execute(" delete from tblExtraCharges where  vchTypeID=" & mytrans.MVchTypeID & "and InvID=" & InvID)
            Else
                ' Nothing is inserted when the summed total is zero or negative, even if the grid
                ' holds rows.
                If Val(txtECtotal.Text) <= 0 Then Exit Sub
                Dim TaxableAmt As Double = 0
                Dim TaxAmt As Double = 0
                Dim TotAmt As Double = 0
                Dim DrLID As Integer = 0
                Dim CrLID As Integer = 0
                Dim DocumentNo As String = ""
                Dim RefNo As String = ""
                Dim VatType As String = ""
                ' Each row's amounts, ledger ids from Tag and text fields are read. Only rows that
                ' pass the check on the positive ids and total get written.
                For intRow As Integer = 0 To dgvExtraCharges.Rows.Count - 1
                    TaxAmt = Val(dgvExtraCharges.Item(dgvExtraCharges.Columns("Tax").Index, intRow).Value)
                    TaxableAmt = Val(dgvExtraCharges.Item(dgvExtraCharges.Columns("Taxable").Index, intRow).Value)
                    TotAmt = Val(dgvExtraCharges.Item(dgvExtraCharges.Columns("Total").Index, intRow).Value)
                    CrLID = Val(dgvExtraCharges.Item(dgvExtraCharges.Columns("SupplierName").Index, intRow).Tag)
                    DrLID = Val(dgvExtraCharges.Item(dgvExtraCharges.Columns("ExpenseLedger").Index, intRow).Tag)
                    DocumentNo = dgvExtraCharges.Item(dgvExtraCharges.Columns("DocumentNo").Index, intRow).Value
                    RefNo = dgvExtraCharges.Item(dgvExtraCharges.Columns("RefNo").Index, intRow).Value
                    VatType = dgvExtraCharges.Item(dgvExtraCharges.Columns("VatType").Index, intRow).Value
                    ' Empty cells give Nothing. Turning them into empty strings keeps the Replace
                    ' calls in the insert from failing.
                    If DocumentNo Is Nothing Then DocumentNo = ""
                    If RefNo Is Nothing Then RefNo = ""
                    If VatType Is Nothing Then VatType = ""
                    ' A row is written only when it has both a supplier id and an expense ledger
                    ' id, and a total above zero. Rows lacking a chosen ledger are skipped without
                    ' notice.
                    If CrLID > 0 And DrLID > 0 And TotAmt > 0 Then
                        ' Single quotes in the text fields are doubled so they fit inside SQL
                        ' string literals. The cost centre comes from the selected combo item's
                        ' ItemData, and the invoice id comes from Val(txtVchNo.Tag) rather than
                        ' the InvID argument, so the two must agree.
                        sqlCnn.Execute(" INSERT INTO [dbo].[tblExtraCharges]           ([vchTypeID]           ,[CCID]           ,[InvID]           ,[CrLID]           ,[DrLID]           ,[DocumentNo]           ,[RefNo]           ,[TaxMode]           ,[Taxable]           ,[Tax]           ,[Total])        Values           ( " & mytrans.MVchTypeID & "," & cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex) & "," & Val(txtVchNo.Tag) & "," & CrLID & "," & DrLID & ",'" & DocumentNo.Replace("'", "''") & "','" & RefNo.Replace("'", "''") & "','" & VatType.Replace("'", "''") & "'," & TaxableAmt & "," & TaxAmt & "," & TotAmt & ")")
                    End If
                Next

            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub dgvExtraCharges_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvExtraCharges.CellContentClick

    End Sub

    Private Sub dgvExtraCharges_CellToolTipTextNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellToolTipTextNeededEventArgs) Handles dgvExtraCharges.CellToolTipTextNeeded
    End Sub

    ''' <summary>
    ''' Leaving a cell reuses the CellEnter handler, so its work also runs when focus leaves a cell.
    ''' </summary>
    Private Sub dgvExtraCharges_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvExtraCharges.CellLeave
        dgvExtraCharges_CellEnter(sender, e)
    End Sub

    ''' <summary>
    ''' A committed value change also routes through the CellEnter handler, so whatever it updates
    ''' follows edits as well.
    ''' </summary>
    Private Sub dgvExtraCharges_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvExtraCharges.CellValueChanged
        dgvExtraCharges_CellEnter(sender, e)
    End Sub

    Private Sub DGVItem_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVItem.CellContentClick

    End Sub

    ''' <summary>
    ''' Cuts Itemname into trimmed pieces of IntChars characters, each prefixed with "£". For
    ''' example, "ABCDEFGHIJKL" with 5 gives "£ABCDE£FGHIJ£KL". A name no longer than IntChars, or
    ''' an IntChars of 0, comes back unchanged with no marker.
    ''' </summary>
    Private Function GetItemNameSplit(ByVal Itemname As String, ByVal IntChars As Integer)
        On Error GoTo L0

        Dim Buffer As String = ""
        Dim p As Long = 0
        If IntChars = 0 Then Return Itemname
        If IntChars < Len(Itemname) Then
            p = Len(Itemname) Mod IntChars
        End If
        ' p becomes 1 when a partial last piece exists, and stays 0 when the length divides
        ' evenly. For example, length 20 with 10 gives 20 Mod 10 = 0, so there are exactly 2
        ' passes.
        If p > 0 Then p = 1
        Dim Start As Long = 1
        If IntChars = 0 Then

            Buffer = Replace(Itemname, ",", "£")
        Else
            If Len(Itemname) > IntChars Then
                ' Integer division truncates, so the pass count is the whole pieces plus p.
                ' For example, 25\10 gives 2 and p adds 1, giving 3 passes.
                For i As Integer = 1 To CInt(Len(Itemname) \ IntChars) + p
                    Buffer = Buffer & "£" & Trim(Mid(Itemname, Start, IntChars))
                    ' Advances to the first character of the next piece, i*IntChars+1. With 5,
                    ' Start runs 1, 6, 11.
                    Start = i * IntChars + 1
                Next
            Else
                Buffer = Itemname
            End If
        End If
        Return Buffer
' Reached only on a runtime error, because the normal path returns above. The error text is shown,
' and execution resumes at the statement after the failing one.
L0:     MsgBox(Err.Description, vbExclamation)
        Resume Next
    End Function
    Private Sub txtRefNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRefNo.TextChanged
    End Sub

    ''' <summary>
    ''' Clicking this label hides both the staff and effective-date panels.
    ''' </summary>
    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        tlpStaff.Visible = False
        tlpEffectiveDate.Visible = False
    End Sub
    ''' <summary>
    ''' Each click steps the top row height through 60, 109 and 158, then back to 60, with
    ''' mintshrinkMode recording the next step. Any mode outside 1 to 3 changes nothing. The resize
    ''' handler then runs so the layout adopts the new height.
    ''' </summary>
    Private Sub btnShrink_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShrink.Click
        Select Case mintshrinkMode
            Case 1
                tlpmaintable.RowStyles(0).Height = 60
                tlpmaintable.RowStyles(0).SizeType = SizeType.Absolute
                mintshrinkMode = 2
            Case 2
                tlpmaintable.RowStyles(0).SizeType = SizeType.Absolute
                tlpmaintable.RowStyles(0).Height = 109
                mintshrinkMode = 3
            Case 3
                tlpmaintable.RowStyles(0).SizeType = SizeType.Absolute
                tlpmaintable.RowStyles(0).Height = 158
                mintshrinkMode = 1
        End Select
        frmtransaction_Resize(Nothing, Nothing)
    End Sub
    Private Sub btnLandingCost_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLandingCost.MouseHover
        ' The tooltip is reassigned on every hover, so its text is set lazily rather than at form
        ' load.
        ToolTip1.SetToolTip(btnLandingCost, "Click here to Enter Extra Landing Cost")
    End Sub

    Private Sub btnmyreport_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnmyreport.MouseHover
        ToolTip1.SetToolTip(btnNext, "Counter Closing")
    End Sub
    Private Sub btnShrink_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShrink.MouseHover
        ToolTip1.SetToolTip(btnNext, "Resize top panel of this window")
    End Sub
    Private Sub btnRefresh_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.MouseHover
        ToolTip1.SetToolTip(btnNext, "Refresh this window")
    End Sub
    Private Sub btnDelete_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.MouseHover
        ToolTip1.SetToolTip(btnNext, "Delete this voucher")
    End Sub

    ''' <summary>
    ''' Needs a chosen party first. The dialog leaves its result in gobjprint.OrderDetails as
    ''' "ItemID=Qty" pairs joined by "/"; for example, "12=3/40=1.5" adds two items. Each item with
    ''' an id above 0 is looked up and filled, its quantity is set, and it is added through
    ''' btnFill_Click as if entered by hand. A segment without "=" raises an index error, which the
    ''' Catch reports, and the remaining segments are skipped.
    ''' </summary>
    Private Sub btnOrderAssist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrderAssist.Click

        Try
            ' A party Tag below 101, or an empty search box, counts as no party selected.
            If Val(txtpartyName.Tag) < 101 Or txtpartySearch.Text = "" Then
                MsgBox("Please select a party", MsgBoxStyle.Critical)
                txtpartySearch.Focus()
                Exit Sub
            End If
            frmOrderAssist.SetWindow()
            frmOrderAssist.FillItems(Val(txtpartyName.Tag), txtpartyName.Text)
            frmOrderAssist.ShowDialog()
            ' The result is read after ShowDialog returns and before the dialog is closed.
            Dim strorderDetails As String = gobjprint.OrderDetails
            frmOrderAssist.Close()
            If strorderDetails <> "" Then
                Dim strSplit() As String = Split(strorderDetails, "/")
                Dim ItemID As Long
                For CNT As Integer = 0 To UBound(strSplit)
                    Dim itemDetails() As String = Split(strSplit(CNT), "=")
                    If Val(itemDetails(0)) > 0 Then
                        ItemID = Val(itemDetails(0))
                        Dim SQLCNN As New sqlControl
                        SQLCNN.Open("Select top 1 * from vwsmartSearch" & " where ItemID=" & ItemID)
                        If Not SQLCNN.eof Then
                            txtItemName.Text = SQLCNN("ItemName")
                            txtSearch.Tag = Val(itemDetails(0))

                            ' FillItem loads the stock entry by ItemstockID. Its return value is
                            ' ignored, so the quantity and fill steps run either way.
                            If FillItem("", 0, Val(SQLCNN("ItemstockID")), "", False) Then
                            End If
                            txtQty.Text = Val(itemDetails(1))
                            btnFill_Click(Nothing, Nothing)
                        End If
                    End If
                    ' The search panel is hidden after each segment, so a panel opened while
                    ' filling the item does not stay visible.
                    panelsearch.Visible = False
                Next

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub btnVchtype_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVchtype.Click
        Try
            Cursor = Cursors.WaitCursor

            ' Opens the voucher-type form for the current voucher type, then restores the normal
            ' cursor.
            LoadForm("VCHTYPE", True, mytrans.MVchTypeID, False, 0, 0, False, False, Nothing, False, Nothing, "")
            Cursor = Cursors.Default
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnpanelSettingcClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpanelSettingcClose.Click
        ' The settings panel is pushed behind other controls rather than hidden.
        PanelSettings.SendToBack()
    End Sub
    ''' <summary>
    ''' On Enter, a voucher is accepted only if its number matches, its status is ACTIVE, and the
    ''' voucher date lies between its start and end dates. The date is sent as dd/MMM/yyyy text. A
    ''' match refills the offers grid. A miss shows a 5-second notice, clears the number and sets
    ''' the discount box to "000".
    ''' </summary>
    Private Sub txtGiftVoucherNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGiftVoucherNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtGiftVoucherNo.Text = "" Then Exit Sub
            Dim SQLcnn As New sqlControl
            SQLcnn.Open("SELECT     GiftCategoryWise, " & _
                        "  dbo.tblGiftVoucher.GiftVoucherNo, " & _
                        "dbo.tblGiftVoucher.GiftVchAmount, dbo.tblGiftVoucher.GiftVchStartDate, " & _
                        "dbo.tblGiftVoucher.GiftVchEndDate, " & _
                        "dbo.tblGiftVoucher.GiftVchConditionsText, " & _
                        "dbo.tblOfferGift.GiftEligibilityBuyAmt,  " & _
                        "dbo.tblOfferGift.GiftVoucherDiscountAmt, " & _
                        "dbo.tblOfferGift.GiftVoucherDiscountPer, " & _
                        "dbo.tblGiftVoucher.GIftVoucherID " & _
                        "FROM            dbo.tblGiftVoucher INNER JOIN " & _
                        "dbo.tblOfferGift ON dbo.tblGiftVoucher.OfferGiftID = dbo.tblOfferGift.ID  " & _
                           "where (dbo.tblGiftVoucher.GiftVoucherNo = '" & txtGiftVoucherNo.Text.Replace("'", "''") & "' and status='ACTIVE'  and '" & Format(CDate(dtpVchDate.Text), "dd/MMM/yyyy") & "' between giftVchStartDate and GiftVchEndDate )         ")
            If Not SQLcnn.eof Then
                fillOffersTogrid("")
            Else
                NotifyIcon("GiftVoucher", "The Gift voucher is invalid /invalid redeem period or already redeemed", 5000)
                txtGiftVoucherNo.Text = ""
                txtGvDiscount.Text = "000"
            End If

        End If
    End Sub
    ''' <summary>
    ''' Runs the same check as the Enter handler when the field loses focus, so pressing Enter and
    ''' then leaving checks a voucher twice. e.Cancel is never set, so focus can always move on.
    ''' Errors, such as unparseable date text in CDate, are swallowed.
    ''' </summary>
    Private Sub txtGiftVoucherNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtGiftVoucherNo.Validating
        Try
            If txtGiftVoucherNo.Text = "" Then Exit Sub
            Dim SQLcnn As New sqlControl
            SQLcnn.Open("SELECT     GiftCategoryWise, " & _
                        "  dbo.tblGiftVoucher.GiftVoucherNo, " & _
                        "dbo.tblGiftVoucher.GiftVchAmount, dbo.tblGiftVoucher.GiftVchStartDate, " & _
                        "dbo.tblGiftVoucher.GiftVchEndDate, " & _
                        "dbo.tblGiftVoucher.GiftVchConditionsText, " & _
                        "dbo.tblOfferGift.GiftEligibilityBuyAmt,  " & _
                        "dbo.tblOfferGift.GiftVoucherDiscountAmt, " & _
                        "dbo.tblOfferGift.GiftVoucherDiscountPer, " & _
                        "dbo.tblGiftVoucher.GIftVoucherID " & _
                        "FROM            dbo.tblGiftVoucher INNER JOIN " & _
                        "dbo.tblOfferGift ON dbo.tblGiftVoucher.OfferGiftID = dbo.tblOfferGift.ID  " & _
                           "where (dbo.tblGiftVoucher.GiftVoucherNo ='" & txtGiftVoucherNo.Text.Replace("'", "''") & "' and status='ACTIVE'  and '" & Format(CDate(dtpVchDate.Text), "dd/MMM/yyyy") & "' between giftVchStartDate and GiftVchEndDate )         ")
            If Not SQLcnn.eof Then
                fillOffersTogrid("")
            Else
                NotifyIcon("GiftVoucher", "The Gift voucher is invalid /invalid redeem period or already redeemed", 5000)
                txtGiftVoucherNo.Text = ""
                txtGvDiscount.Text = "000"
            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub lblBalance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBalance.Click

    End Sub

    Private Sub lblBalance_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBalance.TextChanged

    End Sub

    ''' <summary>
    ''' Shows the second-screen form and switches it to its second tab, at index 1.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        frmSecondScreen.Show()
        frmSecondScreen.TabControl1.SelectedIndex = 1
    End Sub

    Private Sub txtDespatchDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDespatchDetail.Click

    End Sub


End Class
