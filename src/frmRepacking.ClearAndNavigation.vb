' Backs the repacking voucher form's search pop-up, entry reset and voucher navigation, all driven
' by the shared settings object mytrans. BindSubwindow builds and binds the item search grid from
' a stored query. InitSmallGrid and bind prepare the item-detail grids and the item-code
' autocomplete for the finished, raw and scrap tabs. clearControl returns the form to new-voucher
' state and then calls fillVchNo for the next number. UPDOWNINVOICES steps through saved vouchers
' by AutoNum, using txtVchNo.Tag as the InvID of the voucher currently loaded.
#Region "Imports"

Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Data.Sql
Imports System.Runtime.InteropServices
Imports Google.Apis.Drive.v3.Data
Imports System.Data.DataRowCollection
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports ToggleSwitch
Imports System.Web.UI.WebControls

#End Region
Partial Public Class frmRepacking
    Inherits Form

#Region "Sub Window"

    ''' <summary>
    ''' Binds dgvSubMenu to the search query in mytrans.strsmartsearchQuery, filling in a default
    ''' query if none is set. It then derives the search-criteria list in cboSearchType from the
    ''' query text and hides or styles the grid's key columns.
    ''' </summary>
    Public Sub BindSubwindow()
        Try
            If mytrans.strsmartsearchQuery = "" Then
                mytrans.strsmartsearchQuery = " select ItemCode,ItemName,MRP, (cast(ItemCode as varchar(50)) + cast(ItemName as varchar(50)) + cast(MRP as varchar(50))) AS Anywhere,ItemId,itemStockID from  vwsmartSearch order by ItemCode,ItemName,MRP,ItemId,itemStockID"
            End If
            ' Upper-cases the whole query, then prefixes an ItemStockID alias named ID to the
            ' first column. Column 0 of the grid is later hidden as this key, so the alias must
            ' come first.
            mytrans.strsmartsearchQuery = mytrans.strsmartsearchQuery.ToUpper.Replace("select ItemCode".ToUpper, "Select ItemStockID as ID,ItemCode")


            If InStr(mytrans.strsmartsearchQuery.ToUpper, "ItemStockID as".ToUpper) = 0 Then
                MsgBox("Query not working")
            End If
            mytrans.strsmartsearchQuery = mytrans.strsmartsearchQuery.Replace("Anywhere", "ANYWHERE")
            bsdata.Open(mytrans.strsmartsearchQuery)
            ' A query that returns no rows is replaced by the default query, which already carries
            ' the ID alias. That query is not upper-cased, so column names are compared with
            ' ToUpper further down.
            If bsdata.RecordCount = 0 Then
                mytrans.strsmartsearchQuery = " select ItemStockID as ID,ItemCode,ItemName,MRP, (cast(ItemCode as varchar(50)) + cast(ItemName as varchar(50)) + cast(MRP as varchar(50))) AS Anywhere,ItemId,itemStockID from  vwsmartSearch order by ItemCode,ItemName,MRP,ItemId,itemStockID"
                bsdata.Open(mytrans.strsmartsearchQuery)
            End If

            ' A query that selects a QTY column sets BlnrefreshItemSearchWindow, so the search
            ' window is refreshed elsewhere while quantities are shown.
            If InStr(mytrans.strsmartsearchQuery.ToUpper, "QTY", CompareMethod.Text) > 0 Then
                BlnrefreshItemSearchWindow = True
            End If
            panelsearch.BackColor = dgvSubMenu.AlternatingRowsDefaultCellStyle.BackColor


            Dim Sty As New WindowStyles
            Sty.GridDefaultsStyle2(dgvSubMenu)
            Dim mystr() As String
            ' The search types come from the select list split on commas. Pieces with no space are
            ' plain column names; a piece holding FROM ends the scan, and the last piece is never
            ' read. With the default query, the pieces "SELECT ITEMSTOCKID AS ID" and the CAST
            ' expression are skipped. ITEMCODE, ITEMNAME, MRP and ITEMID are added, and the scan
            ' stops at "ITEMSTOCKID FROM VWSMARTSEARCH ORDER BY ITEMCODE".
            mystr = mytrans.strsmartsearchQuery.Split(","c)
            cboSearchType.Items.Clear()
            cboSearchType.Items.Add("AnyWhere")
            For I = 0 To UBound(mystr) - 1
                If InStr(mystr(I), " ") = 0 Then
                    cboSearchType.Items.Add(mystr(I))
                Else
                    If InStr(mystr(I).ToUpper, "FROM") > 0 Then
                        Exit For
                    End If
                End If
            Next
            If cboSearchType.Items.Count > 0 Then
                cboSearchType.SelectedIndex = 0
            End If
            ' A configured default criterion overrides the AnyWhere entry selected at index 0.
            If mytrans.defaultcriteria <> "" Then
                cboSearchType.Text = mytrans.defaultcriteria
            End If
            dgvSubMenu.DataSource = bsdata.bsData
            ' Column 0 is the ID alias and is hidden only when the grid has more than two columns;
            ' the loop below starts at 1 for that reason.
            If dgvSubMenu.Columns.Count > 2 Then
                dgvSubMenu.Columns(0).Visible = False
            End If
            For I = 1 To dgvSubMenu.Columns.Count - 1
                ' The ANYWHERE concatenation and the ITEMID and ITEMSTOCKID keys are hidden
                ' because they exist for filtering and lookup. MRP and QTY are right-aligned and
                ' shaded so they read as numbers.
                If dgvSubMenu.Columns(I).Name.ToUpper = "ANYWHERE" Then
                    dgvSubMenu.Columns(I).Visible = False
                Else
                    If dgvSubMenu.Columns(I).Name.ToUpper = "ITEMID" Or dgvSubMenu.Columns(I).Name.ToUpper = "ITEMSTOCKID" Then
                        dgvSubMenu.Columns(I).Visible = False
                    Else
                        If dgvSubMenu.Columns(I).Name.ToUpper = "MRP" Or dgvSubMenu.Columns(I).Name.ToUpper = "QTY" Then
                            dgvSubMenu.Columns(I).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                            dgvSubMenu.Columns(I).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                            dgvSubMenu.Columns(I).DefaultCellStyle.BackColor = Color.LightPink
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox("SubwindowBinding " & ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Loads every item code from sp_read into one autocomplete list, shared by the finished, raw
    ''' and (when scrap is enabled) scrap search boxes. Suggest mode shows a drop-down without
    ''' completing the text in the box.
    ''' </summary>
    Private Sub bind()
        Dim dt As DataTable = rs.readbind("sp_read")
        Dim colection As New AutoCompleteStringCollection()
        For i As Integer = 0 To dt.Rows.Count - 1
            colection.Add(dt.Rows(i).Item("ItemCode").ToString)
        Next
        txtSearch.AutoCompleteSource = AutoCompleteSource.CustomSource
        txtSearch.AutoCompleteCustomSource = colection
        txtSearch.AutoCompleteMode = AutoCompleteMode.Suggest

        txtSearchRaw.AutoCompleteSource = AutoCompleteSource.CustomSource
        txtSearchRaw.AutoCompleteCustomSource = colection
        txtSearchRaw.AutoCompleteMode = AutoCompleteMode.Suggest
        If mytrans.blnshowscrap = True Then
            txtSearchScrap.AutoCompleteSource = AutoCompleteSource.CustomSource
            txtSearchScrap.AutoCompleteCustomSource = colection
            txtSearchScrap.AutoCompleteMode = AutoCompleteMode.Suggest
        End If

        ' Ledger alias names from sp_readledger are gathered into a second collection that this
        ' method does not attach to any control.
        Dim dt1 As DataTable = rs.readbind("sp_readledger")
        Dim colection1 As New AutoCompleteStringCollection()
        For i As Integer = 0 To dt1.Rows.Count - 1
            colection1.Add(dt1.Rows(i).Item("LaliasName").ToString)
        Next
    End Sub
    ''' <summary>
    ''' Sets up each item-detail grid as one visible label column, column 0, with a hidden column 1
    ''' beside it. Sixteen labelled rows follow in fixed order, so rows are addressed by position.
    ''' </summary>
    Private Sub InitSmallGrid()
        Try
            dgvItemMaster.Rows.Clear()
            dgvItemMaster.ColumnCount = 2
            dgvItemMaster.Columns(0).Name = "Values"
            dgvItemMaster.Columns(0).Width = 150
            dgvItemMaster.Columns(1).Visible = False
            dgvItemMaster.ColumnHeadersVisible = False
            dgvItemMaster.Rows.Add("ItemName")
            dgvItemMaster.Rows.Add("Itemcode")
            dgvItemMaster.Rows.Add("Batch")
            dgvItemMaster.Rows.Add("Expiry")
            dgvItemMaster.Rows.Add("SRate")
            dgvItemMaster.Rows.Add("MRP")
            dgvItemMaster.Rows.Add("UNIT")
            dgvItemMaster.Rows.Add("TaxPer")
            dgvItemMaster.Rows.Add("RateInclusive")
            dgvItemMaster.Rows.Add("CRate")
            dgvItemMaster.Rows.Add("PRate")
            dgvItemMaster.Rows.Add("UNITID")
            dgvItemMaster.Rows.Add("CessPer")
            dgvItemMaster.Rows.Add("CompCessPer")
            dgvItemMaster.Rows.Add("AgentCommPer")
            dgvItemMaster.Rows.Add("CoolieAmt")

            ' Hides rows 9, 10 and 11 by index, which are CRate, PRate and UNITID in the Add order
            ' above. Inserting or reordering an Add call would hide different rows.
            dgvItemMaster.Rows(11).Visible = False
            dgvItemMaster.Rows(10).Visible = False
            dgvItemMaster.Rows(9).Visible = False
            dgvItemMasterRaw.Rows.Clear()
            dgvItemMasterRaw.ColumnCount = 2
            dgvItemMasterRaw.Columns(0).Name = "Values"
            dgvItemMasterRaw.Columns(0).Width = 150
            dgvItemMasterRaw.Columns(1).Visible = False
            dgvItemMasterRaw.ColumnHeadersVisible = False
            dgvItemMasterRaw.Rows.Add("ItemName")
            dgvItemMasterRaw.Rows.Add("Itemcode")
            dgvItemMasterRaw.Rows.Add("Batch")
            dgvItemMasterRaw.Rows.Add("Expiry")
            dgvItemMasterRaw.Rows.Add("SRate")
            dgvItemMasterRaw.Rows.Add("MRP")
            dgvItemMasterRaw.Rows.Add("UNIT")
            dgvItemMasterRaw.Rows.Add("TaxPer")
            dgvItemMasterRaw.Rows.Add("RateInclusive")
            dgvItemMasterRaw.Rows.Add("CRate")
            dgvItemMasterRaw.Rows.Add("PRate")
            dgvItemMasterRaw.Rows.Add("UNITID")
            dgvItemMasterRaw.Rows.Add("CessPer")
            dgvItemMasterRaw.Rows.Add("CompCessPer")
            dgvItemMasterRaw.Rows.Add("AgentCommPer")
            dgvItemMasterRaw.Rows.Add("CoolieAmt")

            dgvItemMasterRaw.Rows(11).Visible = False
            dgvItemMasterRaw.Rows(10).Visible = False
            dgvItemMasterRaw.Rows(9).Visible = False

            ' The scrap grid exists only when scrap handling is enabled, so it is set up only
            ' under blnshowscrap; the same guard appears wherever scrap controls are touched.
            If mytrans.blnshowscrap = True Then
                dgvItemMasterScrap.Rows.Clear()
                dgvItemMasterScrap.ColumnCount = 2
                dgvItemMasterScrap.Columns(0).Name = "Values"
                dgvItemMasterScrap.Columns(0).Width = 150
                dgvItemMasterScrap.Columns(1).Visible = False
                dgvItemMasterScrap.ColumnHeadersVisible = False
                dgvItemMasterScrap.Rows.Add("ItemName")
                dgvItemMasterScrap.Rows.Add("Itemcode")
                dgvItemMasterScrap.Rows.Add("Batch")
                dgvItemMasterScrap.Rows.Add("Expiry")
                dgvItemMasterScrap.Rows.Add("SRate")
                dgvItemMasterScrap.Rows.Add("MRP")
                dgvItemMasterScrap.Rows.Add("UNIT")
                dgvItemMasterScrap.Rows.Add("TaxPer")
                dgvItemMasterScrap.Rows.Add("RateInclusive")
                dgvItemMasterScrap.Rows.Add("CRate")
                dgvItemMasterScrap.Rows.Add("PRate")
                dgvItemMasterScrap.Rows.Add("UNITID")
                dgvItemMasterScrap.Rows.Add("CessPer")
                dgvItemMasterScrap.Rows.Add("CompCessPer")
                dgvItemMasterScrap.Rows.Add("AgentCommPer")
                dgvItemMasterScrap.Rows.Add("CoolieAmt")

                dgvItemMasterScrap.Rows(11).Visible = False
                dgvItemMasterScrap.Rows(10).Visible = False
                dgvItemMasterScrap.Rows(9).Visible = False
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Resets the form to a blank voucher: tabs by voucher type, numbering controls, entry grids
    ''' and text boxes, default staff, tax mode and print schemes, then the next number, initial
    ''' focus and recomputed totals.
    ''' </summary>
    Private Sub clearControl()
        hideallpanels()

        ' Only a parent voucher type of 20 keeps the raw-materials tab, and it keeps the scrap tab
        ' too only when blnshowscrap is set. Every other type shows just the finished-product tab,
        ' relabelled "Items".
        tabItems.TabPages.Remove(TabPage3)

        If mytrans.MParentVchTypeID <> 20 Then
            tabItems.TabPages.Remove(tpgRawMaterials)
            tabItems.TabPages.Remove(tpgScrap)
            tpgFinishedProduct.Text = "Items"
        Else
            If mytrans.blnshowscrap = False Then
                tabItems.TabPages.Remove(tpgScrap)
            End If

        End If
        ' Numbering mode 0 or below locks the voucher number and prefix; modes 1 and 2 unlock
        ' them, and any other value leaves them as they were.
        If mytrans.Numberingmode <= 0 Then
            txtVchNo.Enabled = False
            txtvchnoPrefix.Enabled = False
        Else
            If mytrans.Numberingmode = 1 Then
                txtVchNo.Enabled = True
                txtvchnoPrefix.Enabled = True
            Else
                If mytrans.Numberingmode = 2 Then
                    txtVchNo.Enabled = True
                    txtvchnoPrefix.Enabled = True
                End If
            End If
        End If


        MSTRhold = ""
        DGVItem.Rows.Clear()
        DGVItem.Rows.Add()
        dgvItemRaw.Rows.Clear()
        dgvItemRaw.Rows.Add()
        If mytrans.blnshowscrap = True Then
            dgvItemScrap.Rows.Clear()
        End If
        ' Every voucher type except 1005 has its date reset to the application date here.
        If MVchTypeID <> 1005 Then
            dtpVchDate.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")
        End If
        txtRefNo.Text = ""
        txtNarration.Text = ""

        lblQoh.Text = 0
        txtItemName.Text = ""
        txtNetAmount.Text = ""
        txtQty.Text = ""
        txtrate.Text = ""
        txtSerialNo.Text = ""

        lblQOHRaw.Text = 0
        txtItemNameRaw.Text = ""
        txtNetAmountRaw.Text = ""
        txtQtyRaw.Text = ""
        txtRateRaw.Text = ""
        txtSerialNoRaw.Text = ""

        If mytrans.blnshowscrap = True Then
            lblQOHScrap.Text = 0
            txtItemNameScrap.Text = ""
            txtNetAmountScrap.Text = ""
            txtQtyScrap.Text = ""
            txtRateScrap.Text = ""
            txtSerialNoScrap.Text = ""

        End If
        txtVchNo.Text = ""
        ' Tag 0 marks a new, unsaved voucher. UPDOWNINVOICES reads the Tag as the InvID of the
        ' loaded voucher and falls back to the highest InvID when it is 0.
        txtVchNo.Tag = 0
        lblBalance.Text = ""
        ' Negative defaults are clamped before use: staff and agent to 0 and price list to 1.
        If mytrans.DEFSALESMANID < 0 Then
            mytrans.DEFSALESMANID = 0
        End If
        cmbStaff.SelectItem(mytrans.DEFSALESMANID)
        If mytrans.intDEFMOPID < 0 Then
            mytrans.intDEFMOPID = 0
        End If
        cmbTaxMode.SelectItem(mytrans.intDEFTAXMODEID)
        If mytrans.intDEFAGENTID < 0 Then
            mytrans.intDEFAGENTID = 0
        End If
        If mytrans.intDEFPRICELISTID < 0 Then
            mytrans.intDEFPRICELISTID = 1
        End If
        ' Builds the time value as the application date plus the current hour and minute; at 9:05
        ' this gives "...,9:5".
        dtpVchTime.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy") & "," & Now.TimeOfDay.Hours.ToString & ":" & Now.TimeOfDay.Minutes.ToString
        cmbStaff.Enabled = Not mytrans.BLNLOCKSALESMAN

        cmbTaxMode.Enabled = Not mytrans.BLNLOCKTAXMODE

        cmbPrintScheme1.SelectItem(mytrans.IntPRINTSCHID)
        cmbPrintScheme1.Enabled = Not mytrans.BLNLOCKPRINT
        cmbPrintScheme2.SelectItem(mytrans.IntPRINTSCHID2)
        cmbPrintScheme2.Enabled = Not mytrans.BLNLOCKPRINT2
        cmbCostCentre.SelectedIndex = 0
        DGVItem.RowCount = 0
        ' Runs after txtVchNo was blanked, so in numbering mode 2 the number box stays empty for
        ' manual entry.
        fillVchNo()

        ' Initial focus setting: 1 puts focus on the date, 2 sets no focus, and 3 puts it on the
        ' search box of whichever item tab is selected, if that box is enabled and visible.
        If mytrans.IntdefaultFocusColumnID = 1 Then
            If dtpVchDate.Enabled = True And dtpVchDate.Visible = True Then
                dtpVchDate.Focus()
            End If
        Else
            If mytrans.IntdefaultFocusColumnID = 2 Then
            Else
                If mytrans.IntdefaultFocusColumnID = 3 Then

                    If tabItems.SelectedTab Is tpgFinishedProduct Then
                        If txtSearch.Enabled = True And txtSearch.Visible = True Then
                            txtSearch.Focus()
                        End If
                    ElseIf tabItems.SelectedTab Is tpgRawMaterials Then
                        If txtSearchRaw.Enabled = True And txtSearchRaw.Visible = True Then
                            txtSearchRaw.Focus()
                        End If
                    Else
                        If mytrans.blnshowscrap = True Then
                            If tabItems.SelectedTab Is tpgScrap Then
                                If txtSearchScrap.Enabled = True And txtSearchScrap.Visible = True Then
                                    txtSearchScrap.Focus()
                                End If
                            End If
                        End If
                    End If
                End If
            End If


        End If

        ' Totals are recomputed from the emptied grids, so lblBalance reflects a zero-value
        ' voucher, which UPDOWNINVOICES and btnHold test.
        CALCTOTAL()
        CALCTOTALRaw()


    End Sub
    ''' <summary>
    ''' Fills in the next voucher number and sets the number controls' enabled state from the
    ''' numbering mode. It does nothing until StrMastertableName is set.
    ''' </summary>
    Private Sub fillVchNo()
        Try
            If StrMastertableName = "" Then
                Exit Sub
            End If
            If mytrans.Numberingmode <= 1 Then
                ' Modes 0 and 1 take the number from GetMaxID over AutoNum for this voucher type.
                ' The upper bound on AutoNum keeps out very large values stored in that column.
                txtVchNo.Text = GetMaxID(StrMastertableName, "AutoNum", " VchTypeID=" & mytrans.MVchTypeID & " and AutoNum <99999999999999 ")
            End If

            If Val(txtVchNo.Text) = 1 Then
            End If
            If mytrans.Numberingmode <= 0 Then
                txtVchNo.Enabled = False
                txtvchnoPrefix.Enabled = False
            Else
                If mytrans.Numberingmode = 1 Then
                    txtVchNo.Enabled = True
                    txtvchnoPrefix.Enabled = True
                Else
                    If mytrans.Numberingmode = 2 Then
                        txtVchNo.Enabled = True
                        txtvchnoPrefix.Enabled = True
                    End If
                End If
            End If
            txtvchnoPrefix.Text = mytrans.Prefix.ToString
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub btnsettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsettings.Click
        LoadForm("VCHTYPE", True, mytrans.MVchTypeID, False, 0, 0, False, False, Nothing, False, Nothing, "")
    End Sub
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Me.Cursor = Cursors.WaitCursor
        ' When blnSearchButtonDisplayTodaysEntryOnly is set, the search is limited to this
        ' counter's invoices dated on the application date. The wait cursor covers the call.
        ShowSearch(Me, "", mytrans.MVchType, mytrans.MVchTypeID, "", IIf(mytrans.blnSearchButtonDisplayTodaysEntryOnly = True, " and InvDate='" & Format(DCSApp.AppDate, "dd/MMM/yyyy") & "' and counterID=" & DCSApp.CounterID, ""), Date.MinValue, Date.MinValue)
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Recomputes totals after a cell edit in the finished-item grid and, for parent type 20,
    ''' refreshes raw materials first. On Error Resume Next makes any failing statement fall through
    ''' to the next one.
    ''' </summary>
    Private Sub DGVItem_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVItem.CellEndEdit
        On Error Resume Next
        ' Edits made in code while another control has focus are ignored, so only user edits
        ' trigger recalculation.
        If ActiveControl.Name <> DGVItem.Name Then
            Exit Sub
        End If

        If mytrans.MParentVchTypeID = 20 Then
            Call FillRawMaterials()
        End If
        CALCTOTAL()

        ' When the description column was edited and the following row has no item name, focus
        ' goes back to the current tab's search box for the next item.
        If e.ColumnIndex = ColindexDGVDesc Then
            If DGVItem(CItemName, e.RowIndex + 1).Value = "" Then
                If tabItems.SelectedTab Is tpgFinishedProduct Then
                    If txtSearch.Enabled = True And txtSearch.Visible = True Then
                        txtSearch.Focus()
                    End If
                Else
                    If tabItems.SelectedTab Is tpgRawMaterials Then
                        If txtSearchRaw.Enabled = True And txtSearchRaw.Visible = True Then
                            txtSearchRaw.Focus()
                        End If
                    Else

                        If mytrans.blnshowscrap = True Then
                            If tabItems.SelectedTab Is tpgScrap Then
                                If txtSearchScrap.Enabled = True And txtSearchScrap.Visible = True Then
                                    txtSearchScrap.Focus()
                                End If
                            End If
                        End If

                    End If
                End If
            End If
        End If
    End Sub
    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        UPDOWNINVOICES(False)
    End Sub
    ''' <summary>
    ''' Loads the adjacent saved voucher of this type by AutoNum order, moving up when BLNUP is
    ''' True. A new voucher with a nonzero balance asks before discarding, and No is the default
    ''' button.
    ''' </summary>
    Private Sub UPDOWNINVOICES(ByVal BLNUP As Boolean)
        Try
            If mytrans.BlnEditMode = False And Val(lblBalance.Text) <> 0 Then
                If MsgBox("An unsaved voucher is pending. invoice navigation will clear the unsaved voucher. Do you want to proceed any way", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
            End If

            Dim rs As New sqlControl
            Dim MaxTagID As Long
            Dim MaxID As Long
            ' The loaded voucher's InvID comes from txtVchNo.Tag. For a new voucher (Tag 0) the
            ' highest InvID of this type is used, and its AutoNum is then looked up as the
            ' starting point.
            MaxTagID = Val(txtVchNo.Tag)
            If MaxTagID = 0 Then
                MaxTagID = GetMaxID(StrMastertableName, "InvID", " vchtypeID=" & mytrans.MVchTypeID)
            End If
            MaxID = Val(GetTableValue(StrMastertableName, "AutoNUm", "where INvID=" & MaxTagID))
            ' With AutoNums 5, 7 and 9 and voucher 7 loaded, next loads 9 and previous loads 5.
            ' Previous from 5 finds nothing lower and reloads the highest, 9, while next from 9
            ' finds nothing and opens a new voucher.
            If BLNUP = True Then
                rs.Open("Select top 1 InvID from " & StrMastertableName & " where VchTypeID=" & mytrans.MVchTypeID & " and AutoNUm>" & MaxID & " order by AutoNUm asc ")
            Else
                rs.Open("Select top 1 InvID from " & StrMastertableName & " where VchTypeID=" & mytrans.MVchTypeID & " and AutoNUm< " & MaxID & " order by AutoNUm desc")
                If rs.eof Then
                    rs.Open("Select top 1 InvID from " & StrMastertableName & " where VchTypeID=" & mytrans.MVchTypeID & " order by AutoNUm Desc ")
                End If
            End If
            If Not rs.eof Then
                LoadWindow(mytrans.MVchType, True, rs("InvID"), "", False, mytrans.MVchTypeID, mytrans.MParentVchTypeID, -1, False)
            Else
                Call NotifyIcon(mytrans.MVchType, "No higher bills found. Loading new bill", 5000)
                LoadWindow(mytrans.MVchType, False, 0, "", False, mytrans.MVchTypeID, mytrans.MParentVchTypeID, -1, False)


            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        UPDOWNINVOICES(True)
    End Sub
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        LoadForm("EDIT WINDOW", True, 0, False, 0, 0, False, False, Nothing, False, Nothing, "")
    End Sub
    Private Sub dgvItemMaster_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvItemMaster.CellContentClick

    End Sub
    Private Sub txtNarration_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtNarration.TextChanged

    End Sub
    ''' <summary>
    ''' With a positive balance, the current voucher is saved as held: MSTRhold is set to "Hold"
    ''' before btnSave_Click so the save can tell a hold from a normal save. clearControl resets
    ''' MSTRhold to empty.
    ''' </summary>
    Private Sub btnHold_Click(sender As System.Object, e As System.EventArgs) Handles btnHold.Click
        If Val(lblBalance.Text) > 0 Then
            MSTRhold = "Hold"
            btnSave_Click(sender, e)
            NotifyIcon("Bill HOLD", "This Bill Put on HOLD. Invoice Number assigned.Click HOLD button when window is in new mode (Zero amount) ", 5000)

        Else
            ' With no positive balance, the held-voucher panel opens in the form's centre; for a
            ' 1000-wide form and a 400-wide panel, Left is 300. It is filtered to this voucher
            ' type and lists held vouchers through btnholdshow_Click.
            Me.panelHold.Visible = True
            Me.panelHold.BringToFront()
            Me.panelHold.BackColor = My.Settings.MyContrastColor
            Me.panelHold.Left = (Me.Width - Me.panelHold.Width) / 2
            Me.panelHold.Top = (Me.Height - Me.panelHold.Height) / 2
            cmbVchtype.AddItem(mytrans.MVchType, mytrans.MVchTypeID, "", -1)
            cmbVchtype.SelectedIndex = 0
            Me.btnholdshow_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Looks for a VScrollBar among dgvSubMenu's child controls and returns its Visible state. If
    ''' no such control is found, it returns True.
    ''' </summary>
    Private Function VScrollBarVisible() As Boolean
        Dim scrollBar As New Control
        For Each ctl As Control In dgvSubMenu.Controls
            If ctl.GetType Is GetType(VScrollBar) Then
                scrollBar = ctl
                If scrollBar.Visible = True Then
                    Return True
                Else
                    Return False
                End If
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Opens the item master for a new item, passing this form to LoadForm.
    ''' </summary>
    Private Sub btnNew_Click(sender As System.Object, e As System.EventArgs) Handles btnNew.Click
        Try
            LoadForm("ITEMMASTER", False, 0, False, 0, 0, False, False, Me, False, Nothing, "")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

End Class
