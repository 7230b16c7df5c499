' Drives the tax-details part of the HSN code form: the dgvTaxDetails grid holds one tax-class
' assignment per row, an editor panel (class and slab combos, effective-date checkbox and picker,
' slab bound boxes) feeds it, and dgvTaxClass shows the stored rates of one class.
' btnaddtoGrid_Click writes the editor into a new row, or into row CurRowPos when its caption
' reads "Update", after CheckDuplicateTaxclass rejects a repeated class and slab pair. Clicking a
' row loads it back into the editor and switches the caption to Update. CurRowPos is shared by row
' clicks, the slab panel and add/update. Entering column 1 refills dgvTaxClass from tbltaxclass
' through the shared recordset rs.
Imports System.Data.SqlClient

Partial Public Class frmHsnCode
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

#Region "User defined subs & fucntions"

    ''' <summary>
    ''' Finds the class id by the class name in column 0 of the given row, then reopens rs on that
    ''' id and rebuilds dgvTaxClass as a Parameters/Values list. Mode 1 of
    ''' DCSApp.IntTaxmodeNONEVATGST lists the VAT fields, and mode 2 lists the GST, cess and
    ''' flood-cess fields. Any other mode leaves only the two empty columns. If no record is found,
    ''' the grid keeps what it showed before.
    ''' </summary>
    Private Sub AddTaxDetailstodgvTaxClass(ByVal Currow As Integer)
        Try
            Dim Taxclassid As Integer
            ' Apostrophes are doubled, so a name containing one stays a single SQL string literal.
            Taxclassid = CInt(mdlMain.GetTableValue("tbltaxclass", "taxclassid", " Where TaxName ='" & Replace(CStr(dgvTaxDetails.Rows(Currow).Cells(0).Value), "'", "''") & "'"))
            rs.Open("Select * from tbltaxclass where TaxclassId=" & Taxclassid)
            If Not rs.eof Then
                ' Rows and columns are both cleared, so each call rebuilds the grid from nothing
                ' instead of appending to the last class shown.
                dgvTaxClass.Rows.Clear()
                dgvTaxClass.Columns.Clear()
                dgvTaxClass.Columns.Add("Parameters", "Parameters")
                dgvTaxClass.Columns.Add("Values", "Values")
                dgvTaxClass.Columns("Parameters").Width = 900
                dgvTaxClass.Columns("Values").Width = 150
                If DCSApp.IntTaxmodeNONEVATGST = 1 Then
                    dgvTaxClass.Rows.Add(New String() {"VAT%", rs.Item("VAT")})
                    ' Flags show as Yes/No. A null flag makes CBool throw, and the Catch reports
                    ' it in a message box.
                    dgvTaxClass.Rows.Add(New String() {"RateInclusiveSales", If(CBool(rs.Item("Rateinclusive")), "Yes", "No")})
                    dgvTaxClass.Rows.Add(New String() {"RateInclusivePurchase", If(CBool(rs.Item("RateinclusivePurchase")), "Yes", "No")})
                ElseIf DCSApp.IntTaxmodeNONEVATGST = 2 Then
                    dgvTaxClass.Rows.Add(New String() {"CGST %", rs.Item("CGSTTAXPER")})
                    dgvTaxClass.Rows.Add(New String() {"SGST %", rs.Item("SGSTTAXPER")})
                    dgvTaxClass.Rows.Add(New String() {"IGST %", rs.Item("IGSTTAXPER")})
                    dgvTaxClass.Rows.Add(New String() {"Cess %", rs.Item("cessper")})
                    dgvTaxClass.Rows.Add(New String() {"RateInclusiveSales", If(CBool(rs.Item("Rateinclusive")), "Yes", "No")})
                    dgvTaxClass.Rows.Add(New String() {"RateInclusivePurchase", If(CBool(rs.Item("RateinclusivePurchase")), "Yes", "No")})
                    dgvTaxClass.Rows.Add(New String() {"Compensation Cess", rs.Item("CompCessQty")})
                    dgvTaxClass.Rows.Add(New String() {"FloodCess", rs.Item("FloodCessPer")})
                End If

                dgvTaxClass.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Handles dgvTaxDetails despite its name. Only entering column 1, where btnaddtoGrid_Click
    ''' stores the slab choice, refreshes the side grid for that row's class.
    ''' </summary>
    Private Sub dgvAccounts_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTaxDetails.CellEnter
        Try
            Dim tempstring As String = ""
            tempstring = dgvTaxDetails.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            If e.ColumnIndex = 1 Then
                AddTaxDetailstodgvTaxClass(e.RowIndex)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub


    ''' <summary>
    ''' Runs on a non-empty cell in column 4, which btnaddtoGrid_Click fills with the effective
    ''' date. A date already used by another row (per CheckDateDuplicate) is cleared and checking
    ''' stops. A date after DCSApp.AppDate only produces a warning and is kept.
    ''' </summary>
    Private Sub dgvAccounts_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTaxDetails.CellValidated
        Try
            Dim tempstring As String = ""
            tempstring = dgvTaxDetails.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            If tempstring <> "" And (e.ColumnIndex = 4) Then
                If (CheckDateDuplicate(e.RowIndex) = True) Then
                    MessageBox.Show("Another taxclass is assigned on this effective date , Please check", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    dgvTaxDetails.Rows(e.RowIndex).Cells("effectiveDate").Value = ""
                    Exit Sub
                End If
                If dgvTaxDetails.Rows(e.RowIndex).Cells(e.ColumnIndex).Value > DCSApp.AppDate And dgvTaxDetails.Rows(e.RowIndex).Cells(e.ColumnIndex).Value <> DCSApp.AppDate Then
                    MessageBox.Show("Effective date is higher than current date", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub


    ''' <summary>
    ''' Opens frmTaxClass as an MDI child and hands it cmbTaxclass through ControlPassed. Loadwindow
    ''' runs only after Show.
    ''' </summary>
    Private Sub btnTaxclass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTaxclass.Click
        Try
            Dim Frm As New frmTaxClass
            Frm.MdiParent = frmMDIParent
            Frm.ControlPassed = cmbTaxclass
            Frm.Show()
            Frm.Loadwindow(False, 0)
            Frm.Focus()

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub


    Private Sub cboGoodsService_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGoodsService.SelectedIndexChanged
    End Sub

    Private Sub btnSearch_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.MouseHover
        ToolTip1.Show("Click here to open search window of available hsncode", btnSearch)
    End Sub

    Private Sub btnTaxclass_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTaxclass.MouseHover
        ToolTip1.Show("Click here to create new tax class", btnTaxclass)
    End Sub

    Private Sub btnClose_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        ToolTip1.Show("Click here to close this window", btnClose)
    End Sub

    Private Sub cmdSave_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.MouseHover
        ToolTip1.Show("Click here to save HSNCode", cmdSave)
    End Sub

    ''' <summary>
    ''' Checking enables the date picker and focuses it. Unchecking disables it and moves focus to
    ''' the add button. chkEffect_KeyDown repeats this when Enter is pressed.
    ''' </summary>
    Private Sub chkEffect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEffect.CheckedChanged
        If chkEffect.Checked = True Then
            dtpEffectiveDate.Enabled = True
            dtpEffectiveDate.Focus()
        Else
            dtpEffectiveDate.Enabled = False
            btnaddtoGrid.Focus()
        End If
    End Sub


    ''' <summary>
    ''' An empty class text only raises a notification. In Update mode the duplicate check skips
    ''' CurRowPos, the row being edited. In Add mode CurRowPos first points at the grid's trailing
    ''' new-row slot. After Rows.Add the new row sits just before that slot. Example: 3 rows plus
    ''' the slot give Count 4, so the check skips index 3. Count then becomes 5, and the values go
    ''' into index 3.
    ''' </summary>
    Private Sub btnaddtoGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaddtoGrid.Click
        Try
            If cboTaxClass.Text = "" Then
                Dim notifier As New notifier
                notifier.shownotification("HSNCode", "Please Enter Taxclass.... ")
            Else
                If btnaddtoGrid.Text = "Update" Then
                    If CheckDuplicateTaxclass(Val(cboTaxClass.ItemData(cboTaxClass.SelectedIndex)), CurRowPos, Val(cboSlabCheck.SelectedIndex)) Then
                        MsgBox("Taxclass already Exist in Tax Class Please Select another Taxclass", vbInformation)
                        cboTaxClass.Focus()
                        Exit Sub
                    Else
                        ' A successful update returns the button to Add, so the next click appends
                        ' a row.
                        btnaddtoGrid.Text = "Add"
                    End If
                Else
                    CurRowPos = dgvTaxDetails.Rows.Count - 1
                    If CheckDuplicateTaxclass(Val(cboTaxClass.ItemData(cboTaxClass.SelectedIndex)), CurRowPos, Val(cboSlabCheck.SelectedIndex)) Then
                        MsgBox("Taxclass already Exist in Tax Class Please Select another Taxclass", vbInformation)
                        cboTaxClass.Focus()
                        Exit Sub
                    Else
                        dgvTaxDetails.Columns("TaxClass").Visible = True
                        dgvTaxDetails.Rows.Add()
                        CurRowPos = dgvTaxDetails.Rows.Count - 2
                    End If
                End If

                ' Column 0 shows the class name and keeps its id in Tag. CheckDuplicateTaxclass
                ' and dgvTaxDetails_CellContentClick read that id back.
                dgvTaxDetails(0, CurRowPos).Value = cboTaxClass.Text
                dgvTaxDetails(0, CurRowPos).Tag = Val(cboTaxClass.ItemData(cboTaxClass.SelectedIndex))
                ' The slab combo's index is stored raw. CheckDuplicateTaxclass compares against
                ' it, and CellContentClick restores it.
                dgvTaxDetails(1, CurRowPos).Value = cboSlabCheck.SelectedIndex
                dgvTaxDetails(3, CurRowPos).Value = chkEffect.CheckState
                dgvTaxDetails(4, CurRowPos).Value = dtpEffectiveDate.Text
                ' Val turns blank or non-numeric text into 0, so empty slab bounds are saved as
                ' zero.
                dgvTaxDetails.Rows(CurRowPos).Cells("startSB1").Value = Val(txtValueStartSB1.Text)
                dgvTaxDetails.Rows(CurRowPos).Cells("startSB2").Value = Val(txtValueStartSB2.Text)
                dgvTaxDetails.Rows(CurRowPos).Cells("startSB3").Value = Val(txtValueStartSB3.Text)
                dgvTaxDetails.Rows(CurRowPos).Cells("startSB4").Value = Val(txtValueStartSB4.Text)

                dgvTaxDetails.Rows(CurRowPos).Cells("EndSB1").Value = Val(txtValueEndSB1.Text)
                dgvTaxDetails.Rows(CurRowPos).Cells("EndSB2").Value = Val(txtValueEndSB2.Text)
                dgvTaxDetails.Rows(CurRowPos).Cells("EndSB3").Value = Val(txtValueEndSB3.Text)
                dgvTaxDetails.Rows(CurRowPos).Cells("EndSB4").Value = Val(txtValueEndSB4.Text)

                dgvTaxDetails.Rows(CurRowPos).Cells("TaxclassID1").Value = Val(cboTaxClass1.ItemData(cboTaxClass1.SelectedIndex))
                dgvTaxDetails.Rows(CurRowPos).Cells("TaxclassID2").Value = Val(cboTaxClass2.ItemData(cboTaxClass2.SelectedIndex))
                dgvTaxDetails.Rows(CurRowPos).Cells("TaxclassID3").Value = Val(cboTaxClass3.ItemData(cboTaxClass3.SelectedIndex))
                dgvTaxDetails.Rows(CurRowPos).Cells("TaxclassID4").Value = Val(cboTaxClass4.ItemData(cboTaxClass4.SelectedIndex))
                cboTaxClass.SelectItem(CInt(Val(cboTaxClass1.ItemData(cboTaxClass1.SelectedIndex))))
                clearGridSide()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when any other row has a non-empty class name, the same id in its Tag, and the
    ''' same SlabSystem value. Row RowNo is always skipped. Example: Taxclass 5, TaxType 0, and row
    ''' 2 holding id 5 with slab 0 give True, unless RowNo is 2. An exception is shown in a message
    ''' box and yields False.
    ''' </summary>
    Public Function CheckDuplicateTaxclass(ByVal Taxclass As Integer, ByVal RowNo As Integer, ByVal TaxType As Integer) As Boolean
        Dim functionReturnValue As Boolean = False
        Try
            For i As Integer = 0 To dgvTaxDetails.Rows.Count - 1
                If RowNo <> 0 Then
                    If i <> RowNo Then
                        If Val(dgvTaxDetails("TaxClass", i).Tag) = Taxclass And TaxType = dgvTaxDetails("SlabSystem", i).Value And dgvTaxDetails("TaxClass", i).Value <> "" And dgvTaxDetails("TaxClass", i).Value <> Nothing Then
                            functionReturnValue = True : Exit For
                        End If
                    End If
                Else
                    If i <> RowNo Then
                        If Val(dgvTaxDetails("TaxClass", i).Tag) = Taxclass And TaxType = dgvTaxDetails("SlabSystem", i).Value And dgvTaxDetails("TaxClass", i).Value <> "" And dgvTaxDetails("TaxClass", i).Value <> Nothing Then
                            functionReturnValue = True : Exit For
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Return functionReturnValue
    End Function


    ''' <summary>
    ''' Resets the editor after each add or update. Columns are first sized to their displayed cells
    ''' and then set to fill. The class combo returns to its first item, and the checkbox is
    ''' cleared, which through chkEffect_CheckedChanged disables the date picker.
    ''' </summary>
    Private Sub clearGridSide()
        Try
            dgvTaxDetails.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            dgvTaxDetails.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
            dgvTaxDetails.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            cboTaxClass.SelectedIndex = 0
            chkEffect.Checked = False
            ' Converting to short-date text and back drops the time part of DCSApp.AppDate.
            dtpEffectiveDate.Value = CDate(FormatDateTime(DCSApp.AppDate, DateFormat.ShortDate))
            cboTaxClass.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Header clicks (row -1) and column 5 are ignored. Any other cell loads its row into the
    ''' editor and sets CurRowPos, so the next add overwrites that row instead of appending.
    ''' </summary>
    Private Sub dgvTaxDetails_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTaxDetails.CellContentClick
        Try
            If e.RowIndex < 0 Then Exit Sub
            If e.ColumnIndex <> 5 Then
                btnaddtoGrid.Text = "Update"
                CurRowPos = e.RowIndex
                cboTaxClass.SelectItem(CInt(Val(dgvTaxDetails("TaxClass", e.RowIndex).Tag)))
                cboSlabCheck.SelectedIndex = CInt(dgvTaxDetails("SlabSystem", e.RowIndex).Value)
                dtpEffectiveDate.Enabled = True
                ' A row with no effective date shows the application date in the picker.
                If dgvTaxDetails("EffectiveDate", e.RowIndex).Value = "" Then
                    dtpEffectiveDate.Value = CDate(FormatDateTime(DCSApp.AppDate, DateFormat.ShortDate))
                Else
                    dtpEffectiveDate.Value = CDate(FormatDateTime(CDate(dgvTaxDetails("EffectiveDate", e.RowIndex).Value), DateFormat.ShortDate))
                End If
                ' A WithEffectFrom value of 0 unchecks the box, and any other value checks it.
                chkEffect.Checked = If(Val(dgvTaxDetails("WithEffectFrom", e.RowIndex).Value) = 0, False, True)
                DisplaySlabDetails(e.RowIndex)
                cboTaxClass.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the slab panel in the contrast colour on top of the other controls, filled from
    ''' CurRowPos, the row last clicked or added.
    ''' </summary>
    Private Sub btnSlab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSlab.Click
        tlpSlab.BackColor = My.Settings.MyContrastColor
        tlpSlab.Visible = True
        tlpSlab.BringToFront()
        DisplaySlabDetails(CurRowPos)
        txtValueStartSB1.Focus()
    End Sub

    Private Sub chkEffect_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkEffect.KeyDown
        If e.KeyCode = Keys.Return Then
            If chkEffect.Checked = True Then
                dtpEffectiveDate.Enabled = True
                dtpEffectiveDate.Focus()
            Else
                dtpEffectiveDate.Enabled = False
                btnaddtoGrid.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus to whichever label fits the current mode: the slab label when the slab
    ''' button is shown, else the tax class label.
    ''' </summary>
    Private Sub cboSlabCheck_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSlabCheck.KeyDown
        If e.KeyCode = Keys.Return Then
            If btnSlab.Visible Then
                lblSlabSystem.Focus()
            Else
                lbltaxclass.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Index 1 switches to slab mode: the single tax-class picker and its button are hidden and the
    ''' slab label and button are shown. Any other index does the reverse.
    ''' </summary>
    Private Sub cboSlabCheck_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSlabCheck.SelectedIndexChanged
        If cboSlabCheck.SelectedIndex = 1 Then
            lblSlabSystem.Visible = True
            btnSlab.Visible = True
            lbltaxclass.Visible = False
            cboTaxClass.Visible = False
            btnTaxclass.Visible = False
        Else
            lblSlabSystem.Visible = False
            btnSlab.Visible = False
            lbltaxclass.Visible = True
            cboTaxClass.Visible = True
            btnTaxclass.Visible = True
        End If
        ' Column 0 is left alone. Each later column whose row-1 control is hidden collapses to
        ' zero width, and each visible one gets 25 percent. Columns with no control in row 1 keep
        ' their style.
        For i As Integer = 1 To tlpGrid.ColumnCount - 1
            If Not tlpGrid.GetControlFromPosition(i, 1) Is Nothing Then
                If tlpGrid.GetControlFromPosition(i, 1).Visible = False Then
                    tlpGrid.ColumnStyles(i).SizeType = SizeType.Absolute
                    tlpGrid.ColumnStyles(i).Width = 0
                Else
                    tlpGrid.ColumnStyles(i).SizeType = SizeType.Percent
                    tlpGrid.ColumnStyles(i).Width = 100 / 4
                End If
            End If
        Next
    End Sub

#End Region
End Class
