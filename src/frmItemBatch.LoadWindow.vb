' Prepares the item batch form for one item. It clears the unit tabs and batch fields and lists
' the item's existing stock batches in a search grid. It then reads the item master joined to its
' tax class and rebuilds up to three unit tabs from the item's unit record. In new mode it
' generates a base batch code and derives the packet and box codes from it. In edit mode it hands
' the group and item to FillEditGrid, lists past purchase cost rates for the batch, and enables
' each level's batch code box by the result of fnIsTransation. SetBatchCode then sets batch code
' visibility, and calculateRate runs last, once the tax fields and units are in place.
Partial Public Class frmItemBatch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copied from the caller's flag, but forced back to False when no stock group id is given, so
    ''' the rest of the load follows new-item rules.
    ''' </summary>
    Dim MblnEditMode As boolean
    ''' <summary>
    ''' Unit record id taken from the item master row; it selects the tblUnit row that decides which
    ''' of the three unit tabs appear.
    ''' </summary>
    Dim mUnitID As Integer
    ''' <summary>
    ''' Tax values come from the item's tax class through its HSN code. When the column is null they
    ''' are not reset, so they keep whatever value they held before this load.
    ''' </summary>
    Dim IGSTTaxPer As Double
    Dim VATper As Double
    Dim blnRateInclusivePurchase As Boolean

    Friend WithEvents cmbPrate As DCSCustomControls.ComboBoxDCS
    Friend WithEvents lblSerialNo3 As DCSCustomControls.LabelDCS
    Friend WithEvents lblBatchCode As DCSCustomControls.LabelDCS
    Friend WithEvents lblConversion As DCSCustomControls.LabelDCS
    Friend WithEvents lblSerialNo1 As DCSCustomControls.LabelDCS
    Friend WithEvents lblSerialNo2 As DCSCustomControls.LabelDCS
    Friend WithEvents txtBatchCode As DCSCustomControls.TextBoxDCS
    Friend WithEvents dtpExpiry As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents lblItemCode As DCSCustomControls.LabelDCS
    Friend WithEvents cmbUnit As DCSCustomControls.ComboBoxDCS
    Friend WithEvents txtCrate As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSerialNo3 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSerialNo2 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSerielNo1 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtConversion As DCSCustomControls.TextBoxDCS
    Friend WithEvents btnBatch As System.Windows.Forms.Button
    Friend WithEvents lblbatchMode As DCSCustomControls.LabelDCS
    Friend WithEvents lblExpiry As DCSCustomControls.LabelDCS
    Friend WithEvents lblSearch As DCSCustomControls.LabelDCS
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents txtPacketCrate As DCSCustomControls.TextBoxDCS
    Friend WithEvents cmbPacketPriceListPer As DCSCustomControls.ComboBoxDCS
    Friend WithEvents lblPacketbatchCode As DCSCustomControls.LabelDCS
    Friend WithEvents txtPacketBatchCode As DCSCustomControls.TextBoxDCS
    Friend WithEvents cmbPacketUnit As DCSCustomControls.ComboBoxDCS
    Friend WithEvents txtPacketConversion As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtBoxCrate As DCSCustomControls.TextBoxDCS
    Friend WithEvents cmbBoxPriceliSt As DCSCustomControls.ComboBoxDCS
    Friend WithEvents lblBoxBatchCode As DCSCustomControls.LabelDCS
    Friend WithEvents txtBoxBatchCode As DCSCustomControls.TextBoxDCS
    Friend WithEvents cmbBoxUnit As DCSCustomControls.ComboBoxDCS
    Friend WithEvents txtBoxConversion As DCSCustomControls.TextBoxDCS

#Region "Totalling And TextChangeEvents"
   
#End Region


#Region "Private"
    ''' <summary>
    ''' Always returns True, even when loading fails. Any exception is shown in a message box
    ''' instead of reaching the caller. blnEditMode is passed ByRef but is only read here.
    ''' </summary>
    Public Function Loadwindow(ByRef blnEditMode As Boolean, Optional ByVal ItemStockGroupID As Integer = 0, Optional ByVal ItemID As Integer = 0) As Boolean
        Try
            Dim PSQLControl As New sqlControl
            MblnEditMode = blnEditMode
            lblSerialNo1.Visible = False
            lblSerialNo2.Visible = False
            lblSerialNo3.Visible = False
            txtSerielNo1.Visible = False
            txtSerialNo2.Visible = False
            txtSerialNo3.Visible = False
            txtCrate.Enabled = False
            txtPacketCrate.Enabled = False
            txtBoxCrate.Enabled = False
            cmbUnit.Items.Clear()
            cmbBoxUnit.Items.Clear()
            cmbPacketUnit.Items.Clear()
            lblBatchUniquePiece.Text = ""
            lblBatchUniquePacket.Text = ""
            lblBatchUniqueBox.Text = ""
            txtConversion.Enabled = False
            txtPacketConversion.Enabled = False
            txtBoxConversion.Enabled = False
            ClearControl()
            btnDelete.Enabled = False
            ' The three tab pages are saved in form fields before being removed, so they can be
            ' added back later, and only for the units the item defines.
            mTabpage1 = tbpPiece
            mTabpage2 = tbpPacket
            mTabpage3 = tbpBox

            ' Every unit tab is removed first. Tabs are then re-added in base, packet, box order,
            ' so the tab order always follows the unit levels.
            TabControl1.TabPages.Remove(tbpPiece)
            TabControl1.TabPages.Remove(tbpPacket)
            TabControl1.TabPages.Remove(tbpBox)
            ' The grid is filled only for a real item. It shows only base-unit stock rows
            ' (unitid=0), with the latest expiry first, then by batch and MRP.
            If ItemID <> 0 Then loadcontrol(DGVsearch, "Select ItemStockID,itemstockgroupid, BatchUnique as BaseBatchUnique ,Isnull(Unit2BatchUnique,'') as PackBatchUnique , Isnull(Unit3BatchUnique,'') as CartonBatchUnique,Prate,crate,Srate1,MRP from tblItemStock where unitid=0 and iTEMid=" & ItemID & "  Order by ExpiryDate Desc,BatchUnique, MRP", False, False, True, False)
            ' The stock id, group id and base batch columns are hidden; the visible columns show
            ' the packet and carton batch values and the rates.
            If DGVsearch.Rows.Count > 0 Then
                DGVsearch.Columns(0).Visible = False
                DGVsearch.Columns(1).Visible = False
                DGVsearch.Columns(2).Visible = False
            End If
            If ItemStockGroupID <= 0 And MblnEditMode = True Then MblnEditMode = False
            Try
                ' An index is set before the setting is read, then overwritten by the
                ' ItemMasterPLMode setting. Val of an empty setting gives 0, so the first entry is
                ' chosen.
                If cmbPrate.SelectedIndex < 0 Then cmbPrate.SelectedIndex = 0
                cmbPrate.SelectedIndex = Val(GetSettings("ItemMasterPLMode"))
                If cmbPacketPriceListPer.SelectedIndex < 0 Then cmbPacketPriceListPer.SelectedIndex = 0
                If cmbBoxPriceliSt.SelectedIndex < 0 Then cmbBoxPriceliSt.SelectedIndex = 0

                ' Left joins keep the item row even when it has no HSN code or tax class. In that
                ' case the tax columns come back null and are skipped below.
                PSQLControl.Open("SELECT     tblItemMaster.*,   dbo.tblTaxClass.CGSTTaxPer, dbo.tblTaxClass.SGSTTaxPer, dbo.tblTaxClass.IGSTTaxPer, dbo.tblTaxClass.VAT, dbo.tblTaxClass.RateInclusive, dbo.tblTaxClass.RateInclusivePurchase  FROM            dbo.tblItemMaster LEFT OUTER JOIN  dbo.tblHSNCode ON dbo.tblItemMaster.HSNID = dbo.tblHSNCode.HSNID LEFT OUTER JOIN  dbo.tblTaxClass ON dbo.tblHSNCode.TaxClassID = dbo.tblTaxClass.TaxClassID WHERE dbo.tblItemMaster.ItemID =" & ItemID)
                If Not PSQLControl.eof Then
                    lblItemCode.Tag = PSQLControl.fields("ItemID")
                    lblItemName.Tag = PSQLControl.fields("ItemID")
                    lblItemCode.Text = PSQLControl.fields("ItemCode")
                    lblItemName.Text = PSQLControl.fields("ItemName")
                    lblbatchMode.Text = PSQLControl.fields("BatchMode")
                    lblbatchMode.Tag = PSQLControl.fields("BatchMode")
                    If IsDBNull(PSQLControl.Item("IGSTTaxPer")) = False Then IGSTTaxPer = Val(PSQLControl.Item("IGSTTaxPer"))
                    If IsDBNull(PSQLControl.Item("VAT")) = False Then VATper = Val(PSQLControl.Item("VAT"))
                    ' Any nonzero stored value means purchase rates include tax.
                    If IsDBNull(PSQLControl.Item("RateInclusivePurchase")) = False Then blnRateInclusivePurchase = IIf(Val(PSQLControl.Item("RateInclusivePurchase")) = 0, False, True)
                    ' Only new batches get generated codes. The packet and box codes add suffixes
                    ' to the base code, so a base code of B100 gives B100_1 and B100_2.
                    If MblnEditMode = False Then
                        If DCSApp.blnBatchCode = False Then
                            txtBatchCode.Text = GetBatchCode()
                            txtPacketBatchCode.Text = txtBatchCode.Text.ToString & "_1"
                            txtBoxBatchCode.Text = txtBatchCode.Text.ToString & "_2"
                        Else
                            txtBatchCode.Text = GetBatchCode()
                            txtPacketBatchCode.Text = txtBatchCode.Text & "_1"
                            txtBoxBatchCode.Text = txtBatchCode.Text & "_2"
                        End If
                    End If

                    ' Kept as text and tested below with Val; the expiry picker is shown only when
                    ' this reads as a positive number.
                    lblExpiry.Text = PSQLControl.Item("BlnExpiry")
                    ' The default expiry is one year from today, in both modes.
                    dtpExpiry.Value = DateAdd(DateInterval.Year, 1, Date.Now)
                    mUnitID = PSQLControl.Item("unitid")
                    ' A fresh sqlControl is used for the unit lookup, so the item row is no longer
                    ' available after this point.
                    PSQLControl = New sqlControl
                    PSQLControl.Open("Select * from tblUnit where UnitId=" & mUnitID & "")
                    If Not PSQLControl.eof Then
                        ' A non-empty default unit name brings back the base tab. Its combo gets
                        ' that single unit, and its conversion factor is filled in.
                        If PSQLControl("DefaultUnitName") <> "" Then
                            mTabpage1.Text = "BatchUnit1 (" & PSQLControl("DefaultUnitName") & ")"
                            TabControl1.TabPages.Add(mTabpage1)
                            cmbUnit.AddItem(PSQLControl("DefaultUnitName"), 0, "", -1)
                            txtConversion.Text = PSQLControl("DefaultUnitConv")
                            If MblnEditMode = False Then
                                cmbUnit.SelectedIndex = 0
                                txtConversion.Visible = True
                                lblConversion.Visible = True
                                txtConversion.Text = PSQLControl("DefaultUnitConv")
                            End If
                        End If
                        ' When no second unit exists, the packet tab stays out and the base
                        ' conversion box and label are hidden. So a single-unit item never shows a
                        ' conversion factor, even though new mode showed it just above.
                        If PSQLControl("AlterUnitName") <> "" Then
                            mTabpage2.Text = "BatchUnit2 (" & PSQLControl("AlterUnitName") & ")"
                            TabControl1.TabPages.Add(mTabpage2)
                            cmbPacketUnit.AddItem(PSQLControl("AlterUnitName"), 0, "", -1)
                            txtPacketConversion.Text = PSQLControl("AlterUnitConv")
                            If MblnEditMode = False Then
                                cmbPacketUnit.SelectedIndex = 0
                                txtPacketConversion.Text = PSQLControl("AlterUnitConv")
                            End If
                        Else
                            TabControl1.TabPages.Remove(tbpPacket)
                            txtConversion.Visible = False
                            lblConversion.Visible = False
                        End If

                        ' The third unit level works like the second. The box tab is shown only
                        ' when the unit record names a second alternate unit.
                        If PSQLControl("Alter2UnitName") <> "" Then
                            mTabpage3.Text = "BatchUnit3 (" & PSQLControl("Alter2UnitName") & ")"
                            TabControl1.TabPages.Add(mTabpage3)
                            cmbBoxUnit.AddItem(PSQLControl("Alter2UnitName"), 0, "", -1)
                            txtBoxConversion.Text = PSQLControl("Alter2UnitConv")
                            If MblnEditMode = False Then
                                cmbBoxUnit.SelectedIndex = 0
                                txtBoxConversion.Text = PSQLControl("Alter2UnitConv")

                            End If
                        Else
                            TabControl1.TabPages.Remove(tbpBox)
                        End If
                    End If
                End If


                If Val(lblExpiry.Text) > 0 Then
                    lblExpiryDate.Visible = True
                    dtpExpiry.Visible = True
                Else
                    lblExpiryDate.Visible = False
                    dtpExpiry.Visible = False
                End If

                ' The argument is not used inside SetBatchCode; visibility always follows
                ' DCSApp.blnBatchCode.
                SetBatchCode(DCSApp.blnBatchCode)
                If MblnEditMode = True Then
                    FillEditGrid(ItemStockGroupID, ItemID)
                    ' Runs after FillEditGrid, so the cost rate lookup uses whatever base batch
                    ' code is in the box after that call.
                    fillCostRates(ItemID, txtBatchCode.Text)
                    ' Each level's batch code box is enabled by fnIsTransation, using the item id
                    ' stored in lblItemName.Tag and that level's unique batch label.
                    txtBatchCode.Enabled = fnIsTransation(Val(lblItemName.Tag), lblBatchUniquePiece.Text.ToString)
                    txtPacketBatchCode.Enabled = fnIsTransation(Val(lblItemName.Tag), lblBatchUniquePacket.Text.ToString)
                    txtBoxBatchCode.Enabled = fnIsTransation(Val(lblItemName.Tag), lblBatchUniqueBox.Text.ToString)

                    ' Single-barcode modes hide the batch button and batch modes show it. Any
                    ' other BatchMode text leaves the button as it was.
                    Select Case lblbatchMode.Tag
                        Case "Normal Item Single Barcode", "BoardRate Product Single Barcode"
                            btnBatch.Visible = False
                        Case "Batch With Single MRP", "Batch With Multi MRP", "Batch With Multi MRP & Expiry"
                            btnBatch.Visible = True
                    End Select
                    If MblnEditMode = True Then btnDelete.Enabled = True
                Else
                    ' In new mode a single-barcode item gets an editable batch code only when the
                    ' app-wide batch code flag is on; batch modes are always editable.
                    Select Case lblbatchMode.Tag
                        Case "Normal Item Single Barcode", "BoardRate Product Single Barcode"
                            If DCSApp.blnBatchCode = True Then
                                txtBatchCode.Enabled = True
                            Else
                                txtBatchCode.Enabled = False
                            End If
                            btnBatch.Visible = False
                        Case "Batch With Single MRP", "Batch With Multi MRP", "Batch With Multi MRP & Expiry"
                            txtBatchCode.Enabled = True
                            btnBatch.Visible = True
                    End Select
                    If MblnEditMode = False Then btnDelete.Enabled = False
                End If
                ' Runs only after the tax fields, units and batch codes are all set up.
                calculateRate()
            Catch ex As Exception
                ' This inner handler catches failures in the database and unit setup. The outer
                ' handler below covers the control resets before it.
                MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Lists this item's purchase lines for one batch code, newest invoice first, with the base
    ''' cost rate of each. It has no explicit return value, and any error is silently ignored, so an
    ''' empty grid is the only sign of failure.
    ''' </summary>
    Private Function fillCostRates(ItemID As Integer, Batchcode As String) As Boolean
        Try
            Dim PSQLControl As New sqlControl
            Dim Strsql As String
            ' Single quotes in the batch code are doubled, so a code like A'1 stays inside the SQL
            ' string literal.
            Strsql = "SELECT  TOP (100) PERCENT dbo.tblPurchase.InvDate, dbo.tblPurchaseItem.BaseCRate as CostRate, dbo.tblPurchaseItem.BatchCode, dbo.tblPurchaseItem.ItemStockID FROM            dbo.tblPurchase INNER JOIN dbo.tblPurchaseItem ON dbo.tblPurchase.InvId = dbo.tblPurchaseItem.InvID where ItemID=" & ItemID & " and Batchcode='" & Batchcode.Replace("'", "''") & "'  ORDER BY dbo.tblPurchase.InvDate DESC, dbo.tblPurchaseItem.ItemId "
            loadcontrol(dgvCostRates, Strsql, False, False, True, False)
            ' Column layout is adjusted only when the grid has more than one row. The invoice date
            ' and stock id columns are hidden, and the remaining columns are narrowed.
            If dgvCostRates.Rows.Count > 1 Then
                dgvCostRates.Columns(0).Visible = False
                dgvCostRates.Columns(1).Width = 30
                dgvCostRates.Columns(2).Width = 30
                dgvCostRates.Columns(3).Visible = False
                dgvCostRates.Columns(4).Visible = False
            End If
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Shows or hides the search grid and all three batch code boxes and labels together, following
    ''' DCSApp.blnBatchCode. It has no return type, so callers get Nothing back.
    ''' </summary>
    Private Function SetBatchCode(ByVal BlnStatus As Boolean)
        Try
            DGVsearch.Visible = DCSApp.blnBatchCode
            lblSearch.Visible = DCSApp.blnBatchCode
            txtBatchCode.Visible = DCSApp.blnBatchCode
            lblBatchCode.Visible = DCSApp.blnBatchCode
            lblPacketbatchCode.Visible = DCSApp.blnBatchCode
            txtPacketBatchCode.Visible = DCSApp.blnBatchCode
            lblBoxBatchCode.Visible = DCSApp.blnBatchCode
            txtBoxBatchCode.Visible = DCSApp.blnBatchCode
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function
#End Region

End Class
