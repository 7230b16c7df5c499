Imports PJLControls
Partial Class frmTouchEntry
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Me.lblPriceList.Size = New System.Drawing.Size(206, 40)
        Me.lblPriceList.TabIndex = 77
        Me.lblPriceList.Text = "Price List"
        Me.lblPriceList.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmbPriceList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPriceList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPriceList.FocusBackColor = System.Drawing.Color.White
        Me.cmbPriceList.FocusForeColor = System.Drawing.Color.Black
        Me.cmbPriceList.FormattingEnabled = True
        Me.cmbPriceList.Location = New System.Drawing.Point(215, 204)
        Me.cmbPriceList.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbPriceList.Name = "cmbPriceList"
        Me.cmbPriceList.Size = New System.Drawing.Size(207, cRateinclusive)
        Me.cmbPriceList.StrictItemSelect = False
        Me.cmbPriceList.SuppressNavigation = False
        Me.cmbPriceList.TabIndex = 78
        Me.cmbStaff.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbStaff.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStaff.FocusBackColor = System.Drawing.Color.White
        Me.cmbStaff.FocusForeColor = System.Drawing.Color.Black
        Me.cmbStaff.FormattingEnabled = True
        Me.cmbStaff.Location = New System.Drawing.Point(215, 245)
        Me.cmbStaff.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.cmbStaff.Name = "cmbStaff"
        Me.cmbStaff.Size = New System.Drawing.Size(207, cRateinclusive)
        Me.cmbStaff.StrictItemSelect = False
        Me.cmbStaff.SuppressNavigation = False
        Me.cmbStaff.TabIndex = 32
        Me.lblStaff.AutoSize = True
        Me.lblStaff.DisableRightButtonSwap = False
        Me.lblStaff.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStaff.Location = New System.Drawing.Point(3, 240)
        Me.lblStaff.Name = "lblStaff"
        Me.lblStaff.SecondaryText = Nothing
        Me.lblStaff.Size = New System.Drawing.Size(206, 40)
        Me.lblStaff.TabIndex = 27
        Me.lblStaff.Text = "Staff"
        Me.lblStaff.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExcel.BackColor = System.Drawing.Color.Transparent
        Me.btnExcel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnExcel.FlatAppearance.BorderSize = 0
        Me.btnExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExcel.Image = My.Resources.Resources.excel_NW
        Me.btnExcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExcel.Location = New System.Drawing.Point(215, 124)
        Me.btnExcel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(207, cFloodCessAmt)
        Me.btnExcel.TabIndex = 48
        Me.btnExcel.TabStop = False
        Me.btnExcel.Text = "Excel"
        Me.btnExcel.UseVisualStyleBackColor = False
        Me.btnprintSettings.BackColor = System.Drawing.Color.Transparent
        Me.btnprintSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnprintSettings.FlatAppearance.BorderSize = 0
        Me.btnprintSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnprintSettings.Image = My.Resources.Resources.print_setting_NW
        Me.btnprintSettings.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnprintSettings.Location = New System.Drawing.Point(3, 123)
        Me.btnprintSettings.Name = "btnprintSettings"
        Me.btnprintSettings.Size = New System.Drawing.Size(206, cAgentCommPer)
        Me.btnprintSettings.TabIndex = 0
        Me.btnprintSettings.Text = "Print Settings"
        Me.btnprintSettings.UseVisualStyleBackColor = False
        Me.btnMyreport.BackColor = System.Drawing.Color.Transparent
        Me.btnMyreport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMyreport.FlatAppearance.BorderSize = 0
        Me.btnMyreport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMyreport.Image = My.Resources.Resources.counter_NW
        Me.btnMyreport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMyreport.Location = New System.Drawing.Point(3, 163)
        Me.btnMyreport.Name = "btnMyreport"
        Me.btnMyreport.Size = New System.Drawing.Size(206, cAgentCommPer)
        Me.btnMyreport.TabIndex = 1
        Me.btnMyreport.Text = "Close Counter"
        Me.btnMyreport.UseVisualStyleBackColor = False
        Me.btnConvert.BackColor = System.Drawing.Color.Transparent
        Me.btnConvert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnConvert.FlatAppearance.BorderSize = 0
        Me.btnConvert.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConvert.Image = My.Resources.Resources.transfer_NW
        Me.btnConvert.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConvert.Location = New System.Drawing.Point(215, 163)
        Me.btnConvert.Name = "btnConvert"
        Me.btnConvert.Size = New System.Drawing.Size(207, cAgentCommPer)
        Me.btnConvert.TabIndex = 102
        Me.btnConvert.TabStop = False
        Me.btnConvert.Text = "Convert"
        Me.btnConvert.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnConvert.UseVisualStyleBackColor = False
        Me.btnReturn.BackColor = System.Drawing.Color.Transparent
        Me.btnReturn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnReturn.FlatAppearance.BorderSize = 0
        Me.btnReturn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReturn.Image = My.Resources.Resources.sms_NW
        Me.btnReturn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReturn.Location = New System.Drawing.Point(3, 83)
        Me.btnReturn.Name = "btnReturn"
        Me.btnReturn.Size = New System.Drawing.Size(206, cAgentCommPer)
        Me.btnReturn.TabIndex = 103
        Me.btnReturn.Text = "Return"
        Me.btnReturn.UseVisualStyleBackColor = False
        Me.btnRefresh.BackColor = System.Drawing.Color.Transparent
        Me.btnRefresh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnRefresh.FlatAppearance.BorderSize = 0
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefresh.Image = My.Resources.Resources.refresh_NW
        Me.btnRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRefresh.Location = New System.Drawing.Point(3, 44)
        Me.btnRefresh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(206, cFloodCessAmt)
        Me.btnRefresh.TabIndex = 52
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRefresh.UseVisualStyleBackColor = False
        Me.btnsettings.BackColor = System.Drawing.Color.Transparent
        Me.btnsettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnsettings.FlatAppearance.BorderSize = 0
        Me.btnsettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnsettings.Image = My.Resources.Resources.setting_NW
        Me.btnsettings.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsettings.Location = New System.Drawing.Point(215, 84)
        Me.btnsettings.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnsettings.Name = "btnsettings"
        Me.btnsettings.Size = New System.Drawing.Size(207, cFloodCessAmt)
        Me.btnsettings.TabIndex = 50
        Me.btnsettings.TabStop = False
        Me.btnsettings.Text = "Voucher Type"
        Me.btnsettings.UseVisualStyleBackColor = False
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCancel.FlatAppearance.BorderSize = 0
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Image = My.Resources.Resources.cancel_NW
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(215, 44)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(207, cFloodCessAmt)
        Me.btnCancel.TabIndex = 37
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancel.UseVisualStyleBackColor = False
        Me.panelpartyprofile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelpartyprofile.Controls.Add(Me.TableLayoutPanelDCS7)
        Me.panelpartyprofile.Location = New System.Drawing.Point(112, 108)
        Me.panelpartyprofile.Name = "panelpartyprofile"
        Me.panelpartyprofile.Size = New System.Drawing.Size(384, 253)
        Me.panelpartyprofile.TabIndex = 4
        Me.panelpartyprofile.Visible = False
        Me.TableLayoutPanelDCS7.ColumnCount = 3
        Me.TableLayoutPanelDCS7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.47644!))
        Me.TableLayoutPanelDCS7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.13089!))
        Me.TableLayoutPanelDCS7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.39267!))
        Me.TableLayoutPanelDCS7.Controls.Add(Me.txtpartyName, 0, 2)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.lblPartyCaption, 0, 0)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.txtpartyAddress, 0, 4)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.cmbStateCode, 1, 2)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.txtEmail, 1, 6)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.lblPartyName, 0, 1)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.lblPartyAddress, 0, 3)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.lblState, 1, 1)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.lblEmail, 1, 5)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.lblGstNO, 1, 3)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.txtGSTNo, 1, 4)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.btnCloseParty, 2, 7)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.btnPartyEdit, 1, 7)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.lblCustomerPoints, 0, 7)
        Me.TableLayoutPanelDCS7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS7.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS7.Name = "TableLayoutPanelDCS7"
        Me.TableLayoutPanelDCS7.RowCount = 9
        Me.TableLayoutPanelDCS7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanelDCS7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanelDCS7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.1579!))
        Me.TableLayoutPanelDCS7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.39474!))
        Me.TableLayoutPanelDCS7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.236842!))
        Me.TableLayoutPanelDCS7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 26.79739!))
        Me.TableLayoutPanelDCS7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.26144!))
        Me.TableLayoutPanelDCS7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 68.0!))
        Me.TableLayoutPanelDCS7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanelDCS7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS7.Size = New System.Drawing.Size(382, 251)
        Me.TableLayoutPanelDCS7.TabIndex = 5
        Me.txtpartyName.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.String
        Me.txtpartyName.DecimalPlaces = 0
        Me.txtpartyName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpartyName.FocusBackColor = System.Drawing.Color.White
        Me.txtpartyName.FocusForeColor = System.Drawing.Color.Black
        Me.txtpartyName.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtpartyName.ForeColor = System.Drawing.Color.Silver
        Me.txtpartyName.InlineText = "Enter Party Name"
        Me.txtpartyName.IsNegativeAllowed = False
        Me.txtpartyName.Location = New System.Drawing.Point(3, 48)
        Me.txtpartyName.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtpartyName.MaxLength = 150
        Me.txtpartyName.MaxLines = 0R
        Me.txtpartyName.MaxValue = 0R
        Me.txtpartyName.MinValue = 0R
        Me.txtpartyName.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtpartyName.Name = "txtpartyName"
        Me.txtpartyName.ShowSearchButton = False
        Me.txtpartyName.Size = New System.Drawing.Size(183, cRateinclusive)
        Me.txtpartyName.SuppressNavigation = False
        Me.txtpartyName.TabIndex = 71
        Me.txtpartyName.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Uppercase_letters
        Me.lblPartyCaption.AutoSize = True
        Me.lblPartyCaption.BackColor = System.Drawing.Color.Black
        Me.TableLayoutPanelDCS7.SetColumnSpan(Me.lblPartyCaption, 3)
        Me.lblPartyCaption.DisableRightButtonSwap = False
        Me.lblPartyCaption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPartyCaption.ForeColor = System.Drawing.Color.White
        Me.lblPartyCaption.Location = New System.Drawing.Point(3, 0)
        Me.lblPartyCaption.Name = "lblPartyCaption"
        Me.lblPartyCaption.SecondaryText = Nothing
        Me.lblPartyCaption.Size = New System.Drawing.Size(376, cRateinclusive)
        Me.lblPartyCaption.TabIndex = 91
        Me.lblPartyCaption.Text = "Party Details"
        Me.txtpartyAddress.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.String
        Me.txtpartyAddress.DecimalPlaces = 0
        Me.txtpartyAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpartyAddress.FocusBackColor = System.Drawing.Color.White
        Me.txtpartyAddress.FocusForeColor = System.Drawing.Color.Black
        Me.txtpartyAddress.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtpartyAddress.ForeColor = System.Drawing.Color.Silver
        Me.txtpartyAddress.InlineText = "Enter Party Address Here"
        Me.txtpartyAddress.IsNegativeAllowed = False
        Me.txtpartyAddress.Location = New System.Drawing.Point(3, 97)
        Me.txtpartyAddress.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtpartyAddress.MaxLength = 500
        Me.txtpartyAddress.MaxLines = 0R
        Me.txtpartyAddress.MaxValue = 0R
        Me.txtpartyAddress.MinValue = 0R
        Me.txtpartyAddress.Multiline = True
        Me.txtpartyAddress.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtpartyAddress.Name = "txtpartyAddress"
        Me.TableLayoutPanelDCS7.SetRowSpan(Me.txtpartyAddress, 3)
        Me.txtpartyAddress.ShowSearchButton = False
        Me.txtpartyAddress.Size = New System.Drawing.Size(183, 70)
        Me.txtpartyAddress.SuppressNavigation = False
        Me.txtpartyAddress.TabIndex = 72
        Me.txtpartyAddress.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Uppercase_letters
        Me.TableLayoutPanelDCS7.SetColumnSpan(Me.cmbStateCode, 2)
        Me.cmbStateCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbStateCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStateCode.FocusBackColor = System.Drawing.Color.White
        Me.cmbStateCode.FocusForeColor = System.Drawing.Color.Black
        Me.cmbStateCode.FormattingEnabled = True
        Me.cmbStateCode.Location = New System.Drawing.Point(192, 47)
        Me.cmbStateCode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbStateCode.Name = "cmbStateCode"
        Me.cmbStateCode.Size = New System.Drawing.Size(187, cRateinclusive)
        Me.cmbStateCode.StrictItemSelect = False
        Me.cmbStateCode.SuppressNavigation = False
        Me.cmbStateCode.TabIndex = 86
        Me.TableLayoutPanelDCS7.SetColumnSpan(Me.txtEmail, 2)
        Me.txtEmail.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.E_mail
        Me.txtEmail.DecimalPlaces = 0
        Me.txtEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtEmail.FocusBackColor = System.Drawing.Color.White
        Me.txtEmail.FocusForeColor = System.Drawing.Color.Black
        Me.txtEmail.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtEmail.ForeColor = System.Drawing.Color.Silver
        Me.txtEmail.InlineText = "Email Address"
        Me.txtEmail.IsNegativeAllowed = False
        Me.txtEmail.Location = New System.Drawing.Point(192, 146)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtEmail.MaxLength = 90
        Me.txtEmail.MaxLines = 0R
        Me.txtEmail.MaxValue = 0R
        Me.txtEmail.MinValue = 0R
        Me.txtEmail.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.ShowSearchButton = False
        Me.txtEmail.Size = New System.Drawing.Size(187, cRateinclusive)
        Me.txtEmail.SuppressNavigation = False
        Me.txtEmail.TabIndex = 87
        Me.txtEmail.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Uppercase_letters
        Me.lblPartyName.AutoSize = True
        Me.lblPartyName.DisableRightButtonSwap = False
        Me.lblPartyName.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblPartyName.Location = New System.Drawing.Point(3, cPrate)
        Me.lblPartyName.Name = "lblPartyName"
        Me.lblPartyName.SecondaryText = Nothing
        Me.lblPartyName.Size = New System.Drawing.Size(183, 17)
        Me.lblPartyName.TabIndex = 72
        Me.lblPartyName.Text = "Name"
        Me.lblPartyAddress.AutoSize = True
        Me.lblPartyAddress.DisableRightButtonSwap = False
        Me.lblPartyAddress.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblPartyAddress.Location = New System.Drawing.Point(3, 75)
        Me.lblPartyAddress.Name = "lblPartyAddress"
        Me.lblPartyAddress.SecondaryText = Nothing
        Me.lblPartyAddress.Size = New System.Drawing.Size(183, 17)
        Me.lblPartyAddress.TabIndex = 73
        Me.lblPartyAddress.Text = "Address"
        Me.lblState.AutoSize = True
        Me.TableLayoutPanelDCS7.SetColumnSpan(Me.lblState, 2)
        Me.lblState.DisableRightButtonSwap = False
        Me.lblState.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblState.Location = New System.Drawing.Point(192, cPrate)
        Me.lblState.Name = "lblState"
        Me.lblState.SecondaryText = Nothing
        Me.lblState.Size = New System.Drawing.Size(187, 17)
        Me.lblState.TabIndex = 74
        Me.lblState.Text = "State"
        Me.lblEmail.AutoSize = True
        Me.TableLayoutPanelDCS7.SetColumnSpan(Me.lblEmail, 2)
        Me.lblEmail.DisableRightButtonSwap = False
        Me.lblEmail.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblEmail.Location = New System.Drawing.Point(192, 125)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.SecondaryText = Nothing
        Me.lblEmail.Size = New System.Drawing.Size(187, 17)
        Me.lblEmail.TabIndex = 76
        Me.lblEmail.Text = "Email"
        Me.lblGstNO.AutoSize = True
        Me.TableLayoutPanelDCS7.SetColumnSpan(Me.lblGstNO, 2)
        Me.lblGstNO.DisableRightButtonSwap = False
        Me.lblGstNO.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblGstNO.Location = New System.Drawing.Point(192, 75)
        Me.lblGstNO.Name = "lblGstNO"
        Me.lblGstNO.SecondaryText = Nothing
        Me.lblGstNO.Size = New System.Drawing.Size(187, 17)
        Me.lblGstNO.TabIndex = 90
        Me.lblGstNO.Text = "GSTIN"
        Me.TableLayoutPanelDCS7.SetColumnSpan(Me.txtGSTNo, 2)
        Me.txtGSTNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.String
        Me.txtGSTNo.DecimalPlaces = 0
        Me.txtGSTNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtGSTNo.FocusBackColor = System.Drawing.Color.White
        Me.txtGSTNo.FocusForeColor = System.Drawing.Color.Black
        Me.txtGSTNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtGSTNo.ForeColor = System.Drawing.Color.Silver
        Me.txtGSTNo.InlineText = "Enter VAT/GST/ TAX ID number here"
        Me.txtGSTNo.IsNegativeAllowed = False
        Me.txtGSTNo.Location = New System.Drawing.Point(192, 97)
        Me.txtGSTNo.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtGSTNo.MaxLength = 15
        Me.txtGSTNo.MaxLines = 0R
        Me.txtGSTNo.MaxValue = 0R
        Me.txtGSTNo.MinValue = 0R
        Me.txtGSTNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtGSTNo.Name = "txtGSTNo"
        Me.txtGSTNo.ShowSearchButton = False
        Me.txtGSTNo.Size = New System.Drawing.Size(187, cRateinclusive)
        Me.txtGSTNo.SuppressNavigation = False
        Me.txtGSTNo.TabIndex = 73
        Me.txtGSTNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Uppercase_letters
        Me.btnCloseParty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCloseParty.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseParty.Image = My.Resources.Resources.close_NW
        Me.btnCloseParty.Location = New System.Drawing.Point(287, 175)
        Me.btnCloseParty.Name = "btnCloseParty"
        Me.btnCloseParty.Size = New System.Drawing.Size(92, 62)
        Me.btnCloseParty.TabIndex = 92
        Me.btnCloseParty.Text = "Close"
        Me.btnCloseParty.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCloseParty.UseVisualStyleBackColor = True
        Me.btnPartyEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPartyEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPartyEdit.Image = My.Resources.Resources.edit_SML
        Me.btnPartyEdit.Location = New System.Drawing.Point(192, 176)
        Me.btnPartyEdit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnPartyEdit.Name = "btnPartyEdit"
        Me.btnPartyEdit.Size = New System.Drawing.Size(89, 60)
        Me.btnPartyEdit.TabIndex = 93
        Me.btnPartyEdit.TabStop = False
        Me.btnPartyEdit.Text = "Edit Party"
        Me.btnPartyEdit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPartyEdit.UseVisualStyleBackColor = True
        Me.lblCustomerPoints.AutoSize = True
        Me.lblCustomerPoints.DisableRightButtonSwap = False
        Me.lblCustomerPoints.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCustomerPoints.Location = New System.Drawing.Point(3, 172)
        Me.lblCustomerPoints.Name = "lblCustomerPoints"
        Me.lblCustomerPoints.SecondaryText = Nothing
        Me.lblCustomerPoints.Size = New System.Drawing.Size(183, 68)
        Me.lblCustomerPoints.TabIndex = 100
        Me.lblCustomerPoints.Text = "CustomerPoints"
        Me.panelsearch.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panelsearch.Controls.Add(Me.TableLayoutPanelDCS4)
        Me.panelsearch.Location = New System.Drawing.Point(164, 76)
        Me.panelsearch.Name = "panelsearch"
        Me.panelsearch.Size = New System.Drawing.Size(777, 374)
        Me.panelsearch.TabIndex = 3
        Me.panelsearch.Visible = False
        Me.TableLayoutPanelDCS4.ColumnCount = 8
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 138.0!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.TableLayoutPanelDCS4.Controls.Add(Me.btnRefreshSubWindow, 6, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.Label3, 1, 3)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtSearchItem, 1, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.cboSearchType, 0, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.dgvSubMenu, 0, 2)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.lblSelected, 1, 1)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.btnNew, 2, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.btnItemEdit, 3, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.btnView, 4, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.btnBatchCreate, 5, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.btnCloseSearchpanel, 7, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.lblQty, 0, 1)
        Me.TableLayoutPanelDCS4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS4.Name = "TableLayoutPanelDCS4"
        Me.TableLayoutPanelDCS4.RowCount = 4
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS4.Size = New System.Drawing.Size(773, 370)
        Me.TableLayoutPanelDCS4.TabIndex = 2
        Me.btnRefreshSubWindow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnRefreshSubWindow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefreshSubWindow.Image = My.Resources.Resources.refresh_NW
        Me.btnRefreshSubWindow.Location = New System.Drawing.Point(688, 4)
        Me.btnRefreshSubWindow.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnRefreshSubWindow.Name = "btnRefreshSubWindow"
        Me.TableLayoutPanelDCS4.SetRowSpan(Me.btnRefreshSubWindow, 2)
        Me.btnRefreshSubWindow.Size = New System.Drawing.Size(CCategoryID, 46)
        Me.btnRefreshSubWindow.TabIndex = 16
        Me.btnRefreshSubWindow.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRefreshSubWindow.UseVisualStyleBackColor = True
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TableLayoutPanelDCS4.SetColumnSpan(Me.Label3, 7)
        Me.Label3.DisableRightButtonSwap = False
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(141, 350)
        Me.Label3.Name = "Label3"
        Me.Label3.SecondaryText = Nothing
        Me.Label3.Size = New System.Drawing.Size(629, cIGST)
        Me.Label3.TabIndex = 11
        Me.Label3.Tag = "New(F3) Edit(F4), Toggle  Search (Insert)"
        Me.Label3.Text = "New(F3) Edit(F4), Toggle  Search (Insert)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtSearchItem.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.String
        Me.txtSearchItem.DecimalPlaces = 0
        Me.txtSearchItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSearchItem.FocusBackColor = System.Drawing.Color.White
        Me.txtSearchItem.FocusForeColor = System.Drawing.Color.Black
        Me.txtSearchItem.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSearchItem.ForeColor = System.Drawing.Color.Silver
        Me.txtSearchItem.InlineText = Nothing
        Me.txtSearchItem.IsNegativeAllowed = False
        Me.txtSearchItem.Location = New System.Drawing.Point(141, 3)
        Me.txtSearchItem.MaxLines = 0R
        Me.txtSearchItem.MaxValue = 0R
        Me.txtSearchItem.MinValue = 0R
        Me.txtSearchItem.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSearchItem.Name = "txtSearchItem"
        Me.txtSearchItem.ShowSearchButton = False
        Me.txtSearchItem.Size = New System.Drawing.Size(365, cRateinclusive)
        Me.txtSearchItem.SuppressNavigation = False
        Me.txtSearchItem.TabIndex = 13
        Me.txtSearchItem.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Uppercase_letters
        Me.cboSearchType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboSearchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearchType.FormattingEnabled = True
        Me.cboSearchType.Location = New System.Drawing.Point(3, 3)
        Me.cboSearchType.Name = "cboSearchType"
        Me.cboSearchType.Size = New System.Drawing.Size(132, cRateinclusive)
        Me.cboSearchType.TabIndex = 14
        Me.dgvSubMenu.AllowUserToAddRows = False
        Me.dgvSubMenu.AllowUserToDeleteRows = False
        Me.dgvSubMenu.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvSubMenu.BackgroundColor = System.Drawing.Color.Cornsilk
        Me.dgvSubMenu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanelDCS4.SetColumnSpan(Me.dgvSubMenu, 8)
        Me.dgvSubMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSubMenu.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvSubMenu.Location = New System.Drawing.Point(3, 57)
        Me.dgvSubMenu.Name = "dgvSubMenu"
        Me.dgvSubMenu.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSubMenu.Size = New System.Drawing.Size(767, 290)
        Me.dgvSubMenu.TabIndex = 0
        Me.lblSelected.AutoSize = True
        Me.lblSelected.BackColor = System.Drawing.Color.DimGray
        Me.lblSelected.DisableRightButtonSwap = False
        Me.lblSelected.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSelected.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelected.ForeColor = System.Drawing.Color.Snow
        Me.lblSelected.Location = New System.Drawing.Point(141, cCCessPer)
        Me.lblSelected.Name = "lblSelected"
        Me.lblSelected.SecondaryText = Nothing
        Me.lblSelected.Size = New System.Drawing.Size(365, cRateinclusive)
        Me.lblSelected.TabIndex = 1
        Me.lblSelected.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnNew.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNew.Image = My.Resources.Resources.new1
        Me.btnNew.Location = New System.Drawing.Point(512, 3)
        Me.btnNew.Name = "btnNew"
        Me.TableLayoutPanelDCS4.SetRowSpan(Me.btnNew, 2)
        Me.btnNew.Size = New System.Drawing.Size(CCategoryID, 48)
        Me.btnNew.TabIndex = 3
        Me.btnNew.UseVisualStyleBackColor = True
        Me.btnItemEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnItemEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnItemEdit.Image = My.Resources.Resources.edit21
        Me.btnItemEdit.Location = New System.Drawing.Point(556, 3)
        Me.btnItemEdit.Name = "btnItemEdit"
        Me.TableLayoutPanelDCS4.SetRowSpan(Me.btnItemEdit, 2)
        Me.btnItemEdit.Size = New System.Drawing.Size(CCategoryID, 48)
        Me.btnItemEdit.TabIndex = 4
        Me.btnItemEdit.UseVisualStyleBackColor = True
        Me.btnView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnView.Image = My.Resources.Resources.analysis2
        Me.btnView.Location = New System.Drawing.Point(600, 3)
        Me.btnView.Name = "btnView"
        Me.TableLayoutPanelDCS4.SetRowSpan(Me.btnView, 2)
        Me.btnView.Size = New System.Drawing.Size(CCategoryID, 48)
        Me.btnView.TabIndex = 9
        Me.btnView.UseVisualStyleBackColor = True
        Me.btnBatchCreate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBatchCreate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBatchCreate.Image = My.Resources.Resources.new1
        Me.btnBatchCreate.Location = New System.Drawing.Point(644, 4)
        Me.btnBatchCreate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnBatchCreate.Name = "btnBatchCreate"
        Me.TableLayoutPanelDCS4.SetRowSpan(Me.btnBatchCreate, 2)
        Me.btnBatchCreate.Size = New System.Drawing.Size(CCategoryID, 46)
        Me.btnBatchCreate.TabIndex = 7
        Me.btnBatchCreate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBatchCreate.UseVisualStyleBackColor = True
        Me.btnCloseSearchpanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCloseSearchpanel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseSearchpanel.Image = My.Resources.Resources.close_NW
        Me.btnCloseSearchpanel.Location = New System.Drawing.Point(732, 3)
        Me.btnCloseSearchpanel.Name = "btnCloseSearchpanel"
        Me.TableLayoutPanelDCS4.SetRowSpan(Me.btnCloseSearchpanel, 2)
        Me.btnCloseSearchpanel.Size = New System.Drawing.Size(CCategoryID, 48)
        Me.btnCloseSearchpanel.TabIndex = 15
        Me.btnCloseSearchpanel.UseVisualStyleBackColor = True
        Me.lblQty.AutoSize = True
        Me.lblQty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQty.ForeColor = System.Drawing.Color.Pink
        Me.lblQty.Location = New System.Drawing.Point(3, cCCessPer)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(132, cRateinclusive)
        Me.lblQty.TabIndex = 17
        Me.lblQty.Text = "Qty On Hand"
        Me.batchDisplay.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.InsetDouble
        Me.batchDisplay.ColumnCount = 1
        Me.batchDisplay.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.batchDisplay.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.batchDisplay.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.batchDisplay.Controls.Add(Me.DGVBatch, 0, 1)
        Me.batchDisplay.Controls.Add(Me.LabelDCS1, 0, 0)
        Me.batchDisplay.Location = New System.Drawing.Point(99, 43)
        Me.batchDisplay.Name = "batchDisplay"
        Me.batchDisplay.RowCount = 3
        Me.batchDisplay.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.16505!))
        Me.batchDisplay.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 88.83495!))
        Me.batchDisplay.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.batchDisplay.Size = New System.Drawing.Size(501, 219)
        Me.batchDisplay.TabIndex = 6
        Me.batchDisplay.Visible = False
        Me.DGVBatch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVBatch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVBatch.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGVBatch.Location = New System.Drawing.Point(6, cCCessPer)
        Me.DGVBatch.MultiSelect = False
        Me.DGVBatch.Name = "DGVBatch"
        Me.DGVBatch.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVBatch.Size = New System.Drawing.Size(489, 160)
        Me.DGVBatch.TabIndex = 0
        Me.LabelDCS1.AutoSize = True
        Me.LabelDCS1.DisableRightButtonSwap = False
        Me.LabelDCS1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS1.Location = New System.Drawing.Point(6, 6)
        Me.LabelDCS1.Name = "LabelDCS1"
        Me.LabelDCS1.SecondaryText = Nothing
        Me.LabelDCS1.Size = New System.Drawing.Size(489, 17)
        Me.LabelDCS1.TabIndex = 1
        Me.LabelDCS1.Text = "Batches With different MRP / Expiry Found .Select Correct batch and Click Enter"
        Me.panelPrintSettings.Controls.Add(Me.tlpPrint)
        Me.panelPrintSettings.Location = New System.Drawing.Point(cPrate, 76)
        Me.panelPrintSettings.Name = "panelPrintSettings"
        Me.panelPrintSettings.Size = New System.Drawing.Size(466, 234)
        Me.panelPrintSettings.TabIndex = 9
        Me.tlpPrint.ColumnCount = 2
        Me.tlpPrint.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 68.33773!))
        Me.tlpPrint.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 31.66227!))
        Me.tlpPrint.Controls.Add(Me.LabelDCS6, 0, 1)
        Me.tlpPrint.Controls.Add(Me.cmbPrintScheme1, 0, 2)
        Me.tlpPrint.Controls.Add(Me.LabelDCS7, 0, 3)
        Me.tlpPrint.Controls.Add(Me.cmbPrintScheme2, 0, 4)
        Me.tlpPrint.Controls.Add(Me.btnTestPrint1, 1, 2)
        Me.tlpPrint.Controls.Add(Me.btnTestPrint2, 1, 4)
        Me.tlpPrint.Controls.Add(Me.lblPrintSettings, 0, 0)
        Me.tlpPrint.Controls.Add(Me.btnCloseprintSettings, 1, 5)
        Me.tlpPrint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpPrint.Location = New System.Drawing.Point(0, 0)
        Me.tlpPrint.Name = "tlpPrint"
        Me.tlpPrint.RowCount = 6
        Me.tlpPrint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.44304!))
        Me.tlpPrint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.39241!))
        Me.tlpPrint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.95726!))
        Me.tlpPrint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.08547!))
        Me.tlpPrint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.81197!))
        Me.tlpPrint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 26.49573!))
        Me.tlpPrint.Size = New System.Drawing.Size(466, 234)
        Me.tlpPrint.TabIndex = 0
        Me.LabelDCS6.AutoSize = True
        Me.LabelDCS6.DisableRightButtonSwap = False
        Me.LabelDCS6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS6.Location = New System.Drawing.Point(3, cStockMRP)
        Me.LabelDCS6.Name = "LabelDCS6"
        Me.LabelDCS6.SecondaryText = Nothing
        Me.LabelDCS6.Size = New System.Drawing.Size(312, 17)
        Me.LabelDCS6.TabIndex = 0
        Me.LabelDCS6.Text = "Print Scheme 1"
        Me.cmbPrintScheme1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPrintScheme1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrintScheme1.FocusBackColor = System.Drawing.Color.White
        Me.cmbPrintScheme1.FocusForeColor = System.Drawing.Color.Black
        Me.cmbPrintScheme1.FormattingEnabled = True
        Me.cmbPrintScheme1.Location = New System.Drawing.Point(3, 53)
        Me.cmbPrintScheme1.Name = "cmbPrintScheme1"
        Me.cmbPrintScheme1.Size = New System.Drawing.Size(312, cRateinclusive)
        Me.cmbPrintScheme1.StrictItemSelect = False
        Me.cmbPrintScheme1.SuppressNavigation = False
        Me.cmbPrintScheme1.TabIndex = 1
        Me.LabelDCS7.AutoSize = True
        Me.LabelDCS7.DisableRightButtonSwap = False
        Me.LabelDCS7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS7.Location = New System.Drawing.Point(3, 115)
        Me.LabelDCS7.Name = "LabelDCS7"
        Me.LabelDCS7.SecondaryText = Nothing
        Me.LabelDCS7.Size = New System.Drawing.Size(312, 17)
        Me.LabelDCS7.TabIndex = 2
        Me.LabelDCS7.Text = "Print Scheme 2"
        Me.cmbPrintScheme2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPrintScheme2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrintScheme2.FocusBackColor = System.Drawing.Color.White
        Me.cmbPrintScheme2.FocusForeColor = System.Drawing.Color.Black
        Me.cmbPrintScheme2.FormattingEnabled = True
        Me.cmbPrintScheme2.Location = New System.Drawing.Point(3, 135)
        Me.cmbPrintScheme2.Name = "cmbPrintScheme2"
        Me.cmbPrintScheme2.Size = New System.Drawing.Size(312, cRateinclusive)
        Me.cmbPrintScheme2.StrictItemSelect = False
        Me.cmbPrintScheme2.SuppressNavigation = False
        Me.cmbPrintScheme2.TabIndex = 3
        Me.btnTestPrint1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnTestPrint1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTestPrint1.Location = New System.Drawing.Point(321, 53)
        Me.btnTestPrint1.Name = "btnTestPrint1"
        Me.btnTestPrint1.Size = New System.Drawing.Size(142, cCCessPer)
        Me.btnTestPrint1.TabIndex = 4
        Me.btnTestPrint1.Text = "Test Print"
        Me.btnTestPrint1.UseVisualStyleBackColor = True
        Me.btnTestPrint2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnTestPrint2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTestPrint2.Location = New System.Drawing.Point(321, 135)
        Me.btnTestPrint2.Name = "btnTestPrint2"
        Me.btnTestPrint2.Size = New System.Drawing.Size(142, cFloodCessPer)
        Me.btnTestPrint2.TabIndex = 5
        Me.btnTestPrint2.Text = "Test Print"
        Me.btnTestPrint2.UseVisualStyleBackColor = True
        Me.lblPrintSettings.BackColor = System.Drawing.Color.Black
        Me.tlpPrint.SetColumnSpan(Me.lblPrintSettings, 2)
        Me.lblPrintSettings.DisableRightButtonSwap = False
        Me.lblPrintSettings.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPrintSettings.ForeColor = System.Drawing.Color.White
        Me.lblPrintSettings.Location = New System.Drawing.Point(3, 0)
        Me.lblPrintSettings.Name = "lblPrintSettings"
        Me.lblPrintSettings.SecondaryText = Nothing
        Me.lblPrintSettings.Size = New System.Drawing.Size(460, cItemID)
        Me.lblPrintSettings.TabIndex = 6
        Me.lblPrintSettings.Text = "Print Settings"
        Me.btnCloseprintSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCloseprintSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseprintSettings.Image = My.Resources.Resources.close_NW
        Me.btnCloseprintSettings.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCloseprintSettings.Location = New System.Drawing.Point(321, 172)
        Me.btnCloseprintSettings.Name = "btnCloseprintSettings"
        Me.btnCloseprintSettings.Size = New System.Drawing.Size(142, 59)
        Me.btnCloseprintSettings.TabIndex = 9
        Me.btnCloseprintSettings.Text = "Close "
        Me.btnCloseprintSettings.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCloseprintSettings.UseVisualStyleBackColor = True
        Me.panelHold.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panelHold.Controls.Add(Me.TableLayoutPanelDCS8)
        Me.panelHold.Location = New System.Drawing.Point(185, 65)
        Me.panelHold.Name = "panelHold"
        Me.panelHold.Size = New System.Drawing.Size(829, 563)
        Me.panelHold.TabIndex = 10
        Me.TableLayoutPanelDCS8.ColumnCount = 5
        Me.TableLayoutPanelDCS8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
    End Sub

End Class
