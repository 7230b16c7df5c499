' Handles the item master form's lookups and reactive controls. Grid clicks, lookup buttons and F3
' on the combo boxes open the batch, manufacturer, category, department, product group, HSN code,
' unit and item history windows, and most of these windows get a form control to write back to.
' Choosing an HSN code clears the tax grid and calls loadtaxgrid, which rebuilds it and sets
' MPaxper and the rate-inclusive flags. calculateRate then runs after it. A change of batch mode,
' and its validation, end in BAtchTabShowHideHandle, which picks the rates tab. Typing an item
' code or name refills dgvDuplicateItems with matching existing items.
Partial Public Class frmItemMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts only when the clicked cell's value is the text "Edit"; any other value falls through
    ''' the Select with no action. The batch window opens in edit mode for the row's
    ''' ItemStockGroupID and the item id kept in txtItemCode.Tag.
    ''' </summary>
    Private Sub dgvBatchDetails_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBatchDetails.CellClick
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim Values As String
            Values = dgvBatchDetails.CurrentCell.Value
            Select Case Values
                Case "Edit"
                    ' Val turns the cell text and the Tag into numbers, so a blank Tag is passed
                    ' as item id 0.
                    frmItemBatch.Loadwindow(True, Val(dgvBatchDetails.CurrentRow.Cells("ItemStockGroupID").Value.ToString), Val(txtItemCode.Tag))
                    ' ShowDialog blocks until the batch window closes, so FILLBATCHCODE(0) below
                    ' runs only after the user has finished editing.
                    frmItemBatch.ShowDialog()

                    frmItemBatch.Focus()
                    FILLBATCHCODE(0)
            End Select
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursor is reset on the error path as well, so a failed lookup does not leave the
            ' form showing the wait cursor.
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' When auto-convert is on, entering the box fills it with a translation of the item code from
    ''' English into the alternate language. This happens only if the box is empty, so text already
    ''' there is never overwritten. Both outcomes of the language comparison make the same call.
    ''' </summary>
    Private Sub txtItemCodeUniCode_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtItemCodeUniCode.GotFocus
        Try
            If DCSApp.BLNUnicodeAutoConvert = True Then
                If DCSApp.Strlanguage <> DCSApp.StrAlternatelanguage Then
                    If txtItemCodeUniCode.Text = "" Then
                        Dim ltranslator As New DCS.GoogleTranslator.Translator
                        txtItemCodeUniCode.Text = ltranslator.translate(txtItemCode.Text, "English", DCSApp.StrAlternatelanguage, True)
                    End If
                Else
                    If txtItemCodeUniCode.Text = "" Then
                        Dim ltranslator As New DCS.GoogleTranslator.Translator
                        txtItemCodeUniCode.Text = ltranslator.translate(txtItemCode.Text, "English", DCSApp.StrAlternatelanguage, True)
                    End If
                End If
                ' Trimming comes after the translation, so the translator receives the untrimmed
                ' code. When trimming changes the text, it raises txtItemCode_TextChanged and that
                ' handler's similar-items query.
                txtItemCode.Text = txtItemCode.Text.Trim()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a two-column Parameters/Values grid from the tax class of the selected HSN code and
    ''' sets the form's tax state. MPaxper and mblnPurchaseInclusive are reset first, so they stay 0
    ''' and False when no tax class row is found. mblnSalesInclusive is not reset and keeps its
    ''' earlier value in that case.
    ''' </summary>
    Public Sub loadtaxgrid()
        Try
            mblnPurchaseInclusive = False
            MPaxper = 0

            ' The subquery maps the HSN id, held in cmbHSN.ItemData at the selected index, to its
            ' TaxclassId. The caller runs this only when SelectedIndex is 0 or more.
            rs.Open("Select * from tbltaxclass where TaxclassId=(select TaxclassId from tblHSNCode where HSNID=" & cmbHSN.ItemData(cmbHSN.SelectedIndex) & ")")
            ' With no matching row, the grid is left untouched; cmbHSN_SelectedIndexChanged has
            ' already emptied it before calling.
            If Not rs.eof Then
                dgvTaxClass.Rows.Clear()
                dgvTaxClass.Columns.Clear()
                dgvTaxClass.Columns.Add("Parameters", "Parameters")
                dgvTaxClass.Columns.Add("Values", "Values")
                dgvTaxClass.Columns("Parameters").Width = 900
                dgvTaxClass.Columns("Parameters").Width = 150


                ' A tax mode of 1 shows VAT fields and a mode of 2 shows the GST breakdown. Any
                ' other mode adds the two columns but no rows. MPaxper takes VAT% in mode 1 and
                ' IGST% in mode 2; for example, CGST 9, SGST 9 and IGST 18 give MPaxper 18.
                If DCSApp.IntTaxmodeNONEVATGST = 1 Then
                    dgvTaxClass.Rows.Add("VAT%", rs("VAT"))
                    MPaxper = Val(rs("VAT"))
                    ' The Yes/No text and the flag come from the same column by different
                    ' conversions. The display treats the value as a Boolean, while the flag is
                    ' set only when Val of it equals 1.
                    dgvTaxClass.Rows.Add("RateInclusiveSales", If(rs("Rateinclusive"), "Yes", "No"))
                    dgvTaxClass.Rows.Add("RateInclusivePurchase", If(rs("RateinclusivePurchase"), "Yes", "No"))

                    mblnPurchaseInclusive = (Val(rs("RateinclusivePurchase")) = 1)
                    mblnSalesInclusive = (Val(rs("Rateinclusive")) = 1)

                ElseIf DCSApp.IntTaxmodeNONEVATGST = 2 Then
                    dgvTaxClass.Rows.Add("CGST %", rs("CGSTTAXPER"))
                    dgvTaxClass.Rows.Add("SGST %", rs("SGSTTAXPER"))
                    dgvTaxClass.Rows.Add("IGST %", rs("IGSTTAXPER"))
                    dgvTaxClass.Rows.Add("Cess %", rs("cessper"))
                    dgvTaxClass.Rows.Add("RateInclusiveSales", If(rs("Rateinclusive"), "Yes", "No"))
                    dgvTaxClass.Rows.Add("RateInclusivePurchase", If(rs("RateinclusivePurchase"), "Yes", "No"))
                    mblnPurchaseInclusive = (Val(rs("RateinclusivePurchase")) = 1)
                    mblnSalesInclusive = (Val(rs("Rateinclusive")) = 1)
                    dgvTaxClass.Rows.Add("Compensation Cess", rs("CompCessQty"))

                    MPaxper = Val(rs("IGSTTAXPER"))

                End If
                ' Fill mode sizes the columns to the grid's width, so the widths set above do not
                ' decide the final layout.
                dgvTaxClass.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub cmbHSN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHSN.GotFocus
    End Sub

    Private Sub cmbHSN_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbHSN.KeyDown
        If e.KeyCode = Keys.F3 Then
            ' F3 in the HSN combo opens the HSN lookup, just as the button does.
            btnHSNCode_Click(sender, e)
        End If
    End Sub

    Private Sub cmbHSN_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbHSN.KeyUp
    End Sub

    Private Sub cmbHSN_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHSN.Leave
    End Sub

    ''' <summary>
    ''' Reloads tax only when cmbHSN itself has focus. Selection changes made in code, for example
    ''' while a record is loaded, skip the reload and the rate recalculation.
    ''' </summary>
    Private Sub cmbHSN_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHSN.SelectedIndexChanged
        On Error Resume Next
        If ActiveControl.Name <> cmbHSN.Name Then
            Exit Sub
        End If
        dgvTaxClass.Rows.Clear()
        dgvTaxClass.Columns.Clear()
        ' A new sqlControl is assigned before loadtaxgrid opens its query on it.
        rs = New sqlControl()
        If cmbHSN.SelectedIndex >= 0 Then
            loadtaxgrid()
            ' calculateRate runs after loadtaxgrid has set MPaxper and the inclusive flags for the
            ' new HSN code.
            calculateRate()
        End If
    End Sub

    Private Sub dgvBatchDetails_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvBatchDetails.CellContentClick

    End Sub

    ''' <summary>
    ''' Opens the manufacturer window as a non-modal MDI child. cmbmanufacturer is passed as
    ''' ControlPassed, and Loadwindow(False, 0) is called after Show. The category, department,
    ''' product group, HSN and unit handlers below follow the same pattern, each with its own combo.
    ''' </summary>
    Private Sub btnManufacturer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManufacturer.Click
        Try
            Dim frm As New frmManufacturer
            frm.MdiParent = frmMDIParent
            frm.ControlPassed = Me.cmbmanufacturer
            frm.Show()
            frm.Loadwindow(False, 0)
            frm.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnCategory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCategory.Click
        Try
            Dim frm As New frmCategory
            frm.MdiParent = frmMDIParent
            frm.ControlPassed = Me.cmbcategory
            frm.Show()
            frm.Loadwindow(False, 0)
            frm.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnDepartment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDepartment.Click
        Try
            Dim frm As New frmDepartment
            frm.MdiParent = frmMDIParent
            frm.ControlPassed = Me.cmbDepartment
            frm.Show()
            frm.Loadwindow(False, 0)
            frm.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnProductGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProductGroup.Click
        Try
            Dim frm As New frmProductGroup
            frm.MdiParent = frmMDIParent
            frm.ControlPassed = Me.cmbProductGroup
            frm.Show()
            frm.Loadwindow(False, 0)
            frm.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnHSNCode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHSNCode.Click
        Try
            Dim frm As New frmHsnCode
            frm.MdiParent = frmMDIParent
            frm.ControlPassed = Me.cmbHSN
            ' Unlike the other lookups, the HSN window's search box is prefilled with the combo's
            ' current text before the window is shown.
            frm.txtHSNCode.Text = cmbHSN.Text
            frm.Show()
            frm.Loadwindow(False, 0)
            frm.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Opens frmUnit against cmbUnit; cmbUnit_KeyDown reaches this handler through F3.
    ''' </summary>
    Private Sub btnBatchCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBatchCode.Click
        Try
            Dim frm As New frmUnit
            frm.MdiParent = frmMDIParent
            frm.ControlPassed = Me.cmbUnit
            frm.Show()
            frm.Loadwindow(False, 0)
            frm.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' Has no Handles clause here; when called, it only shows a message.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("Work in progress")
    End Sub

    ''' <summary>
    ''' Opens item analysis as a non-modal window that is not an MDI child. It receives the item
    ''' code text box, with the item id copied into that box's Tag.
    ''' </summary>
    Private Sub BtnItemHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnItemHistory.Click
        Try
            Dim frm As New frmItemAnalysis

            frm.ControlPassed1 = txtItemCode
            frm.ControlPassed1.Tag = txtItemCode.Tag
            frm.Show()
            frm.Focus()
            ' The from date becomes the first day of the to date's month; a to date of 17 March
            ' gives 1 March of the same year.
            frm.dtpFromDate.Value = New Date(Year(frm.dtpToDate.Value), Month(frm.dtpToDate.Value), 1)
            ' The grid fill and Loadwindow both receive the item id from txtItemCode.Tag, and both
            ' run after the date range has been set.
            frm.fillItemGrid(txtItemCode.Tag)
            frm.Loadwindow(txtItemCode.Tag, "", 0, "", "", "")
            ' Focus ends on the voucher type combo, after the earlier frm.Focus call.
            frm.cboVchtype.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the selected mode text in BatchMode.SelectedBatchMode, then sets a tooltip and a
    ''' starting rates tab. The single-barcode modes use tab 0 and the batch modes use tab 1. On
    ''' Error Resume Next means that a missing selection does not stop the handler.
    ''' </summary>
    Private Sub cmbBatchMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBatchMode.SelectedIndexChanged
        On Error Resume Next
        BatchMode.SelectedBatchMode = cmbBatchMode.SelectedItem.ToString

        Select Case BatchMode.SelectedBatchMode
            Case BatchMode.NormalItem
                ToolTip1.SetToolTip(cmbBatchMode, "NormalItemSingleBarCode - This items have one and only barcode during the entire life time of this product")
                tabRates.SelectedIndex = 0

                ' A batch code is generated from the item id only when adding a new item, so an
                ' edited item keeps its existing batch code.
                If MblnEditMode = False Then txtBatchCode.Text = GetBatchCode(Val(txtItemCode.Tag))

            Case BatchMode.BoardRateProductSingleBarcode
                ToolTip1.SetToolTip(cmbBatchMode, "This items are board Rate product , it requires only one barcode. Rates of this item will be updated/taken from boardrate window")
                tabRates.SelectedIndex = 0

                If MblnEditMode = False Then txtBatchCode.Text = GetBatchCode(Val(txtItemCode.Tag))
            Case BatchMode.BatchWithSingleMRP
                ToolTip1.SetToolTip(cmbBatchMode, "Each batch carries diff MRP. Same batch Multiple MRP not possible")
                tabRates.SelectedIndex = 1
                cmbBatchMode.Focus()
            Case BatchMode.BatchWithMultiMRP
                ToolTip1.SetToolTip(cmbBatchMode, "Same batch carries diff MRP. Same batch can afford Multiple MRPs ")
                tabRates.SelectedIndex = 1
            Case BatchMode.BatchWithMultiMRPExpiry
                ToolTip1.SetToolTip(cmbBatchMode, "Same batch carries diff MRP. Same batch can afford Multiple MRPs and EXPIRY ")
                tabRates.SelectedIndex = 1
        End Select
        cmbBatchMode.Focus()

        ' Runs last so that the unit-based tab choice overrides the tab picked above.
        BAtchTabShowHideHandle()
    End Sub

    ''' <summary>
    ''' Settles the rates tab. Batch modes always use tab 1. For the single-barcode modes, the
    ''' unit's ItemDataString decides: a Val of 1 gives tab 0, more than 1 gives tab 1, and 0 or
    ''' blank leaves tab 0. For example, "12" gives Val 12 and so tab 1. Errors, such as no selected
    ''' mode, are swallowed and leave the tab as it was.
    ''' </summary>
    Private Sub BAtchTabShowHideHandle()
        Try
            BatchMode.SelectedBatchMode = cmbBatchMode.SelectedItem.ToString

            Select Case BatchMode.SelectedBatchMode
                Case BatchMode.NormalItem, BatchMode.BoardRateProductSingleBarcode
                    tabRates.SelectedIndex = 0
                    If Val(cmbUnit.ItemDataString(cmbUnit.SelectedIndex)) = 1 Then
                        tabRates.SelectedIndex = 0
                    ElseIf Val(cmbUnit.ItemDataString(cmbUnit.SelectedIndex)) > 1 Then
                        tabRates.SelectedIndex = 1
                    End If

                Case BatchMode.BatchWithSingleMRP, BatchMode.BatchWithMultiMRP, BatchMode.BatchWithMultiMRPExpiry
                    tabRates.SelectedIndex = 1
            End Select
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Refuses BatchWithMultiMRPExpiry when expiry is off, either globally (DCSApp.BlnExpiry) or
    ''' for this item (tgsExpiry). e.Cancel keeps focus on the combo, and the selection falls back
    ''' to the first item.
    ''' </summary>
    Private Sub cmbBatchMode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbBatchMode.Validating
        Try

            If DCSApp.BlnExpiry = False Then
                If cmbBatchMode.Text = BatchMode.BatchWithMultiMRPExpiry Then
                    e.Cancel = True
                    NotifyIcon("Expiry Management", "Expiry is not enabled. you can't enable Batch With Multi MRP & Expiry . Kindly change batch mode and proceed", 5000)

                    ' Only the global check also shows a blocking message box; the item-level
                    ' check shows just the notification.
                    MsgBox("Expiry is not enabled. you can't enable Batch With Multi MRP & Expiry . Kindly change batch mode and proceed", MsgBoxStyle.Critical)
                    ' Changing SelectedIndex raises cmbBatchMode_SelectedIndexChanged, which sets
                    ' the tooltip and tab for the fallback mode.
                    cmbBatchMode.SelectedIndex = 0
                    If cmbBatchMode.SelectedItem.ToString = BatchMode.BatchWithMultiMRPExpiry Then
                        ' If the first list entry is itself the expiry mode, the selection is
                        ' cleared instead, so that mode cannot remain selected.
                        cmbBatchMode.SelectedIndex = -1
                    End If
                End If
            End If
            If tgsExpiry.Checked = False Then
                ' Once the global check has reset the selection, the text usually no longer
                ' matches here, so the two checks do not normally both fire.
                If cmbBatchMode.Text = BatchMode.BatchWithMultiMRPExpiry Then
                    e.Cancel = True
                    NotifyIcon("Expiry Management", "Expiry is not enabled. you can't enable Batch With Multi MRP & Expiry . Kindly change batch mode and proceed", 5000)
                    cmbBatchMode.SelectedIndex = 0
                    If cmbBatchMode.SelectedItem.ToString = BatchMode.BatchWithMultiMRPExpiry Then
                        cmbBatchMode.SelectedIndex = -1
                    End If
                End If
            End If
            BAtchTabShowHideHandle()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbmanufacturer_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmanufacturer.GotFocus
    End Sub

    Private Sub cmbmanufacturer_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbmanufacturer.KeyDown
        If e.KeyCode = Keys.F3 Then
            btnManufacturer_Click(sender, e)
        End If
    End Sub

    Private Sub cmbmanufacturer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmanufacturer.SelectedIndexChanged

    End Sub

    Private Sub cmbDepartment_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbDepartment.KeyDown
        If e.KeyCode = Keys.F3 Then
            btnDepartment_Click(sender, e)
        End If
    End Sub

    Private Sub cmbcategory_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbcategory.KeyDown
        If e.KeyCode = Keys.F3 Then
            btnCategory_Click(sender, e)
        End If
    End Sub

    Private Sub cmbcategory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcategory.SelectedIndexChanged
    End Sub

    Private Sub cmbProductGroup_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbProductGroup.KeyDown
        If e.KeyCode = Keys.F3 Then
            btnProductGroup_Click(sender, e)
        End If
    End Sub

    Private Sub cmbProductGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbProductGroup.SelectedIndexChanged
    End Sub

    Private Sub cmbUnit_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbUnit.KeyDown
        If e.KeyCode = Keys.F3 Then
            btnBatchCode_Click(sender, e)
        End If
    End Sub

    Private Sub cmbUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbUnit.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Lists up to 10 existing items whose code and name, joined by a space, contain the typed
    ''' name. Single quotes are doubled so that names with apostrophes keep the SQL literal intact.
    ''' When the name is empty, the grid is hidden, yet the query still runs with the pattern '%%',
    ''' which matches every item.
    ''' </summary>
    Private Sub txtItemName_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtItemName.TextChanged
        Try
            If txtItemName.Text = "" Then
                dgvDuplicateItems.Rows.Clear()
                dgvDuplicateItems.Visible = False
                tlpDuplicateItems.Visible = False
            Else
                tlpDuplicateItems.Visible = True
                dgvDuplicateItems.Visible = True
            End If
            loadcontrol(dgvDuplicateItems, "Select TOP 10 ItemID,ItemCode + ' ' + ItemName as SimilarItems from tblItemMaster where ItemCode + ' ' + ItemName like '%" & txtItemName.Text.Replace("'", "''") & "%'", False, False, True, False)

            ' Hides the first two columns and lets the third fill the width. If the loaded grid
            ' has fewer columns, the index throws and the empty Catch ends the handler.
            If dgvDuplicateItems.Columns.Count > 0 Then
                dgvDuplicateItems.Columns(0).Visible = False
                dgvDuplicateItems.Columns(1).Visible = False

                dgvDuplicateItems.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills the same grid with every item matching the typed code, ordered by code, which replaces
    ''' any results from the name box. This handler shows and hides only the grid, not
    ''' tlpDuplicateItems.
    ''' </summary>
    Private Sub txtItemCode_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtItemCode.TextChanged
        Try
            If txtItemCode.Text = "" Then
                dgvDuplicateItems.Rows.Clear()
                dgvDuplicateItems.Visible = False

            Else
                dgvDuplicateItems.Visible = True
            End If
            loadcontrol(dgvDuplicateItems, "Select ItemCode + ' ' + ItemName as Item from tblItemMaster where ItemCode + ' ' + ItemName like '%" & txtItemCode.Text.Replace("'", "''") & "%' Order by ItemCode ", False, False, True, False)

        Catch ex As Exception
            MsgBox("")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the batch window modally for a new batch of this item. The current batch mode text
    ''' goes into both the label's Text and its Tag. Unlike the edit path, no batch refresh follows
    ''' when the window closes.
    ''' </summary>
    Private Sub BtnCreateNewBatch_Click(sender As Object, e As EventArgs) Handles BtnCreateNewBatch.Click
        Try
            frmItemBatch.lblbatchMode.Text = cmbBatchMode.Text
            frmItemBatch.lblbatchMode.Tag = cmbBatchMode.Text
            frmItemBatch.Loadwindow(False, 0, Val(txtItemCode.Tag))
            frmItemBatch.ShowDialog()
            frmItemBatch.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' The measurement combo and its label appear only when a part code has been entered. Row 24 of
    ''' the layout grows to 30 when they show and collapses to 0 when they hide.
    ''' </summary>
    Private Sub txtPartCode_TextChanged(sender As Object, e As EventArgs) Handles txtPartCode.TextChanged
        If Len(txtPartCode.Text) > 0 Then
            cboMeasurement.Visible = True
            lblMeasurement.Visible = True
            tlpItemColumns.RowStyles(24).Height = 30
        Else
            cboMeasurement.Visible = False
            lblMeasurement.Visible = False
            tlpItemColumns.RowStyles(24).Height = 0
        End If
    End Sub

    Private Sub txtItemNameUnicode_TextChanged(sender As Object, e As EventArgs) Handles txtItemNameUnicode.TextChanged

    End Sub

    ''' <summary>
    ''' Renders the control's current appearance into a new bitmap the size of the control. The
    ''' caller receives the bitmap and is responsible for disposing of it.
    ''' </summary>
    Public Function ToBitmap(ByRef c As Control) As Image
        Dim b As Bitmap = New Bitmap(c.Width, c.Height)
        c.DrawToBitmap(b, New Rectangle(0, 0, c.Width, c.Height))
        Return b
    End Function

    Private Sub PtbPhoto_Click(sender As Object, e As EventArgs) Handles PtbPhoto.Click
    End Sub
End Class
