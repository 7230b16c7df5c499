' Loads the item master form either from a saved item and its stock batches or resets it for a new
' entry. Loadwindow is the entry point: in edit mode it reads one tblItemMaster row by id into the
' controls, calls FILLBATCHCODE to bind the batch grid and load rates, then locks the unit if
' base-unit batches exist; otherwise it calls ClearControl. txtItemCode.Tag carries the item id
' that every stock query reads, so it must be set before FILLBATCHCODE runs. MblnEditMode and
' MbatchEditMode record whether an existing item and an existing stock row are being edited.
Imports System.Math
Partial Public Class frmItemMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' blnEditMode is only read here. FILLBATCHCODE and the unit lock run whether or not the item
    ''' row was found, using whatever txtItemCode.Tag already holds.
    ''' </summary>
    Public Sub Loadwindow(ByRef blnEditMode As Boolean, Optional ByVal RefId As Integer = 0)
        MblnEditMode = blnEditMode

        Dim RsSub As New sqlControl
        Try

            ' Precision comes from the application-wide quantity and money decimal settings and is
            ' applied before any stored value is written into these boxes.
            txtROL.DecimalPlaces = DCSApp.GQtydecimal
            txtMinQty.DecimalPlaces = DCSApp.GQtydecimal
            txtMaxQty.DecimalPlaces = DCSApp.GQtydecimal
            txtMinRate.DecimalPlaces = DCSApp.Gdecimal
            txtMaxRate.DecimalPlaces = DCSApp.Gdecimal
            ' Creating a new batch is only offered for an item that already exists.
            BtnCreateNewBatch.Visible = MblnEditMode
            If MblnEditMode Then
                RsSub.Open("select *  from tblItemMaster where ItemID =" & RefId)

                If Not RsSub.eof Then
                    ' The Tag keeps the numeric ItemID; the stock queries here and in
                    ' FILLBATCHCODE read it back through Val.
                    txtItemCode.Tag = RsSub.fields("ItemID")
                    txtItemCode.Text = RsSub.fields("ItemCode")
                    txtItemName.Text = RsSub.fields("ItemName")
                    txtROL.Text = RsSub.fields("ROL")
                    txtMinQty.Text = RsSub.fields("MinQty")
                    txtMaxQty.Text = RsSub.fields("MaxQty")
                    txtMinRate.Text = RsSub.fields("MinRate")
                    cmbmanufacturer.SelectItem(Val(RsSub("MnfID")))
                    cmbProductGroup.SelectItem(Val(RsSub("PGID")))
                    cmbHSN.SelectItem(Val(RsSub("HSNID")))
                    cmbUnit.SelectItem(Val(RsSub("UnitID")))
                    cmbcategory.SelectItem(Val(RsSub("CategoryID")))
                    cmbDepartment.SelectItem(Val(RsSub("DepartmentID")))
                    txtMaxRate.Text = RsSub.fields("MaxRate")
                    TxtRack.Text = RsSub.fields("Rack")
                    txtAgentCommission.Text = RsSub.fields("AgentCommPer")
                    txtAddCharges.Text = RsSub.fields("Coolie")
                    txtPartCode.Text = RsSub.fields("PLUNO")
                    txtProductDescription.Text = RsSub.fields("Description")
                    txtItemNameUnicode.Text = RsSub.fields("ItemNameUniCode")
                    txtItemCodeUniCode.Text = RsSub.fields("ItemCodeUniCode")
                    txtNotes.Text = RsSub.fields("Notes")
                    ' The photo is first marked as having no image; the retrieval call then gets
                    ' the item id, code, the "Item" category and the picture box.
                    PtbPhoto.Tag = "NOIMAGE"
                    ImageSave.RetriveBinaryImage(txtItemCode.Tag, txtItemCode.Text, "Item", PtbPhoto)
                    ' The string is compared with 0 by VB conversion, so "0" gives unchecked and
                    ' any other number gives checked.
                    tgsActive.Checked = IIf(RsSub.fields("ActiveStatus").ToString() = 0, False, True)
                    ' An empty value gives an unchecked expiry toggle; otherwise 0 means off and
                    ' any other number means on.
                    Dim Blnexpiry = RsSub("BlnExpiry").ToString
                    If Blnexpiry = "" Then
                        tgsExpiry.Checked = False
                    Else
                        tgsExpiry.Checked = IIf(RsSub("BlnExpiry") = 0, False, True)
                    End If
                    ' Once an existing item tracks expiry, the toggle is locked so it cannot be
                    ' switched off; ClearControl enables it again.
                    If tgsExpiry.Checked = True Then
                        tgsExpiry.Enabled = False
                    End If
                    txtUPC.Text = RsSub("upc")
                    ' An empty stored mode falls back to NormalItem. IIf evaluates both branches
                    ' before choosing.
                    BatchMode.SelectedBatchMode = IIf(RsSub("batchmode").ToString = "", BatchMode.NormalItem, RsSub("batchmode"))
                    cmbBatchMode.SelectItem(BatchMode.SelectedBatchMode)
                    ' When the stored mode is not one of the combo's items nothing gets selected,
                    ' so an entry built from SelectedBatchMode and SelectedBatchModeID is added
                    ' and selected; FILLBATCHCODE needs a selected item to read the mode.
                    If cmbBatchMode.Text = "" Or cmbBatchMode.SelectedIndex < 0 Then
                        cmbBatchMode.Text = IIf(RsSub("batchmode").ToString = "", 0, RsSub("batchmode"))
                        cmbBatchMode.Items.Add(New DCSCustomControls.MyList(BatchMode.SelectedBatchMode, BatchMode.SelectedBatchModeID, BatchMode.SelectedBatchMode))
                        cmbBatchMode.SelectItem(BatchMode.SelectedBatchMode)
                    End If
                    ' ProductTypeID is used directly as the list position, so id 2 selects the
                    ' third entry.
                    cmbProductType.SelectedIndex = Val(RsSub("ProductTypeID"))
                    loadtaxgrid()
                    ' A stored 2 shows NOS and any other value shows WEIGHT; a null leaves the
                    ' text as it was.
                    If Not IsDBNull(RsSub("IntNoOrWeight")) Then
                        If Val(RsSub("IntNoOrWeight")) = 2 Then
                            cboMeasurement.Text = "NOS"
                        Else
                            cboMeasurement.Text = "WEIGHT"
                        End If
                    End If
                End If
                FILLBATCHCODE()

                Dim RSBATCHCHECK As New sqlControl

                ' Only whether base-unit (unitid 0) stock rows exist matters, so at most ten are
                ' fetched. For example, 3 such rows give RecordCount 3 and the unit combo is
                ' disabled.
                RSBATCHCHECK.Open("select top 10 BatchUnique ,ItemStockGroupId,ItemStockID from tblItemStock where unitid=0 and ItemID=" & Val(txtItemCode.Tag))
                If Not RSBATCHCHECK.RecordCount < 1 Then
                    cmbUnit.Enabled = False
                Else : cmbUnit.Enabled = True
                End If
                BAtchTabShowHideHandle()
            Else
                ClearControl()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Passing i = 1 binds the grid without the Edit button column; any other value adds it.
    ''' </summary>
    Private Sub FILLBATCHCODE(Optional ByVal i As Integer = 0)
        Try
            ' Clearing first stops repeated calls from piling up Edit columns.
            dgvBatchDetails.Columns.Clear()
            ' Column order is fixed by this query, Batch 0, MRP 1, Srate1 to Srate5 2 to 6, then
            ' the two ids; the index-based header code below depends on it. Newest expiry comes
            ' first.
            rs.Bind("select BatchUnique as Batch,MRP,Srate1,Srate2,Srate3,Srate4,Srate5,ItemStockGroupId,ItemStockID from tblItemStock where unitid=0 and ItemID=" & Val(txtItemCode.Tag) & " Order by ExpiryDate Desc,BatchUnique", dgvBatchDetails)
            If Not DCSApp.blnBatchCode Then
                dgvBatchDetails.Columns.Item("Batch").Visible = False
            End If
            ' Once any base-unit batch exists, the batch mode can no longer be changed.
            If dgvBatchDetails.Rows.Count > 0 Then
                cmbBatchMode.Enabled = False
            Else : cmbBatchMode.Enabled = True
            End If
            dgvBatchDetails.Columns.Item("ItemStockID").Visible = False
            dgvBatchDetails.Columns.Item("ItemStockGroupId").Visible = False

            ' With price lists off only Batch and MRP stay visible and Srate1 is visible but
            ' captioned from price list row 0; Srate2 to Srate5 are hidden.
            If DCSApp.BlnPriceList = False Then
                dgvBatchDetails.Columns(3).Visible = False
                dgvBatchDetails.Columns(4).Visible = False
                dgvBatchDetails.Columns(5).Visible = False
                dgvBatchDetails.Columns(6).Visible = False
                dgvBatchDetails.Columns(2).HeaderText = DCSApp.Pricelist(0, 0)
                dgvBatchDetails.Columns(1).HeaderText = DCSApp.Pricelist(5, 0)
            Else
                dgvBatchDetails.Columns(1).HeaderText = DCSApp.Pricelist(5, 0)
                dgvBatchDetails.Columns(2).HeaderText = DCSApp.Pricelist(0, 0)
                ' Pricelist row n supplies the caption (column 0) and an enabled flag (column 2)
                ' for grid column n + 2, so row 1 controls column 3 (Srate2). A flag of "1" sets
                ' the caption, "0" hides the column, and any other value leaves it unchanged.
                If DCSApp.Pricelist(1, 2) = "1" Then
                    dgvBatchDetails.Columns(3).HeaderText = DCSApp.Pricelist(1, 0)
                ElseIf DCSApp.Pricelist(1, 2) = "0" Then
                    dgvBatchDetails.Columns(3).Visible = False
                End If
                If DCSApp.Pricelist(2, 2) = "1" Then
                    dgvBatchDetails.Columns(4).HeaderText = DCSApp.Pricelist(2, 0)
                ElseIf DCSApp.Pricelist(2, 2) = "0" Then
                    dgvBatchDetails.Columns(4).Visible = False
                End If
                If DCSApp.Pricelist(3, 2) = "1" Then
                    dgvBatchDetails.Columns(5).HeaderText = DCSApp.Pricelist(3, 0)
                ElseIf DCSApp.Pricelist(3, 2) = "0" Then
                    dgvBatchDetails.Columns(5).Visible = False
                End If
                If DCSApp.Pricelist(4, 2) = "1" Then
                    dgvBatchDetails.Columns(6).HeaderText = DCSApp.Pricelist(4, 0)
                ElseIf DCSApp.Pricelist(4, 2) = "0" Then
                    dgvBatchDetails.Columns(6).Visible = False
                End If
            End If
            ' The button column goes after all bound columns and shows the same "Edit" text in
            ' every row.
            Dim btnEditBatch As New DataGridViewButtonColumn
            btnEditBatch.Width = 10
            If i <> 1 Then
                btnEditBatch.UseColumnTextForButtonValue = True

                btnEditBatch.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                btnEditBatch.FlatStyle = FlatStyle.Standard
                btnEditBatch.CellTemplate.Style.BackColor = Color.Red
                btnEditBatch.Text = "Edit"
                dgvBatchDetails.Columns.Insert(dgvBatchDetails.ColumnCount, btnEditBatch)
            End If

            tabRates.HideTabs = True
            ' The mode is read back as the selected item's text; with nothing selected the
            ' ToString call raises and the catch below shows the message.
            BatchMode.SelectedBatchMode = cmbBatchMode.SelectedItem.ToString()

            ' Only these two modes keep one stock row whose rates fill the rate boxes; other modes
            ' leave the boxes as they were.
            Select Case BatchMode.SelectedBatchMode
                Case BatchMode.NormalItem, BatchMode.BoardRateProductSingleBarcode
                    Dim RsSub As New sqlControl
                    ' Ordering by UNITID loads the lowest unit row first, the base unit when one
                    ' exists.
                    RsSub.Open("select * from tblItemStock where itemid =" & Val(txtItemCode.Tag) & "  ORDER BY UNITID ")
                    If Not RsSub.eof Then
                        txtBatchCode.Tag = RsSub("ItemStockID")
                        txtBatchCode.Text = RsSub("BatchCode")
                        ' True means a save updates the stock row held in txtBatchCode.Tag; false
                        ' means the item has no stock row yet.
                        MbatchEditMode = True
                        txtMRP.Text = RsSub("MRP")
                        txtPrate.Text = RsSub("Prate")
                        txtSRate1.Text = RsSub("Srate1")
                        txtSRate2.Text = RsSub("Srate2")
                        txtSRate3.Text = RsSub("Srate3")
                        txtSRate4.Text = RsSub("Srate4")
                        txtSRate5.Text = RsSub("Srate5")
                        ' The stored DiscMode is used directly as the position in the rate-mode
                        ' combo.
                        cmbPrate.SelectedIndex = Val(RsSub("DiscMode"))
                        txtSRate1Per.Text = RsSub("Srate1Per")
                        txtSRate2Per.Text = RsSub("Srate2Per")
                        txtSRate3Per.Text = RsSub("Srate3Per")
                        txtSRate4Per.Text = RsSub("Srate4Per")
                        txtSRate5Per.Text = RsSub("Srate5Per")
                    Else
                        MbatchEditMode = False
                    End If

            End Select
            BAtchTabShowHideHandle()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Resets the form for a new item. With the memory box checked it keeps the previous entry's
    ''' descriptive fields and reloads the saved price mode, batch mode, HSN and unit. Batch and
    ''' rate fields are always cleared.
    ''' </summary>
    Private Sub ClearControl()
        Try
            tabRates.HideTabs = True
            MbatchEditMode = False
            txtItemCode.Tag = 0
            txtItemCode.Text = ""
            txtItemName.Text = ""
            ' Here Pricelist row n drives sale rate n + 1, so row 0 is Srate1; a flag whose Val is
            ' 0 hides the label, the box and its layout panel.
            lblSrate1.Text = DCSApp.Pricelist(0, 0).ToString
            lblSrate1.Visible = If(Val(DCSApp.Pricelist(0, 2)) = 0, False, True)
            txtSRate1.Visible = If(Val(DCSApp.Pricelist(0, 2)) = 0, False, True)
            tlpSrate1.Visible = If(Val(DCSApp.Pricelist(0, 2)) = 0, False, True)

            lblSRate2.Text = DCSApp.Pricelist(1, 0).ToString
            lblSRate2.Visible = If(Val(DCSApp.Pricelist(1, 2)) = 0, False, True)
            txtSRate2.Visible = If(Val(DCSApp.Pricelist(1, 2)) = 0, False, True)
            tlpSrate2.Visible = txtSRate2.Visible

            lblSrate3.Text = DCSApp.Pricelist(2, 0).ToString
            lblSrate3.Visible = If(Val(DCSApp.Pricelist(2, 2)) = 0, False, True)
            txtSRate3.Visible = If(Val(DCSApp.Pricelist(2, 2)) = 0, False, True)
            tlpSrate3.Visible = txtSRate3.Visible

            lblSrate4.Text = DCSApp.Pricelist(3, 0).ToString
            lblSrate4.Visible = If(Val(DCSApp.Pricelist(3, 2)) = 0, False, True)
            txtSRate4.Visible = If(Val(DCSApp.Pricelist(3, 2)) = 0, False, True)
            tlpSrate4.Visible = txtSRate4.Visible

            lblSrate5.Text = DCSApp.Pricelist(4, 0).ToString
            lblSrate5.Visible = If(Val(DCSApp.Pricelist(4, 2)) = 0, False, True)
            txtSRate5.Visible = If(Val(DCSApp.Pricelist(4, 2)) = 0, False, True)
            tlpSrate5.Visible = txtSRate5.Visible

            ' The saved setting can only turn memory on here; a box the user has already checked
            ' stays checked.
            If Val(GetSettings("ItemMasterMEMORY")) = 1 Then chkMemory.CheckState = CheckState.Checked
            If chkMemory.Checked = True Then
                cmbPrate.SelectedIndex = Val(GetSettings("ItemMasterPLMode"))
                cmbBatchMode.SelectedIndex = Val(GetSettings("ItemMasterBatchMode"))
                ' Only saved ids above zero are selected, so a stored 0 leaves the current HSN or
                ' unit.
                If Val(GetSettings("ItemMasterHSNCODE")) > 0 Then cmbHSN.SelectItem(Convert.ToInt32(GetSettings("ItemMasterHSNCODE")))
                If Val(GetSettings("ItemMasterUNIT")) > 0 Then cmbUnit.SelectItem(Convert.ToInt32(GetSettings("ItemMasterUNIT")))
            End If
            tabRates.HideTabs = True
            PtbPhoto.Image = My.Resources.itemimage
            PtbPhoto.Tag = "NOIMAGE"
            cboMeasurement.Visible = False
            lblMeasurement.Visible = False
            If DCSApp.BlnExpiry = False Then tgsExpiry.Visible = False
            tlpBatchCode.Visible = DCSApp.blnBatchCode
            txtBatchCode.Enabled = True
            BAtchTabShowHideHandle()
            tgsActive.Checked = True
            If chkMemory.Checked = False Then
                txtROL.Text = ""
                txtMinQty.Text = ""
                txtMaxQty.Text = ""
                txtMinRate.Text = ""
                txtMaxRate.Text = ""
                TxtRack.Text = ""
                txtAgentCommission.Text = ""
                txtAddCharges.Text = ""
                txtPartCode.Text = ""
                cmbProductType.SelectedIndex = 0
                cmbBatchMode.SelectedIndex = 0
                cmbPrate.SelectedIndex = 0
                txtProductDescription.Text = ""
                txtItemNameUnicode.Text = ""
                txtItemCodeUniCode.Text = ""
                txtNotes.Text = ""
                cboMeasurement.Text = "WEIGHT"

                If cmbmanufacturer.Items.Count > 0 Then cmbmanufacturer.SelectedIndex = 0
                cmbcategory.SelectedIndex = 0
                cmbDepartment.SelectedIndex = 0
                ' The unit is reset only when something past the first entry is selected.
                If cmbUnit.SelectedIndex > 0 Then cmbUnit.SelectedIndex = 0
            End If
            ' The group is first set to the first entry, then to the "LOCAL" item.
            If cmbProductGroup.Items.Count > 0 Then
                cmbProductGroup.SelectedIndex = 0
                cmbProductGroup.SelectItem("LOCAL")
            End If
            ' In a single-line If the colon-joined statement also belongs to Then, so the tax grid
            ' reloads only when no HSN was selected.
            If cmbHSN.SelectedIndex < 0 Then cmbHSN.SelectedIndex = 0 : loadtaxgrid()
            ' A batch Tag of 0 marks that no stock row is being edited.
            txtBatchCode.Tag = 0
            txtBatchCode.Text = 0
            txtMRP.Text = ""
            txtMRP.Tag = ""
            txtPrate.Text = "0"
            txtPrate.Text = ""
            txtBatchCode.Text = ""

            txtBatchCode.Tag = 0
            txtSRate1.Text = ""
            txtSRate2.Text = ""
            txtSRate3.Text = ""
            txtSRate4.Text = ""
            txtSRate5.Text = ""
            txtSRate1Per.Text = ""
            txtSRate2Per.Text = ""
            txtSRate3Per.Text = ""
            txtSRate4Per.Text = ""
            txtSRate5Per.Text = ""
            ' Loadwindow may have locked the expiry toggle for an existing item, so a new entry
            ' enables it again.
            tgsExpiry.Enabled = True
            BAtchTabShowHideHandle()
            If cmbProductType.SelectedIndex < 0 Then cmbProductType.SelectedIndex = 0
            If cboMeasurement.Text = "" Then cboMeasurement.Text = "WEIGHT"
            txtItemName.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' F5 saves from anywhere on the form; keys typed into child controls reach this handler only
    ''' when the form's KeyPreview is on.
    ''' </summary>
    Private Sub frmItemMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F5 Then
            btnSave_Click(Me, e)

        End If
    End Sub

End Class
