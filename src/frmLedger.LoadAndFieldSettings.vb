' Shapes the ledger entry form at load time. Load sets the language and icon, fills the area,
' price-list, offer, state and HSN lists, and then calls loadgeneralsettings. That call hides each
' field whose flag is missing from the saved settings text and then collapses the empty layout
' rows. Load also adds a Delete button column to the opening-balance grid and sets the tax boxes
' for VAT or GST mode. loadtaxgrid refills those boxes from the tax class of the chosen HSN code.
' loadOpeningdetails fills the cost-centre choices in each opening-balance grid row.
Partial Public Class frmLedger
    Inherits System.Windows.Forms.Form

    Private Sub loadgeneralsettings()
        Try
            ' The settings row is read through the form's shared rs field. If the query finds no
            ' row, no field is hidden, but the row-collapse pass below still runs.
            rs.Open("select GeneralSettings from tblVchType where VchTypeId=504")
            If Not rs.eof() Then
                Dim GS As String = rs.item("generalSettings")
                ' An empty settings text leaves every field in its designed state and keeps both
                ' mobile-number flags at their previous values. The flags are reset to False only
                ' when some text is present.
                If GS <> "" Then
                    mBlnWarnDuplicateMobileNo = False
                    MBlnBlockDuplicateMobileNo = False
                    ' Each flag is found by substring search, so names need no separator and may
                    ' appear in any order. For example, with GS = "blnShowEmail,blnShowAddress",
                    ' InStr finds blnShowEmail at 1, so email stays visible, while
                    ' blnShowMobileNumber gives 0, so the mobile field is hidden.
                    If InStr(GS, "BlnBlockDuplicateMobileNo") > 0 Then
                        MBlnBlockDuplicateMobileNo = True
                    End If

                    If InStr(GS, "BlnWarnDuplicateMobileNo") > 0 Then
                        mBlnWarnDuplicateMobileNo = True
                    End If
                    ' From here on the logic is inverted: a field stays visible only if its flag
                    ' name occurs in GS. Nothing in this method sets Visible back to True, so a
                    ' field hidden here stays hidden for the life of the form.
                    If InStr(GS, "blnUnicodeName") <= 0 Then
                        lblUnicodename.Visible = False
                        txtLedgerNameUnicode.Visible = False
                    End If
                    If InStr(GS, "blnUnicodeAliasName") <= 0 Then
                        lblunicodeAliasename.Visible = False
                        txtLedgerAliasNameUnicode.Visible = False

                    End If
                    If InStr(GS, "blnAccountGroupTree") <= 0 Then
                        trvAccountGroup.Visible = False
                        lblACgroupTree.Visible = False
                    End If
                    If InStr(GS, "blnAccountGroupList") <= 0 Then
                        cboAccountGroup.Visible = False
                        lblACgroup.Visible = False
                    End If
                    If InStr(GS, "blnShowBillWiseDiscount") <= 0 Then
                        lblBillWiseDiscount.Visible = False
                        tgsblnBillWise.Visible = False
                    End If

                    If InStr(GS, "blnShowBankLedger") <= 0 Then
                        lblBankLedger.Visible = False
                        tgsblnBank.Visible = False
                    End If

                    If InStr(GS, "blnShowWalletLedger") <= 0 Then
                        lblWalletLedger.Visible = False
                        tgsBlnWallet.Visible = False
                    End If

                    If InStr(GS, "blnShowCouponLedger") <= 0 Then
                        lblCouponLedger.Visible = False
                        tgsblnCoupon.Visible = False
                    End If

                    If InStr(GS, "blnShowTransCommission") <= 0 Then
                        lblTransCommsn.Visible = False
                        txtTransComn.Visible = False
                    End If

                    If InStr(GS, "blnShowOpeningBalance") <= 0 Then
                        lblOpeningBalance.Visible = False
                        txtOpen.Visible = False
                        lblOpType.Visible = False
                        cboDRCR.Visible = False
                    End If

                    If InStr(GS, "blnShowAddress") <= 0 Then
                        lblAdddress.Visible = False
                        txtaddress.Visible = False
                    End If

                    If InStr(GS, "blnShowEmail") <= 0 Then
                        lblEmail.Visible = False
                        txtEmail.Visible = False
                    End If

                    If InStr(GS, "blnShowMobileNumber") <= 0 Then
                        lblMobileNumber.Visible = False
                        txtmobile.Visible = False
                    End If

                    If InStr(GS, "blnShowLandPhone") <= 0 Then
                        lblLandPhone.Visible = False
                        txtPhone.Visible = False
                    End If

                    If InStr(GS, "blnShowTaxRegistrationNo") <= 0 Then
                        lblTaxRegnNumber.Visible = False
                        txtTaxNo.Visible = False
                    End If

                    If InStr(GS, "blnShowDateofBirth") <= 0 Then
                        lblBirthday.Visible = False
                        DTPDOB.Visible = False
                    End If

                    If InStr(GS, "blnShowCreditDays") <= 0 Then
                        lblCreditDays.Visible = False
                        txtCreditdays.Visible = False
                    End If

                    If InStr(GS, "blnShowCreditAmount") <= 0 Then
                        lblCreditAmount.Visible = False
                        txtCreditlimit.Visible = False
                    End If

                    If InStr(GS, "blnShowCustomerCard") <= 0 Then
                        lblCustomerCard.Visible = False
                        cboCustomerCard.Visible = False
                    End If

                    If InStr(GS, "blnShowDiscountOnBill") <= 0 Then
                        lblDIscPerOnBill.Visible = False
                        txtDiscountBill.Visible = False
                    End If

                    If InStr(GS, "blnShowTDSPercentage") <= 0 Then
                        lblTDS.Visible = False
                        txtTDS.Visible = False
                    End If

                    If InStr(GS, "blnShowSMSScheme") <= 0 Then
                        lblSMSScheme.Visible = False
                        cboSMSSchID.Visible = False
                    End If

                    If InStr(GS, "blnShowSendWelcomeSMS") <= 0 Then
                        lblSendWelcomeSMS.Visible = False
                        TgsSmswelcom.Visible = False
                    End If

                    ' The Unicode name and alias fields are checked twice, under
                    ' blnUnicodeName/blnUnicodeAliasName and under these blnShow names. Either
                    ' missing name hides them.
                    If InStr(GS, "blnShowLedgerNameUnicode") <= 0 Then
                        lblUnicodename.Visible = False
                        txtLedgerNameUnicode.Visible = False
                    End If

                    If InStr(GS, "blnShowAliasNameUnicode") <= 0 Then
                        lblunicodeAliasename.Visible = False
                        txtLedgerAliasNameUnicode.Visible = False
                    End If

                    If InStr(GS, "blnShowContactPerson") <= 0 Then
                        lblContactPerson.Visible = False
                        txtContactPerson.Visible = False
                    End If

                    ' One flag controls three pairs of controls: account number, IFSC code and
                    ' bank note.
                    If InStr(GS, "blnShowBankAccount") <= 0 Then
                        lblBankACNo.Visible = False
                        txtBankAccountNo.Visible = False
                        lblBankIFSC.Visible = False
                        txtBankIFSCCode.Visible = False
                        lblBankNote.Visible = False
                        txtBankNote.Visible = False
                    End If

                    If InStr(GS, "blnShowDrivingLicence") <= 0 Then
                        lblDlNo.Visible = False
                        txtDLNo.Visible = False
                    End If

                    If InStr(GS, "blnShowWhatAppNo") <= 0 Then
                        lblWhatsApp.Visible = False
                        txtWhatsAppNo.Visible = False
                    End If
                End If
            End If
            ' This pass runs whether or not settings were found. It looks only at each row's
            ' column-0 control, so the label decides whether a row collapses. Rows with nothing in
            ' column 0 keep their height. Rows hidden earlier in Load are collapsed too, because
            ' only Visible is tested.
            Dim rowIndex As Integer = 0
            For rowIndex = 0 To tlpLedger.RowCount - 1
                If tlpLedger.GetControlFromPosition(0, rowIndex) IsNot Nothing Then
                    If tlpLedger.GetControlFromPosition(0, rowIndex).Visible = False Then
                        tlpLedger.RowStyles(rowIndex).Height = 0
                    End If
                End If
            Next
        Catch ex As Exception
            ' Any failure, whether in the query, a missing column or the layout pass, is shown as
            ' a message and the form stays open. Fields not yet reached keep their designed
            ' visibility.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Each block has its own Try, so a language-loading failure does not stop the lists and fields
    ''' below from being set up.
    ''' </summary>
    Sub frmLedger_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = frmMDIParent.Icon
        Try
            Dim lan As New mylanguage
            lan.SetLanguageinForm(Me)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Try
            cboPriceList.Visible = DCSApp.BlnPriceList
            lblPriceList.Visible = DCSApp.BlnPriceList
            CboArea.Visible = DCSApp.Blnarea
            lblArea.Visible = DCSApp.Blnarea
            loadcontrol(CboArea, "Select areaid, area from tblarea order by areaid", False, False, True, False)
            ' This local rs hides the form-level rs used by the other methods here, so the offer
            ' loop leaves that shared field untouched.
            Dim rs As New sqlControl
            rs.Open("Select ID, OfferName, BlnDefaultOffer from tblOffer order by ID")

            cboCustomerCard.Items.Clear()

            Do While Not rs.eof

                ' Both the item data and the value passed to AddItem are the offer ID. SelectItem
                ' later finds the default offer by this ID.
                cboCustomerCard.AddItem(rs.Item("OfferName"), CInt(rs.Item("ID")), rs.Item("ID"), -1)

                ' The & "" turns a null flag into an empty string, and Val of that gives 0. If
                ' several offers are flagged, the last one in ID order becomes DefaultOfferID.
                If Val(rs.Item("BlnDefaultOffer") & "") = 1 Then DefaultOfferID = CInt(rs.Item("ID"))

                rs.MoveNext()
            Loop

            ' <NONE> is added after the loop with item data 0, so it is always the last entry. If
            ' no offer is flagged, DefaultOfferID keeps whatever value it already had.
            cboCustomerCard.AddItem("<NONE>", 0, "<NONE>", 0)

            ' Because <NONE> was just added, Items.Count is at least 1 at this point, and the
            ' SelectItem branch is the one that runs.
            If cboCustomerCard.Items.Count = 0 Then
                cboCustomerCard.SelectedIndex = 0
            Else
                cboCustomerCard.SelectItem(DefaultOfferID)
            End If
            loadcontrol(cboPriceList, "Select Distinct PLID, PRICELISTNAME from tblPriceList where ActiveStatus=1 order by PLID", False, False, True, False)
            ' The state list is filtered by the application's CountryID, which is joined into the
            ' SQL text as is.
            loadcontrol(cmbState, "Select StateID, State from tblStates where CountryID=" & DCSApp.CountryID & " Order by State", False, False, False, False)
            ' Each HSN entry shows the code plus the first 7 characters of its description, for
            ' example "1234-Cotton ".
            loadcontrol(cboHNSCODE, "Select HSNID, HSNCODE +'-'+left(HSNDECRIPTION,7) as HSNCODE from tblHSNCODE order by HSNCODE", False, False, False, False)
            cboAccountGroup.SelectedIndex = 0
            ' loadgeneralsettings comes after the lists are filled and after the price-list and
            ' area visibility is set. Its final pass therefore sees every field hidden so far.
            loadgeneralsettings()
            PANELOpeningBalance.Visible = False
            Dim columndelete As New DataGridViewButtonColumn
            columndelete.UseColumnTextForButtonValue = True
            columndelete.CellTemplate.Style.BackColor = Color.Red
            columndelete.Text = "Delete"
            ' The Delete button column is inserted at index ColumnCount, which puts it after all
            ' the designed grid columns.
            dgvOpening.Columns.Insert(dgvOpening.ColumnCount, columndelete)
            lblTotalAmount.ForeColor = Color.Blue
            lblAmount.ForeColor = Color.Blue
            lblopenning.BackColor = Color.LightBlue
            lblopenning.ForeColor = Color.Black
            lblTotalAmount.BackColor = Color.Black
            lblTotalAmount.ForeColor = Color.WhiteSmoke
            ' Mode 1 uses only the IGST box, relabelled as VAT. Mode 2 shows all three GST boxes.
            ' Any other mode leaves the labels and visibility as designed.
            If DCSApp.IntTaxmodeNONEVATGST = 1 Then 'Vat
                lblIGST.Text = "VAT%"
                lblSGST.Visible = False
                lblCGST.Visible = False
                txtSGSTPer.Visible = False
                txtCGSTPer.Visible = False
            ElseIf DCSApp.IntTaxmodeNONEVATGST = 2 Then 'GST
                lblIGST.Text = "IGST %"
                lblSGST.Text = "SGST %"
                lblSGST.Visible = True
                txtSGSTPer.Visible = True
                lblCGST.Text = "CGST %"
                txtCGSTPer.Visible = True
                lblCGST.Visible = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Every row's first cell is cast to a combo-box cell, so column 0 of dgvOpening must be a
    ''' combo column. The cost-centre query is run again for each row, and that row's list is
    ''' rebuilt from CCNAME only.
    ''' </summary>
    Public Sub loadOpeningdetails()
        Dim combosType As New DataGridViewComboBoxCell
        For col As Integer = 0 To dgvOpening.Rows.Count - 1
            combosType = CType(dgvOpening.Rows(col).Cells(0), DataGridViewComboBoxCell)
            combosType.Items.Clear()
            rs.Open("Select CCID,CCNAME from tblCostCentre")
            While Not rs.eof
                combosType.Items.Add(rs.Item("CCNAMe"))
                rs.MoveNext()
            End While
        Next
        dgvOpening.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        dgvOpening.AutoGenerateColumns = False

        ' The opening-balance text box is disabled once the grid rows have their cost-centre
        ' lists.
        txtOpen.Enabled = False
    End Sub

    Private Sub tabledger_Click(sender As Object, e As EventArgs)
        Dim tv As New Treeviewdatafil
    End Sub
    ''' <summary>
    ''' Fills the tax percentage boxes from the tax class linked to the selected HSN code. Any error
    ''' is swallowed, and the boxes are reset to 0.
    ''' </summary>
    Public Sub loadtaxgrid()
        Try
            ' The HSN ID comes from the item data of the selected HSN entry. The sub-select then
            ' finds that code's tax class, and the outer query reads that class's rates.
            rs.Open("Select * from tbltaxclass where TaxclassId=(select TaxclassId from tblHSNCode where HSNID=" & cboHNSCODE.ItemData(cboHNSCODE.SelectedIndex) & ")")
            If Not rs.eof Then
                ' In mode 1, only VAT is copied into the IGST box. In mode 2, the IGST, SGST and
                ' CGST rates are copied into their own boxes. If a row is found but the mode is
                ' neither 1 nor 2, all three boxes keep their previous values.
                If DCSApp.IntTaxmodeNONEVATGST = 1 Then 'Vat
                    lblIGST.Text = "VAT%"
                    txtIGSTPer.Text = rs.Item("VAT")
                    lblSGST.Visible = False
                    lblCGST.Visible = False
                    txtSGSTPer.Visible = False
                    txtCGSTPer.Visible = False
                ElseIf DCSApp.IntTaxmodeNONEVATGST = 2 Then 'GST
                    lblIGST.Text = "IGST %"
                    txtIGSTPer.Text = rs.Item("IGSTTAXPER")
                    lblSGST.Text = "SGST %"
                    lblSGST.Visible = True
                    txtSGSTPer.Visible = True
                    txtSGSTPer.Text = rs.Item("SGSTTAXPER")
                    lblCGST.Text = "CGST %"
                    txtCGSTPer.Visible = True
                    lblCGST.Visible = True
                    txtCGSTPer.Text = rs.Item("CGSTTAXPER")
                End If
            Else
                ' An HSN code with no matching tax class gives no row, and all three boxes are set
                ' to 0, the same result as the error path.
                txtIGSTPer.Text = 0
                txtSGSTPer.Text = 0
                txtCGSTPer.Text = 0
            End If

        Catch ex As Exception
            txtIGSTPer.Text = 0
            txtSGSTPer.Text = 0
            txtCGSTPer.Text = 0
        End Try
    End Sub
End Class
