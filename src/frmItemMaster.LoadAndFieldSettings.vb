' Sets up the item master form when it loads and handles its photo, search, settings and
' lookup-button events. The Load handler applies icon, language and colours, fills the lookup
' combos from their tables, and sets the batch and tax controls from DCSApp flags. It then calls
' loadgeneralsettings, which reads the flag string stored for voucher type 502, hides each
' optional field whose flag is absent and collapses the hidden rows of tlpItemColumns. Because
' loadgeneralsettings checks cmbBatchMode.Visible, it has to run after Load has set that
' visibility from DCSApp.blnBatchCode. The photo handlers record whether a picture is attached in
' PtbPhoto.Tag as YESIMAGE or NOIMAGE.
Imports DCSCustomControls
Imports Google.Apis.Drive.v3.Data

Partial Public Class frmItemMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads GeneralSettings for voucher type 502 as one string. A flag counts as present if its
    ''' name appears anywhere in that string: InStr returns 0 when the name is absent and a 1-based
    ''' position otherwise. Fields are only ever hidden here, never shown, so a field stays as Load
    ''' left it unless its flag is missing. If there is no row or the string is empty, every field
    ''' keeps its state. Errors are shown in a message box, not rethrown.
    ''' </summary>
    Private Sub loadgeneralsettings()
        Try
            rs.Open("select GeneralSettings from tblVchType where VchTypeId=502")
            If Not rs.eof Then
                Dim strGeneralSettings As String
                strGeneralSettings = rs("generalSettings")
                If strGeneralSettings <> "" Then


                    ' The batch-mode list is rebuilt only when the string is non-empty. Each mode
                    ' is added only if batch codes are on and its flag is found, and the 0 to 4
                    ' order is kept. Matching is by substring, so the text
                    ' blnBatchWithMultiMRP&Expiry also passes the blnBatchWithMultiMRP test, and
                    ' storing only that flag adds both modes 3 and 4.
                    cmbBatchMode.Items.Clear()
                    If DCSApp.blnBatchCode Then
                        If InStr(strGeneralSettings, "blnNormalItemSingleBarcode") > 0 Then
                            cmbBatchMode.Items.Add(New MyList(BatchMode.NormalItem, 0, BatchMode.NormalItem))
                        End If
                        If InStr(strGeneralSettings, "blnBoardRateProductSingleBarcode") > 0 Then
                            cmbBatchMode.Items.Add(New MyList(BatchMode.BoardRateProductSingleBarcode, 1, BatchMode.BoardRateProductSingleBarcode))
                        End If
                        If InStr(strGeneralSettings, "blnBatchWithSingleMRP") > 0 Then
                            cmbBatchMode.Items.Add(New MyList(BatchMode.BatchWithSingleMRP, 2, BatchMode.BatchWithSingleMRP))
                        End If
                        If InStr(strGeneralSettings, "blnBatchWithMultiMRP") > 0 Then
                            cmbBatchMode.Items.Add(New MyList(BatchMode.BatchWithMultiMRP, 3, BatchMode.BatchWithMultiMRP))
                        End If
                        If InStr(strGeneralSettings, "blnBatchWithMultiMRP&Expiry") > 0 Then
                            cmbBatchMode.Items.Add(New MyList(BatchMode.BatchWithMultiMRPExpiry, 4, BatchMode.BatchWithMultiMRPExpiry))
                        End If
                    End If

                    ' From here on, each optional field's label and input are hidden when its flag
                    ' is not found, and so is its add button where it has one. For example, a
                    ' string without blnRack hides lblRack and TxtRack. These hidden states drive
                    ' the row-collapsing loop further down.
                    If InStr(strGeneralSettings, "blnmanufacturer") <= 0 Then
                        lblItemMasterManufacture.Visible = False
                        cmbmanufacturer.Visible = False
                        btnManufacturer.Visible = False
                    End If
                    If InStr(strGeneralSettings, "blnCategory") <= 0 Then
                        lblItemMasterCategory.Visible = False
                        cmbcategory.Visible = False
                        btnCategory.Visible = False
                    End If
                    If InStr(strGeneralSettings, "blnDepartment") <= 0 Then
                        lblItemMasterDepartment.Visible = False
                        cmbDepartment.Visible = False
                        btnDepartment.Visible = False
                    End If
                    If InStr(strGeneralSettings, "blnProductGroup") <= 0 Then
                        lblProductGroup.Visible = False
                        cmbProductGroup.Visible = False
                        btnProductGroup.Visible = False
                    End If
                    If InStr(strGeneralSettings, "blnunit") <= 0 Then
                        lblItemMasterUnit.Visible = False
                        cmbUnit.Visible = False
                    End If
                    If InStr(strGeneralSettings, "blnUnicodeItemcode") <= 0 Then
                        lblUniItemCode.Visible = False
                        txtItemCodeUniCode.Visible = False
                    End If
                    If InStr(strGeneralSettings, "blnUnicodeItemName") <= 0 Then
                        lblUniItemName.Visible = False
                        txtItemNameUnicode.Visible = False
                    End If
                    If InStr(strGeneralSettings, "blnProductDescription") <= 0 Then
                        lblProductDescription.Visible = False
                        txtProductDescription.Visible = False

                    End If
                    If InStr(strGeneralSettings, "blnProductType") <= 0 Then
                        lblProductType.Visible = False
                        cmbProductType.Visible = False
                    End If

                    If InStr(strGeneralSettings, "blnROL") <= 0 Then
                        lblROL.Visible = False
                        txtROL.Visible = False
                    End If
                    If InStr(strGeneralSettings, "blnPartNumber") <= 0 Then
                        lblItemMasterPartNo.Visible = False
                        txtPartCode.Visible = False
                    End If
                    ' The UPC label and box are keyed on the flag name blnUAC.
                    If InStr(strGeneralSettings, "blnUAC") <= 0 Then
                        lblUPC.Visible = False
                        txtUPC.Visible = False
                    End If
                    If InStr(strGeneralSettings, "blnNotes") <= 0 Then
                        lblNotes.Visible = False
                        txtNotes.Visible = False

                    End If
                    If InStr(strGeneralSettings, "blnMinimumqty") <= 0 Then
                        lblMinqty.Visible = False
                        txtMinQty.Visible = False

                    End If
                    If InStr(strGeneralSettings, "blnMaximumqty") <= 0 Then
                        lblMaximumQty.Visible = False
                        txtMaxQty.Visible = False

                    End If
                    If InStr(strGeneralSettings, "blnMinimumRate") <= 0 Then
                        lblMinRate.Visible = False
                        txtMinRate.Visible = False

                    End If
                    If InStr(strGeneralSettings, "blnMaximumRate") <= 0 Then
                        lblMaxRate.Visible = False
                        txtMaxRate.Visible = False

                    End If

                    If InStr(strGeneralSettings, "blnRack") <= 0 Then
                        lblRack.Visible = False
                        TxtRack.Visible = False


                    End If

                    If InStr(strGeneralSettings, "blnAgentCommission") <= 0 Then
                        lblAgentCommission.Visible = False
                        txtAgentCommission.Visible = False


                    End If
                    If InStr(strGeneralSettings, "blnAdditionalCharge") <= 0 Then
                        lblAdditionalcharge.Visible = False
                        txtAddCharges.Visible = False


                    End If


                End If
            End If
            ' This runs if no mode was added, which happens when there is no settings row, the
            ' string is empty, batch codes are off or no batch flag is present. All five modes are
            ' then loaded in order, so the combo is never left empty after this method.
            If cmbBatchMode.Items.Count <= 0 Then
                cmbBatchMode.Items.Add(New MyList(BatchMode.NormalItem, 0, BatchMode.NormalItem))
                cmbBatchMode.Items.Add(New MyList(BatchMode.BoardRateProductSingleBarcode, 1, BatchMode.BoardRateProductSingleBarcode))
                cmbBatchMode.Items.Add(New MyList(BatchMode.BatchWithSingleMRP, 2, BatchMode.BatchWithSingleMRP))
                cmbBatchMode.Items.Add(New MyList(BatchMode.BatchWithMultiMRP, 3, BatchMode.BatchWithMultiMRP))
                cmbBatchMode.Items.Add(New MyList(BatchMode.BatchWithMultiMRPExpiry, 4, BatchMode.BatchWithMultiMRPExpiry))
            End If
            '******* Batchmode in generalsetting display not
            If cmbBatchMode.Visible = False Then
                ' Row 4 is collapsed when Load has hidden the batch-mode combo. The loop below
                ' also writes this row if column 0 of row 4 holds a control.
                tlpItemColumns.RowStyles(4).Height = 0
            End If

            If DCSApp.BlnExpiry = False Then
            End If
            ' Row 0 is skipped. Each later row is sized by the control in its first column: a
            ' hidden control gives the row an absolute height of 0 so it collapses, and a visible
            ' one gives 30 pixels. Rows whose first cell is empty keep their designer size. For a
            ' 12-row table, rows 1 to 11 are checked.
            For i As Integer = 1 To tlpItemColumns.RowCount - 1
                If tlpItemColumns.GetControlFromPosition(0, i) IsNot Nothing Then
                    If tlpItemColumns.GetControlFromPosition(0, i).Visible = False Then
                        tlpItemColumns.RowStyles(i).SizeType = SizeType.Absolute
                        tlpItemColumns.RowStyles(i).Height = 0
                    Else
                        tlpItemColumns.RowStyles(i).SizeType = SizeType.Absolute
                        tlpItemColumns.RowStyles(i).Height = 30
                    End If
                End If

            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Each group of steps sits in its own Try block. A failure in language, colours, combo loading
    ''' or the settings pass is swallowed, so the rest of the setup still runs. Only errors outside
    ''' those blocks reach the message box.
    ''' </summary>
    Private Sub frmItemMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mc As New mylanguage
        Try

            Me.Icon = frmMDIParent.Icon
            ' For any language other than English, the unicode code label becomes the language
            ' name followed by ItemCode; for example, Tamil gives TamilItemCode. The form-wide
            ' language pass runs after this change.
            If DCSApp.Strlanguage <> "English" Then
                lblUniItemCode.Text = DCSApp.Strlanguage + "ItemCode"
            End If
            Try
                mc.SetLanguageinForm(Me)
            Catch ex As Exception
            End Try


            Dim wcF As New WindowStyles
            Try
                wcF.changewindowColor(Me)
                flpItemRates.BackColor = My.Settings.MyContrastColor
                tlpBatchDetails.BackColor = My.Settings.MyContrastColor
                wcF.GridDefaultsStyleAccounts(dgvRateWithTax)

            Catch ex As Exception

            End Try
            Try
                ' Autocomplete from list items is set both before and after each loadcontrol fill,
                ' so it is in place once the fill has run.
                cmbmanufacturer.AutoCompleteSource = (AutoCompleteSource.ListItems)
                cmbmanufacturer.AutoCompleteMode = (AutoCompleteMode.SuggestAppend)
                loadcontrol(cmbmanufacturer, "select mnfID,MnfName from tblManufacturer order by MnfName", False, False, False, False)
                cmbmanufacturer.AutoCompleteSource = (AutoCompleteSource.ListItems)
                cmbmanufacturer.AutoCompleteMode = (AutoCompleteMode.SuggestAppend)
                cmbcategory.AutoCompleteSource = (AutoCompleteSource.ListItems)
                cmbcategory.AutoCompleteMode = (AutoCompleteMode.SuggestAppend)
                loadcontrol(cmbcategory, "select CategoryID,Category from tblCategories order by Category", False, False, False, False)
                cmbcategory.AutoCompleteSource = (AutoCompleteSource.ListItems)
                cmbcategory.AutoCompleteMode = (AutoCompleteMode.SuggestAppend)

                cmbDepartment.AutoCompleteSource = (AutoCompleteSource.ListItems)
                cmbDepartment.AutoCompleteMode = (AutoCompleteMode.SuggestAppend)
                loadcontrol(cmbDepartment, "select DepartmentID,Department from tblDepartment order by Department", False, False, False, False)
                cmbDepartment.AutoCompleteSource = (AutoCompleteSource.ListItems)
                cmbDepartment.AutoCompleteMode = (AutoCompleteMode.SuggestAppend)

                loadcontrol(cmbProductGroup, "select PGID,PGName,PGName as MyName from tblProductGroup order by PGName", False, False, False, False)
                cmbHSN.AutoCompleteSource = (AutoCompleteSource.ListItems)
                cmbHSN.AutoCompleteMode = (AutoCompleteMode.SuggestAppend)
                ' The HSN display text joins the code, the first 15 characters of the description
                ' and the IGST rate of the joined tax class. For example, code 1234 with
                ' description Cotton fabric, woven at 12 gives "1234-Cotton fabric, @ 12%". Only
                ' rows with an HSNID of 0 or more are listed.
                loadcontrol(cmbHSN, "Select dbo.tblHSNCode.HSNID, dbo.tblHSNCode.HSNCODE + '-' + LEFT(dbo.tblHSNCode.HSNDECRIPTION, 15) + '@ ' + CAST(dbo.tblTaxClass.IGSTTaxPer AS varchar(10)) + '%' AS HSNCODE" & vbCrLf & "                                       From dbo.tblHSNCode LEFT OUTER Join               dbo.tblTaxClass ON dbo.tblHSNCode.TaxClassID = dbo.tblTaxClass.TaxClassID where HSNID>=0 Order By HSNCODE", False, False, True, False)
                cmbHSN.AutoCompleteSource = (AutoCompleteSource.ListItems)
                cmbHSN.AutoCompleteMode = (AutoCompleteMode.SuggestAppend)
                loadcontrol(cmbUnit, "select UnitID,UnitName,NoOFUnit from tblUnit order by UnitName", False, False, False, False)

            Catch ex As Exception

            End Try
            If DCSApp.Strlanguage = "English" Then
            End If
            dgvBatchDetails.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            ' The expiry toggle is usable only when batch codes are enabled.
            tgsExpiry.Enabled = DCSApp.blnBatchCode
            ' With batch codes off, the batch-mode combo is set to its first entry and hidden
            ' along with its label.
            If DCSApp.blnBatchCode = 0 Then
                cmbBatchMode.SelectedIndex = 0
                cmbBatchMode.Visible = False
                lblBatchMode.Visible = False
            End If
            ' Tax mode 0 turns off HSN selection and hides the tax class grid and the tax panel.
            ' Modes 1 and 2 show the panel. Any other value leaves the designer state.
            If DCSApp.IntTaxmodeNONEVATGST = 0 Then
                cmbHSN.Enabled = False
                dgvTaxClass.Visible = False
                tlpTaxDetails.Visible = 0
            ElseIf DCSApp.IntTaxmodeNONEVATGST = 1 Then
                tlpTaxDetails.Visible = True
            ElseIf DCSApp.IntTaxmodeNONEVATGST = 2 Then
                tlpTaxDetails.Visible = True

            End If
            ' Batch-mode visibility follows blnBatchCode again here, after the tax block.
            ' loadgeneralsettings reads it next to decide whether to collapse row 4.
            cmbBatchMode.Visible = DCSApp.blnBatchCode
            lblBatchMode.Visible = DCSApp.blnBatchCode
            Try
                ' Runs after the combos are filled and batch visibility is set, and can only hide
                ' further fields. Any error that escapes it is ignored here.
                loadgeneralsettings()

            Catch ex As Exception

            End Try
            ' The fixed panel heights and the duplicate-items panel are applied after the settings
            ' pass, so that pass does not change them.
            tlpTaxDetails.Height = 190
            tlpRatewithTax.Height = 200
            tlpDuplicateItems.Visible = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub


    ''' <summary>
    ''' Clearing the photo also deletes this item's rows from tblImageData straight away, without
    ''' waiting for a save. The rows are matched on the numeric value of txtItemCode.Tag and on
    ''' SourceWindow 'Item'. Val gives 0 for text that is not numeric.
    ''' </summary>
    Private Sub btnDeletePhoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeletePhoto.Click
        txtImagePath.Text = ""
        PtbPhoto.Image = Nothing
        ' NOIMAGE marks that no picture is attached. btnBrowse sets YESIMAGE after a successful
        ' load.
        PtbPhoto.Tag = "NOIMAGE"
        Dim sqlC As New sqlControl
        Dim sSql As String = "Delete from tblImageData where TemplateID=" & Val(txtItemCode.Tag.ToString) & " and SourceWindow='Item'"
        sqlC.Execute(sSql)
    End Sub
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Try
            OFD.CheckFileExists = True
            OFD.ShowReadOnly = False
            ' The filter has two entries and FilterIndex is 1-based, so 2 selects the bmp/gif/jpg
            ' entry by default.
            OFD.Filter = "All Files|*.*|Bitmap Files (*)|*.bmp;*.gif;*.jpg"
            OFD.FilterIndex = 2
            OFD.FileName = txtImagePath.Text
            ' Tag is reset before the dialog opens, so it reads YESIMAGE only when a file has been
            ' loaded during this call.
            PtbPhoto.Tag = "NOIMAGE"
            If (OFD.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                ' The old image is kept and disposed only after the new one is assigned, so the
                ' picture box never holds a disposed image. Image.FromFile keeps the file locked
                ' until its image is disposed.
                Dim oldImage As Image = PtbPhoto.Image
                PtbPhoto.Image = Image.FromFile(OFD.FileName)
                If oldImage IsNot Nothing Then oldImage.Dispose()
                PtbPhoto.Tag = "YESIMAGE"
                txtImagePath.Text = OFD.FileName
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            ' Search lists ItemID, code, name, description and notes ordered by name. The
            ' double-click search shows only the first three columns.
            ShowSearch(Me, "SELECT ItemID      ,ItemCode      ,ItemName      ,Description,Notes   FROM tblItemMaster Order by ItemName", "ItemMaster", 0, "", "", Date.MinValue, Date.MinValue)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub btnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettings.Click
        Try
            ' The settings window is opened as an MDI child and set to ItemMaster before it is
            ' shown. It is then loaded for type 502, the same row that loadgeneralsettings reads.
            frmMasterSettings.MdiParent = frmMDIParent
            frmMasterSettings.SetVchSettings("ItemMaster")
            frmMasterSettings.Show()
            frmMasterSettings.Loadwindow(True, 502)
            frmMasterSettings.Focus()
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub txtItemCode_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtItemCode.DoubleClick
        Try
            ShowSearch(Me, "SELECT ItemID      ,ItemCode      ,ItemName     FROM tblItemMaster Order by ItemName", "ItemMaster", 0, "", "", Date.MinValue, Date.MinValue)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub btnManufacturer_MouseClick(sender As Object, e As MouseEventArgs) Handles btnManufacturer.MouseClick
    End Sub
    Private Sub btnCategory_MouseClick(sender As Object, e As MouseEventArgs) Handles btnCategory.MouseClick
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' A right-click opens the Category form, passing True and the ItemData of the
                ' selected category.
                LoadForm("Category", True, cmbcategory.ItemData(cmbcategory.SelectedIndex), False, 0, 0, False, False, Nothing, False, Nothing, "")

            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                LoadForm("Category", False, 0, False, 0, 0, False, False, Nothing, False, Nothing, "")

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub btnDepartment_MouseClick(sender As Object, e As MouseEventArgs) Handles btnDepartment.MouseClick
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' A right-click opens the Department form, passing True and the ItemData of the
                ' selected department.
                LoadForm("Department", True, cmbDepartment.ItemData(cmbDepartment.SelectedIndex), False, 0, 0, False, False, Nothing, False, Nothing, "")
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                LoadForm("Department", False, 0, False, 0, 0, False, False, Nothing, False, Nothing, "")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub dgvBatchDetails_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvBatchDetails.CellContentDoubleClick

    End Sub
    Private Sub txtItemNameUnicode_GotFocus(sender As Object, e As EventArgs) Handles txtItemNameUnicode.GotFocus
        Try
            ' The unicode name is filled only when auto-convert is on and the field is still
            ' empty. It gets the English item name translated into the alternate language. Both
            ' language branches make the same call, and text already in the field is never
            ' replaced. Translation errors are shown in a message box.
            If DCSApp.BLNUnicodeAutoConvert Then
                If DCSApp.Strlanguage <> DCSApp.StrAlternatelanguage Then
                    If txtItemNameUnicode.Text = "" Then
                        Dim tr As New DCS.GoogleTranslator.Translator
                        txtItemNameUnicode.Text = tr.translate(txtItemName.Text, "English", DCSApp.StrAlternatelanguage, True).ToString
                    End If
                Else
                    If txtItemNameUnicode.Text = "" Then
                        Dim tr As New DCS.GoogleTranslator.Translator
                        txtItemNameUnicode.Text = tr.translate(txtItemName.Text, "English", DCSApp.StrAlternatelanguage, True).ToString
                    End If
                End If
                Dim str As String = txtItemName.Text.Trim
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub txtItemCode_GotFocus(sender As Object, e As EventArgs) Handles txtItemCode.GotFocus
        ' When the code field gains focus and is blank or only whitespace, it is filled with the
        ' item name, so the name serves as the default code.
        If Trim(txtItemCode.Text) = "" Then txtItemCode.Text = txtItemName.Text.ToString
    End Sub
    Private Sub txtItemCode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtItemCode.KeyDown
        Try
            ' The Down arrow opens the item search. It passes the code typed so far in the
            ' argument that the other search calls leave empty.
            If e.KeyCode = Keys.Down Then
                ShowSearch(Me, "SELECT ItemID      ,ItemCode      ,ItemName      ,Description,Notes   FROM tblItemMaster Order by ItemName", "ItemMaster", 0, txtItemCode.Text, "", Date.MinValue, Date.MinValue)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
End Class
