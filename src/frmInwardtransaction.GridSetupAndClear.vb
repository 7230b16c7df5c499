Imports System.Data
Imports System.Data.OleDb
Imports ZensaNo.mdlMain
Imports Google.Apis.Drive.v3.Data
Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

    Private Sub FILLGRIDSIZE()
        Try
            Dim I As Integer
            For I = 1 To UBound(mytrans.StrColWidth)
                If Val(mytrans.StrColWidth(I)) = 0 Then
                    DGVItem.Columns(I).Visible = False
                Else
                    DGVItem.Columns(I).Width = Val(mytrans.StrColWidth(I))
                    DGVItem.Columns(I).Visible = True
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub BindSubwindow()
        Try

            If mytrans.strsmartsearchQuery = "" Then
                mytrans.strsmartsearchQuery = " Select ItemCode,ItemName,MRP, (cast(ItemCode As varchar(50)) + cast(ItemName As varchar(50)) + cast(MRP As varchar(50))) As Anywhere,ItemId,itemStockID from  vwsmartSearch order by ItemCode,ItemName,MRP,ItemId,itemStockID"
            End If
            mytrans.strsmartsearchQuery = mytrans.strsmartsearchQuery.ToUpper().Replace("Select ItemCode".ToUpper(), "Select ItemStockID As ID,ItemCode")
            mytrans.strsmartsearchQuery = mytrans.strsmartsearchQuery.ToUpper().Replace("cast(ItemNameUniCode As varchar(50))".ToUpper(), "ItemNameUniCode")
            mytrans.strsmartsearchQuery = mytrans.strsmartsearchQuery.ToUpper().Replace("CAST(ITEMNAME As VARCHAR(50))".ToUpper(), "ITEMNAME")

            If InStr(mytrans.strsmartsearchQuery.ToUpper(), ("ItemStockID As").ToUpper()) = 0 Then
                mytrans.strsmartsearchQuery = mytrans.strsmartsearchQuery.ToUpper().Replace("Select ".ToUpper(), "Select ItemStockID As ID,")
            End If
            If InStr(mytrans.strsmartsearchQuery.ToUpper(), ("ItemStockID As").ToUpper()) = 0 Then
                MsgBox("Query Not working")
            End If
            mytrans.strsmartsearchQuery = mytrans.strsmartsearchQuery.Replace("Anywhere", "ANYWHERE")

            bsdata.Open(mytrans.strsmartsearchQuery)
            If bsdata.RecordCount = 0 Then
                mytrans.strsmartsearchQuery = " Select ItemStockID As ID, ItemCode,ItemName,MRP, (cast(ItemCode As varchar(50)) + cast(ItemName As varchar(50)) + cast(MRP As varchar(50))) As Anywhere,ItemId,itemStockID from  vwsmartSearch order by ItemCode,ItemName,MRP,ItemId,itemStockID"
                bsdata.Open(mytrans.strsmartsearchQuery)
            End If
            If InStr(mytrans.strsmartsearchQuery.ToUpper(), "QTY", CompareMethod.Text) > 0 Then BlnrefreshItemSearchWindow = True


            Dim strsmartsearchfields As String() = mytrans.strsmartsearchQuery.Split(","c)
            cboSearchType.Items.Clear()
            cboSearchType.Items.Add("AnyWhere")
            Dim MYWINDOWSTYLE1 As WindowStyles


            For I = 0 To UBound(strsmartsearchfields) - 1
                If InStr(strsmartsearchfields(I), " ") = 0 Then
                    cboSearchType.Items.Add(strsmartsearchfields(I))
                Else
                    If InStr(strsmartsearchfields(I).ToUpper(), "FROM") > 0 Then
                        Exit For
                    End If
                End If
            Next
            If cboSearchType.Items.Count > 0 Then
                cboSearchType.SelectedIndex = 0
            End If
            If mytrans.defaultcriteria <> "" Then
                cboSearchType.Text = mytrans.defaultcriteria
            End If
            dgvSubMenu.DataSource = bsdata.bsData
            If dgvSubMenu.Columns.Count > 2 Then dgvSubMenu.Columns(0).Visible = False
            panelsearch.BackColor = dgvSubMenu.AlternatingRowsDefaultCellStyle.BackColor
            MYWINDOWSTYLE1 = New WindowStyles
            MYWINDOWSTYLE1.GridDefaultsStyle2(dgvSubMenu)

            dgvSubMenu.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)

            For I = 1 To dgvSubMenu.Columns.Count - 1
                If dgvSubMenu.Columns(I).Name.ToUpper() = "ANYWHERE" Then
                    dgvSubMenu.Columns(I).Visible = False
                ElseIf dgvSubMenu.Columns(I).Name.ToUpper = "ITEMID" Or dgvSubMenu.Columns(I).Name.ToUpper = "ITEMSTOCKID" Then
                    dgvSubMenu.Columns(I).Visible = False
                ElseIf dgvSubMenu.Columns(I).Name.ToUpper = "MRP" Or dgvSubMenu.Columns(I).Name.ToUpper = "QTY" Then
                    dgvSubMenu.Columns(I).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    dgvSubMenu.Columns(I).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    dgvSubMenu.Columns(I).DefaultCellStyle.BackColor = Color.LightPink
                End If
            Next
        Catch ex As Exception
            MsgBox("SubwindowBinding " & ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub bind()
        Try
            Dim dt As DataTable = rs.readbind("sp_read")
            Dim autoComplete As New AutoCompleteStringCollection()
            For I = 0 To dt.Rows.Count - 1
                autoComplete.Add(dt.Rows(I)("ItemCode").ToString())
            Next
            txtSearch.AutoCompleteSource = AutoCompleteSource.CustomSource
            txtSearch.AutoCompleteCustomSource = autoComplete
            txtSearch.AutoCompleteMode = AutoCompleteMode.Suggest

            Dim dt1 As DataTable = rs.readbind("sp_readledger")
            Dim autoCompleteledger As New AutoCompleteStringCollection()
            For I = 0 To dt1.Rows.Count - 1
                autoCompleteledger.Add(dt1.Rows(I)("LaliasName").ToString())
            Next
            txtpartySearch.AutoCompleteSource = AutoCompleteSource.CustomSource
            txtpartySearch.AutoCompleteCustomSource = autoCompleteledger
            txtpartySearch.AutoCompleteMode = AutoCompleteMode.Suggest
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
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
            dgvItemMaster.Rows.Add("SRate1")
            dgvItemMaster.Rows.Add("SRate2")
            dgvItemMaster.Rows.Add("SRate3")
            dgvItemMaster.Rows.Add("SRate4")
            dgvItemMaster.Rows.Add("SRate5")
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
            dgvItemMaster.Rows.Add("FloodCessAmt")
            dgvItemMaster.Rows(15).Visible = False
            dgvItemMaster.Rows(14).Visible = False
            dgvItemMaster.Rows(13).Visible = False
            dgvItemMaster.RowHeadersVisible = False
            dgvItemMaster.ColumnHeadersVisible = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub clearControl()
        Try
            lblQoh.BackColor = Color.Black
            txtSrate1Per.Text = ""
            txtSrate2Per.Text = ""
            txtSrate3Per.Text = ""
            txtSrate4Per.Text = ""
            txtSrate5Per.Text = ""
            txtvchnoPrefix.Text = ""
            BlnHeldBillForSave = False
            SaveCount = 0
            hideallpanels()
            mConvertionTYpe = "NOTES"
            StrLastAddeddItemForPOleDisplay = ""
            lblSelectedVChIDS.Text = ""
            DGVItem.Enabled = True
            btnConvert.Font = New Drawing.Font(My.Settings.FontName, CSng(My.Settings.FontSize),
                                            FontStyle.Regular)
            btnholdshow.Enabled = True
            btnQuotation.Enabled = True
            btnOrder.Enabled = True
            btnCancelledShow.Enabled = True
            btnNotesProcessing.Enabled = True
            btnNotesProcessing.Checked = True
            BtnAllShow.Enabled = True
            txtSearchVchNo.Enabled = True
            btnSave.Enabled = True
            btnCancel.Enabled = True
            btnHold.Enabled = True
            btnDelete.Enabled = True

            If mytrans.Numberingmode <= 0 Then
                txtVchNo.Enabled = False
                txtvchnoPrefix.Enabled = False
            ElseIf mytrans.Numberingmode = 1 Then
                txtVchNo.Enabled = True
                txtvchnoPrefix.Enabled = True
            ElseIf mytrans.Numberingmode = 2 Then
                txtVchNo.Enabled = True
                txtvchnoPrefix.Enabled = True
            End If
            MSTRhold = ""
            DGVItem.Rows.Clear()
            If MVchTypeID = 1005 Then
                dtpVchDate.MaxDate = Format(DateAdd(DateInterval.Day, -1, DCSApp.FyStartDate), "dd/MMM/yyyy")
                dtpVchDate.MinDate = Format(DateAdd(DateInterval.Day, -365, DCSApp.FyStartDate), "dd/MMM/yyyy")
                dtpVchDate.Value = Format(DateAdd(DateInterval.Day, -1, DCSApp.FyStartDate), "dd/MMM/yyyy")
            Else
                dtpVchDate.MaxDate = Format(DateAdd(DateInterval.Day, 1, DCSApp.FyEndDate), "dd/MMM/yyyy")
                dtpVchDate.MinDate = DCSApp.FyStartDate
                dtpVchDate.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")
            End If
            MyOfferDetails.TargetPoints = 0
            MyOfferDetails.DiscountAmount = 0
            MyOfferDetails.WhatToDoOntarget = 0
            MyOfferDetails.OfferName = ""
            MyOfferDetails.OfferStartDate = dtpVchDate.Value
            MyOfferDetails.OfferEndDate = dtpVchDate.Value
            MyOfferDetails.GiftVoucherName = ""
            MyOfferDetails.GiftWhenBillAmtGreater = 0
            MyOfferDetails.GiftVchAmt = 0
            MyOfferDetails.EligibilityBillAmount = 0
            MyOfferDetails.GiftDescription = ""
            MyOfferDetails.CustomerPoints = 0
            DtpEffectiveDate.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")
            dtpFromDate.Value = Format(DateAdd(DateInterval.Day, -30, DCSApp.AppDate), "dd/MMM/yyyy")
            dtptodate.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")
            lblQoh.Text = 0
            txtMobileNo.Tag = 101
            txtCashDiscount.Text = ""
            txtDiscper.Text = ""
            txtDiscAmount.Text = ""
            txtRefNo.Text = ""
            txtFree.Text = ""
            txtGSTNo.Text = ""
            txtItemDiscPer.Text = ""
            txtItemName.Text = ""
            txtMobileNo.Text = ""
            txtNarration.Text = ""
            txtNetAmount.Text = ""
            txtOtherExpense.Text = ""
            dgvExtraCharges.Rows.Clear()
            txtECtax.Text = 0
            txtECtaxable.Text = 0
            txtECtotal.Text = 0

            btnLandingCost.Text = ""

            txtCostAllocation.Text = 0
            txtpartySearch.Text = ""
            txtpartySearch.Tag = ""
            txtQty.Text = ""
            txtrate.Text = ""
            txtVchNo.Text = ""
            txtRoundOff.Text = ""
            txtVchNo.Tag = 0

            lblBalance.Text = ""

            txtVchNo.Text = ""
            lblSelectedVChIDS.Text = ""
            If mytrans.DEFSALESMANID < 0 Then mytrans.DEFSALESMANID = 0
            cmbStaff.SelectItem(mytrans.DEFSALESMANID)
            If mytrans.intDEFMOPID < 0 Then mytrans.intDEFMOPID = 0
            cmbMOP.SelectedIndex = mytrans.intDEFMOPID
            cmbTaxMode.SelectItem(mytrans.intDEFTAXMODEID)
            If mytrans.intDEFAGENTID < 0 Then mytrans.intDEFAGENTID = 0
            If mytrans.intDEFPRICELISTID < 0 Then mytrans.intDEFPRICELISTID = 1
            cmbBillType.SelectedIndex = 0
            cmbStaff.Enabled = Not mytrans.BLNLOCKSALESMAN
            cmbMOP.Enabled = Not mytrans.BLNLOCKMOP
            cmbTaxMode.Enabled = Not mytrans.BLNLOCKTAXMODE
            cmbPrintScheme1.SelectItem(mytrans.IntPRINTSCHID)
            cmbPrintScheme1.Enabled = Not mytrans.BLNLOCKPRINT
            cmbPrintScheme2.SelectItem(mytrans.IntPRINTSCHID2)
            cmbPrintScheme2.Enabled = Not mytrans.BLNLOCKPRINT2
            cmbPrintScheme2.Visible = False
            If mytrans.BlnBillDiscAmtEntry <> 0 Then
                txtDiscAmount.Enabled = True
                txtDiscper.Enabled = False
            Else
                txtDiscAmount.Enabled = False
                txtDiscper.Enabled = True
            End If
            cmbCostCentre.SelectedIndex = 0
            cmbStateCode.SelectItem(DCSApp.stateID)
            DGVItem.RowCount = 0
            fillVchNo()
            Me.Visible = True
            If mytrans.IntdefaultFocusColumnID = 1 Then
                If txtvchnoPrefix.Enabled And txtvchnoPrefix.Visible Then
                    txtvchnoPrefix.Focus()
                ElseIf dtpVchDate.Enabled And dtpVchDate.Visible Then
                    dtpVchDate.Focus()
                End If
            ElseIf mytrans.IntdefaultFocusColumnID = 2 Then
                If txtpartySearch.Enabled And txtpartySearch.Visible Then
                    txtpartySearch.Focus()
                End If
            ElseIf mytrans.IntdefaultFocusColumnID = 3 Then
                If txtSearch.Enabled And txtSearch.Visible Then
                    txtSearch.Focus()
                End If
            End If
            dgv.SetValue(cSRate4, "NONE")
            CALCTOTAL()
            txtDeliveryNoteDetails.Text = ""
            txtOrderDetails.Text = ""
            lblSelectedVChIDS.Text = ""
            DGVBillSearch.Rows.Clear()

            If mytrans.BlnEditMode = True Then
                btnJsonExport.Visible = True
                btnJsonImport.Visible = False
            Else
                btnJsonExport.Visible = False
                btnJsonImport.Visible = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString(), MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub fillVchNo()
        Try
            If StrMastertableName = "" Then Exit Sub
            If mytrans.Numberingmode < 1 Then
                If mytrans.BlnPreserveOriginalInvNo = False Then txtVchNo.Text = GetMaxID(StrMastertableName, "AutoNum", " VchTypeID=" & mytrans.MVchTypeID & " And AutoNum <99999999999999 ")
            End If

            If mytrans.Numberingmode <= 0 Then
                txtVchNo.Enabled = False
                txtvchnoPrefix.Enabled = False
                txtvchnoPrefix.Text = mytrans.Prefix.ToString
                txtvchnoPrefix.Datatype = 2
            ElseIf mytrans.Numberingmode = 1 Then
                txtVchNo.Enabled = True
                txtvchnoPrefix.Enabled = True
            ElseIf mytrans.Numberingmode = 2 Then
                txtVchNo.Enabled = True
                txtvchnoPrefix.Enabled = True
                txtVchNo.Text = ""
                txtvchnoPrefix.Datatype = 3
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub btnsettings_Click(sender As Object, e As EventArgs) Handles btnsettings.Click
        Try

            Cursor = Cursors.WaitCursor
            LoadForm("VCHTYPE", True, mytrans.MVchTypeID, False, 0, 0, False, False, Nothing, False, Nothing, "")
            Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Try
            Cursor = Cursors.WaitCursor
            ShowSearch(Me, "", mytrans.MVchType, mytrans.MVchTypeID, "", CStr(IIf(mytrans.blnSearchButtonDisplayTodaysEntryOnly, " And InvDate='" & Format(DCSApp.AppDate, "dd/MMM/yyyy") & "' and counterID=" & DCSApp.CounterID, "")), Nothing, Nothing)
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub txtDiscAmount_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDiscAmount.KeyDown

    End Sub
    Private Sub txtDiscAmount_TextChanged(sender As Object, e As EventArgs) Handles txtDiscAmount.TextChanged
        On Error Resume Next
        If ActiveControl.Name <> txtDiscAmount.Name Then Exit Sub
        CALCTOTAL()
    End Sub

    Private Sub txtRoundOff_TextChanged(sender As Object, e As EventArgs) Handles txtRoundOff.TextChanged
        On Error Resume Next
        If ActiveControl.Name <> txtRoundOff.Name Then Exit Sub
        CALCTOTAL()
    End Sub

    Private Sub txtOtherExpense_TextChanged(sender As Object, e As EventArgs) Handles txtOtherExpense.TextChanged
        On Error Resume Next
        If ActiveControl.Name <> txtOtherExpense.Name Then Exit Sub
        CALCTOTAL()
    End Sub
    Private Sub txtCashDiscount_TextChanged(sender As Object, e As EventArgs) Handles txtCashDiscount.TextChanged
        On Error Resume Next
        If ActiveControl.Name <> txtCashDiscount.Name Then Exit Sub
        CALCTOTAL()
    End Sub
    Private Sub DGVItem_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DGVItem.CellEndEdit
        On Error Resume Next
        If ActiveControl.Name <> DGVItem.Name Then Exit Sub
        If e.ColumnIndex = cMRP Then
            If DGVItem(CItemName, e.RowIndex + 1).Value = "" Then txtSearch.Focus()
        End If

    End Sub

    Private Sub btnPrevious_Click(sender As Object, e As EventArgs) Handles btnPrevious.Click
        Try
            Enabled = False
            btnNext.Enabled = False
            btnPrevious.Enabled = False
            btnSearch.Enabled = False
            Application.DoEvents()
            Cursor = Cursors.WaitCursor
            UPDOWNINVOICES(False)
            Cursor = Cursors.Default
            Enabled = True
            btnNext.Enabled = True
            btnPrevious.Enabled = True
            btnSearch.Enabled = True
            Application.DoEvents()
        Catch ex As Exception
            Cursor = Cursors.Default
            Enabled = True
            btnNext.Enabled = True
            btnPrevious.Enabled = True
            btnSearch.Enabled = True
            Application.DoEvents()
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub
End Class
