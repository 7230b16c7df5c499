Partial Class frmsettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()


        'txtCompanyName
        '
        Me.txtCompanyName.ForeColor = System.Drawing.Color.Silver
        Me.txtCompanyName.InlineText = "Enter Your organisation Name Here"
        Me.txtCompanyName.IsNegativeAllowed = False
        Me.txtCompanyName.Location = New System.Drawing.Point(3, 40)
        Me.txtCompanyName.MaxLength = 50
        Me.txtCompanyName.MaxLines = 0R
        Me.txtCompanyName.MaxValue = 0R
        Me.txtCompanyName.MinValue = 0R
        Me.txtCompanyName.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.ShowSearchButton = False
        Me.txtCompanyName.Size = New System.Drawing.Size(313, 25)
        Me.txtCompanyName.SuppressNavigation = False
        Me.txtCompanyName.TabIndex = 1
        Me.txtCompanyName.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Sentence
        '
        'lblFyEnding
        '
        Me.lblFyEnding.AutoSize = True
        Me.lblFyEnding.DisableRightButtonSwap = False
        Me.lblFyEnding.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblFyEnding.Location = New System.Drawing.Point(455, 20)
        Me.lblFyEnding.Name = "lblFyEnding"
        Me.lblFyEnding.SecondaryText = Nothing
        Me.lblFyEnding.Size = New System.Drawing.Size(289, 17)
        Me.lblFyEnding.TabIndex = 4
        Me.lblFyEnding.Text = "Financial Year Ending:"
        '
        'lblCompanyName
        '
        Me.lblCompanyName.AutoSize = True
        Me.lblCompanyName.DisableRightButtonSwap = False
        Me.lblCompanyName.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCompanyName.Location = New System.Drawing.Point(3, 20)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.SecondaryText = Nothing
        Me.lblCompanyName.Size = New System.Drawing.Size(313, 17)
        Me.lblCompanyName.TabIndex = 0
        Me.lblCompanyName.Text = "Company Name"
        '
        'lblFyStarting
        '
        Me.lblFyStarting.AutoSize = True
        Me.lblFyStarting.DisableRightButtonSwap = False
        Me.lblFyStarting.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblFyStarting.Location = New System.Drawing.Point(322, 3)
        Me.lblFyStarting.Name = "lblFyStarting"
        Me.lblFyStarting.SecondaryText = Nothing
        Me.lblFyStarting.Size = New System.Drawing.Size(127, 34)
        Me.lblFyStarting.TabIndex = 2
        Me.lblFyStarting.Text = "Financial Year Starting:"
        '
        'txtRegistrationNumbers
        '
        Me.txtRegistrationNumbers.BackColor = System.Drawing.SystemColors.Window
        Me.txtRegistrationNumbers.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.TextAndNumbers
        Me.txtRegistrationNumbers.DecimalPlaces = 0
        Me.txtRegistrationNumbers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRegistrationNumbers.FocusBackColor = System.Drawing.Color.White
        Me.txtRegistrationNumbers.FocusForeColor = System.Drawing.Color.Black
        Me.txtRegistrationNumbers.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtRegistrationNumbers.ForeColor = System.Drawing.Color.Silver
        Me.txtRegistrationNumbers.InlineText = "Enter registration Numbers like Drug Licence  Number or any other numbers need to" &
    " displayed"
        Me.txtRegistrationNumbers.IsNegativeAllowed = False
        Me.txtRegistrationNumbers.Location = New System.Drawing.Point(3, 260)
        Me.txtRegistrationNumbers.MaxLength = 50
        Me.txtRegistrationNumbers.MaxLines = 0R
        Me.txtRegistrationNumbers.MaxValue = 0R
        Me.txtRegistrationNumbers.MinValue = 0R
        Me.txtRegistrationNumbers.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtRegistrationNumbers.Name = "txtRegistrationNumbers"
        Me.txtRegistrationNumbers.ShowSearchButton = False
        Me.txtRegistrationNumbers.Size = New System.Drawing.Size(313, 25)
        Me.txtRegistrationNumbers.SuppressNavigation = False
        Me.txtRegistrationNumbers.TabIndex = 3
        Me.txtRegistrationNumbers.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Sentence
        '
        'txtLandPhoneNumber
        '
        Me.txtLandPhoneNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtLandPhoneNumber.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.TextAndNumbers
        Me.txtLandPhoneNumber.DecimalPlaces = 0
        Me.txtLandPhoneNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLandPhoneNumber.FocusBackColor = System.Drawing.Color.White
        Me.txtLandPhoneNumber.FocusForeColor = System.Drawing.Color.Black
        Me.txtLandPhoneNumber.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtLandPhoneNumber.ForeColor = System.Drawing.Color.Silver
        Me.txtLandPhoneNumber.InlineText = "Enter Land Phone Numbers Eg 0475-34**875"
        Me.txtLandPhoneNumber.IsNegativeAllowed = False
        Me.txtLandPhoneNumber.Location = New System.Drawing.Point(322, 260)
        Me.txtLandPhoneNumber.MaxLength = 15
        Me.txtLandPhoneNumber.MaxLines = 0R
        Me.txtLandPhoneNumber.MaxValue = 0R
        Me.txtLandPhoneNumber.MinValue = 0R
        Me.txtLandPhoneNumber.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtLandPhoneNumber.Name = "txtLandPhoneNumber"
        Me.txtLandPhoneNumber.ShowSearchButton = False
        Me.txtLandPhoneNumber.Size = New System.Drawing.Size(127, 25)
        Me.txtLandPhoneNumber.SuppressNavigation = False
        Me.txtLandPhoneNumber.TabIndex = 12
        Me.txtLandPhoneNumber.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Sentence
        '
        'txtMobileNumbers
        '
        Me.txtMobileNumbers.BackColor = System.Drawing.SystemColors.Window
        Me.txtMobileNumbers.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.TextAndNumbers
        Me.txtMobileNumbers.DecimalPlaces = 0
        Me.txtMobileNumbers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMobileNumbers.FocusBackColor = System.Drawing.Color.White
        Me.txtMobileNumbers.FocusForeColor = System.Drawing.Color.Black
        Me.txtMobileNumbers.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtMobileNumbers.ForeColor = System.Drawing.Color.Silver
        Me.txtMobileNumbers.InlineText = "Enter Company Mobile Numner For Eg 980098098"
        Me.txtMobileNumbers.IsNegativeAllowed = False
        Me.txtMobileNumbers.Location = New System.Drawing.Point(455, 260)
        Me.txtMobileNumbers.MaxLength = 15
        Me.txtMobileNumbers.MaxLines = 0R
        Me.txtMobileNumbers.MaxValue = 0R
        Me.txtMobileNumbers.MinValue = 0R
        Me.txtMobileNumbers.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtMobileNumbers.Name = "txtMobileNumbers"
        Me.txtMobileNumbers.ShowSearchButton = False
        Me.txtMobileNumbers.Size = New System.Drawing.Size(289, 25)
        Me.txtMobileNumbers.SuppressNavigation = False
        Me.txtMobileNumbers.TabIndex = 13
        Me.txtMobileNumbers.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Sentence
        '
        'txtCity
        '
        Me.txtCity.BackColor = System.Drawing.SystemColors.Window
        Me.txtCity.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.TextAndNumbers
        Me.txtCity.DecimalPlaces = 0
        Me.txtCity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCity.FocusBackColor = System.Drawing.Color.White
        Me.txtCity.FocusForeColor = System.Drawing.Color.Black
        Me.txtCity.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtCity.ForeColor = System.Drawing.Color.Silver
        Me.txtCity.InlineText = "Enter Name if city where company headoffice is Located"
        Me.txtCity.IsNegativeAllowed = False
        Me.txtCity.Location = New System.Drawing.Point(3, 334)
        Me.txtCity.MaxLength = 50
        Me.txtCity.MaxLines = 0R
        Me.txtCity.MaxValue = 0R
        Me.txtCity.MinValue = 0R
        Me.txtCity.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.ShowSearchButton = False
        Me.txtCity.Size = New System.Drawing.Size(313, 25)
        Me.txtCity.SuppressNavigation = False
        Me.txtCity.TabIndex = 4
        Me.txtCity.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Sentence
        '
        'dtpfyStart
        '
        Me.dtpfyStart.CustomFormat = "dd-MMM-yyyy"
        Me.dtpfyStart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpfyStart.FocusBackColor = System.Drawing.Color.White
        Me.dtpfyStart.FocusForeColor = System.Drawing.Color.Black
        Me.dtpfyStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpfyStart.Location = New System.Drawing.Point(322, 40)
        Me.dtpfyStart.Name = "dtpfyStart"
        Me.dtpfyStart.Size = New System.Drawing.Size(127, 25)
        Me.dtpfyStart.TabIndex = 6
        Me.dtpfyStart.Value = New Date(2017, 2, 14, 0, 0, 0, 0)
        Me.dtpfyStart.ValueFormatted = New Date(2017, 2, 14, 0, 0, 0, 0)
        '
        'dtpfyEnd
        '
        Me.dtpfyEnd.CustomFormat = "dd-MMM-yyyy"
        Me.dtpfyEnd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpfyEnd.FocusBackColor = System.Drawing.Color.White
        Me.dtpfyEnd.FocusForeColor = System.Drawing.Color.Black
        Me.dtpfyEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpfyEnd.Location = New System.Drawing.Point(455, 40)
        Me.dtpfyEnd.Name = "dtpfyEnd"
        Me.dtpfyEnd.Size = New System.Drawing.Size(289, 25)
        Me.dtpfyEnd.TabIndex = 7
        Me.dtpfyEnd.Value = New Date(2017, 2, 14, 0, 0, 0, 0)
        Me.dtpfyEnd.ValueFormatted = New Date(2017, 2, 14, 0, 0, 0, 0)
        '
        'cmbCountry
        '
        Me.cmbCountry.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCountry.FocusBackColor = System.Drawing.Color.White
        Me.cmbCountry.FocusForeColor = System.Drawing.Color.Black
        Me.cmbCountry.FormattingEnabled = True
        Me.cmbCountry.Location = New System.Drawing.Point(455, 334)
        Me.cmbCountry.Name = "cmbCountry"
        Me.cmbCountry.Size = New System.Drawing.Size(289, 25)
        Me.cmbCountry.StrictItemSelect = False
        Me.cmbCountry.SuppressNavigation = False
        Me.cmbCountry.TabIndex = 33
        '
        'tbMasters
        '
        Me.tbMasters.Controls.Add(Me.TableLayoutPanel4)
        Me.tbMasters.Location = New System.Drawing.Point(4, 26)
        Me.tbMasters.Name = "tbMasters"
        Me.tbMasters.Padding = New System.Windows.Forms.Padding(3)
        Me.tbMasters.Size = New System.Drawing.Size(753, 456)
        Me.tbMasters.TabIndex = 1
        Me.tbMasters.Text = "Masters"
        Me.tbMasters.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.7992!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.2008!))
        Me.TableLayoutPanel4.Controls.Add(Me.tgsCustomerCardOffers, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.tgsUnit, 0, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.tgsArea, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.lblArea, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.tgsSMS, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lblSMS, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblCostCenter, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.tgsCostCentre, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblUnitConversion, 0, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbTaxAndDuties, 0, 9)
        Me.TableLayoutPanel4.Controls.Add(Me.lblTaxAndDutiesSettings, 0, 8)
        Me.TableLayoutPanel4.Controls.Add(Me.lblCustomerCard, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblAgent, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.tgsAgent, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lblSerielNoTracking, 0, 10)
        Me.TableLayoutPanel4.Controls.Add(Me.tgsSerialNotracking, 0, 11)
        Me.TableLayoutPanel4.Controls.Add(Me.lblPriceList, 1, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.tgsPriceList, 1, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.dgvPricelist, 1, 6)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 12
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.12641!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.38375!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.577878!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(747, 450)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'tgsCustomerCardOffers
        '
        Me.tgsCustomerCardOffers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsCustomerCardOffers.Location = New System.Drawing.Point(375, 39)
        Me.tgsCustomerCardOffers.Name = "tgsCustomerCardOffers"
        Me.tgsCustomerCardOffers.OffFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsCustomerCardOffers.OffText = "Customer Offers Disabled"
        Me.tgsCustomerCardOffers.OnFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsCustomerCardOffers.OnText = "Customer Offers Enabled"
        Me.tgsCustomerCardOffers.Size = New System.Drawing.Size(369, 30)
        Me.tgsCustomerCardOffers.TabIndex = 6
        '
        'tgsUnit
        '
        Me.tgsUnit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsUnit.Location = New System.Drawing.Point(3, 255)
        Me.tgsUnit.Name = "tgsUnit"
        Me.tgsUnit.OffFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsUnit.OffText = "Unit Conversion Disabled"
        Me.tgsUnit.OnFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsUnit.OnText = "Unit Conversion Enabled"
        Me.tgsUnit.Size = New System.Drawing.Size(366, 30)
        Me.tgsUnit.TabIndex = 4
        '
        'tgsArea
        '
        Me.tgsArea.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsArea.Location = New System.Drawing.Point(3, 183)
        Me.tgsArea.Name = "tgsArea"
        Me.tgsArea.OffFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsArea.OffText = "Area Disabled"
        Me.tgsArea.OnFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsArea.OnText = "Area Enabled"
        Me.tgsArea.Size = New System.Drawing.Size(366, 30)
        Me.tgsArea.TabIndex = 3
        '
        'lblArea
        '
        Me.lblArea.AutoSize = True
        Me.lblArea.DisableRightButtonSwap = False
        Me.lblArea.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblArea.Location = New System.Drawing.Point(3, 146)
        Me.lblArea.Name = "lblArea"
        Me.lblArea.SecondaryText = Nothing
        Me.lblArea.Size = New System.Drawing.Size(366, 34)
        Me.lblArea.TabIndex = 8
        Me.lblArea.Text = "Area ( Defines area of customer or supplier) it can be used as Route"
        '
        'tgsSMS
        '
        Me.tgsSMS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsSMS.Location = New System.Drawing.Point(375, 111)
        Me.tgsSMS.Name = "tgsSMS"
        Me.tgsSMS.OffFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsSMS.OffText = "Messaging Disabled"
        Me.tgsSMS.OnFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsSMS.OnText = "Messaging Enabled"
        Me.tgsSMS.Size = New System.Drawing.Size(369, 30)
        Me.tgsSMS.TabIndex = 7
        '
        'lblSMS
        '
        Me.lblSMS.AutoSize = True
        Me.lblSMS.DisableRightButtonSwap = False
        Me.lblSMS.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSMS.Location = New System.Drawing.Point(375, 74)
        Me.lblSMS.Name = "lblSMS"
        Me.lblSMS.SecondaryText = Nothing
        Me.lblSMS.Size = New System.Drawing.Size(369, 34)
        Me.lblSMS.TabIndex = 5
        Me.lblSMS.Text = "Enable Messaging(Enables The Software To Send SMS Whatsapp Email)"
        '
        'lblCostCenter
        '
        Me.lblCostCenter.AutoSize = True
        Me.lblCostCenter.DisableRightButtonSwap = False
        Me.lblCostCenter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCostCenter.Location = New System.Drawing.Point(3, 2)
        Me.lblCostCenter.Name = "lblCostCenter"
        Me.lblCostCenter.SecondaryText = Nothing
        Me.lblCostCenter.Size = New System.Drawing.Size(366, 34)
        Me.lblCostCenter.TabIndex = 0
        Me.lblCostCenter.Text = "Cost Centre ( Option to seperate company stock and accounts . Cost centre can keep" &
    " branches seperately)"
        '
        'tgsCostCentre
        '
        Me.tgsCostCentre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsCostCentre.Location = New System.Drawing.Point(3, 39)
        Me.tgsCostCentre.Name = "tgsCostCentre"
        Me.tgsCostCentre.OffFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsCostCentre.OffText = "Cost Center Disabled"
        Me.tgsCostCentre.OnFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsCostCentre.OnText = "Cost Centre Enabled"
        Me.tgsCostCentre.Size = New System.Drawing.Size(366, 30)
        Me.tgsCostCentre.TabIndex = 1
        '
        'lblUnitConversion
        '
        Me.lblUnitConversion.AutoSize = True
        Me.lblUnitConversion.DisableRightButtonSwap = False
        Me.lblUnitConversion.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblUnitConversion.Location = New System.Drawing.Point(3, 218)
        Me.lblUnitConversion.Name = "lblUnitConversion"
        Me.lblUnitConversion.SecondaryText = Nothing
        Me.lblUnitConversion.Size = New System.Drawing.Size(366, 34)
        Me.lblUnitConversion.TabIndex = 12
        Me.lblUnitConversion.Text = "Unit Conversion ( Enable Unit to buy in Dozens and Sell in pieces)"
        '
        'cmbTaxAndDuties
        '
        Me.cmbTaxAndDuties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbTaxAndDuties.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaxAndDuties.FormattingEnabled = True
        Me.cmbTaxAndDuties.Items.AddRange(New Object() {"None", "VAT", "GST"})
        Me.cmbTaxAndDuties.Location = New System.Drawing.Point(3, 327)
        Me.cmbTaxAndDuties.Name = "cmbTaxAndDuties"
        Me.cmbTaxAndDuties.Size = New System.Drawing.Size(366, 25)
        Me.cmbTaxAndDuties.TabIndex = 5
        '
        'lblTaxAndDutiesSettings
        '
        Me.lblTaxAndDutiesSettings.AutoSize = True
        Me.lblTaxAndDutiesSettings.DisableRightButtonSwap = False
        Me.lblTaxAndDutiesSettings.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblTaxAndDutiesSettings.Location = New System.Drawing.Point(3, 307)
        Me.lblTaxAndDutiesSettings.Name = "lblTaxAndDutiesSettings"
        Me.lblTaxAndDutiesSettings.SecondaryText = Nothing
        Me.lblTaxAndDutiesSettings.Size = New System.Drawing.Size(366, 17)
        Me.lblTaxAndDutiesSettings.TabIndex = 16
        Me.lblTaxAndDutiesSettings.Text = "Tax Settings"
        '
        'lblCustomerCard
        '
        Me.lblCustomerCard.AutoSize = True
        Me.lblCustomerCard.DisableRightButtonSwap = False
        Me.lblCustomerCard.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCustomerCard.Location = New System.Drawing.Point(375, 19)
        Me.lblCustomerCard.Name = "lblCustomerCard"
        Me.lblCustomerCard.SecondaryText = Nothing
        Me.lblCustomerCard.Size = New System.Drawing.Size(369, 17)
        Me.lblCustomerCard.TabIndex = 17
        Me.lblCustomerCard.Text = "Customer Card and Offers"
        '
        'lblAgent
        '
        Me.lblAgent.AutoSize = True
        Me.lblAgent.DisableRightButtonSwap = False
        Me.lblAgent.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblAgent.Location = New System.Drawing.Point(3, 74)
        Me.lblAgent.Name = "lblAgent"
        Me.lblAgent.SecondaryText = Nothing
        Me.lblAgent.Size = New System.Drawing.Size(366, 34)
        Me.lblAgent.TabIndex = 13
        Me.lblAgent.Text = "Agent ( appears in transaction window to monitor the transactions done through a b" &
    "roker or agent)"
        '
        'tgsAgent
        '
        Me.tgsAgent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsAgent.Location = New System.Drawing.Point(3, 111)
        Me.tgsAgent.Name = "tgsAgent"
        Me.tgsAgent.OffFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsAgent.OffText = "Agent Disabled"
        Me.tgsAgent.OnFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsAgent.OnText = "Agent Enabled"
        Me.tgsAgent.Size = New System.Drawing.Size(366, 30)
        Me.tgsAgent.TabIndex = 9
        '
        'lblSerielNoTracking
        '
        Me.lblSerielNoTracking.AutoSize = True
        Me.lblSerielNoTracking.DisableRightButtonSwap = False
        Me.lblSerielNoTracking.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSerielNoTracking.Location = New System.Drawing.Point(3, 387)
        Me.lblSerielNoTracking.Name = "lblSerielNoTracking"
        Me.lblSerielNoTracking.SecondaryText = Nothing
        Me.lblSerielNoTracking.Size = New System.Drawing.Size(366, 17)
        Me.lblSerielNoTracking.TabIndex = 9
        Me.lblSerielNoTracking.Text = "Serial No tracking for items"
        Me.lblSerielNoTracking.Visible = False
        '
        'tgsSerialNotracking
        '
        Me.tgsSerialNotracking.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsSerialNotracking.Location = New System.Drawing.Point(3, 407)
        Me.tgsSerialNotracking.Name = "tgsSerialNotracking"
        Me.tgsSerialNotracking.OffFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsSerialNotracking.OffText = "Serial Number Disabled"
        Me.tgsSerialNotracking.OnFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsSerialNotracking.OnText = "Serial Number Enabled"
        Me.tgsSerialNotracking.Size = New System.Drawing.Size(366, 40)
        Me.tgsSerialNotracking.TabIndex = 8
        Me.tgsSerialNotracking.Visible = False
        '
        'lblPriceList
        '
        Me.lblPriceList.AutoSize = True
        Me.lblPriceList.DisableRightButtonSwap = False
        Me.lblPriceList.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblPriceList.Location = New System.Drawing.Point(375, 163)
        Me.lblPriceList.Name = "lblPriceList"
        Me.lblPriceList.SecondaryText = Nothing
        Me.lblPriceList.Size = New System.Drawing.Size(369, 17)
        Me.lblPriceList.TabIndex = 4
        Me.lblPriceList.Text = "Pricelist ( Enables Five different sales rate fields)"
        '
        'tgsPriceList
        '
        Me.tgsPriceList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsPriceList.Location = New System.Drawing.Point(375, 183)
        Me.tgsPriceList.Name = "tgsPriceList"
        Me.tgsPriceList.OffFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsPriceList.OffText = "Pricelist Disabled"
        Me.tgsPriceList.OnFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsPriceList.OnText = "Pricelist Enabled"
        Me.tgsPriceList.Size = New System.Drawing.Size(369, 30)
        Me.tgsPriceList.TabIndex = 2
        '
        'dgvPricelist
        '
        Me.dgvPricelist.AllowUserToAddRows = False
        Me.dgvPricelist.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPricelist.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPricelist.Location = New System.Drawing.Point(375, 219)
        Me.dgvPricelist.Name = "dgvPricelist"
        Me.TableLayoutPanel4.SetRowSpan(Me.dgvPricelist, 6)
        Me.dgvPricelist.RowTemplate.Height = 30
        Me.dgvPricelist.Size = New System.Drawing.Size(369, 228)
        Me.dgvPricelist.TabIndex = 18
        Me.dgvPricelist.Visible = False
        '
        'tbLanguage
        '
        Me.tbLanguage.Controls.Add(Me.TableLayoutPanel13)
        Me.tbLanguage.Location = New System.Drawing.Point(4, 26)
        Me.tbLanguage.Name = "tbLanguage"
        Me.tbLanguage.Size = New System.Drawing.Size(753, 456)
        Me.tbLanguage.TabIndex = 2
        Me.tbLanguage.Text = "Language"
        Me.tbLanguage.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.ColumnCount = 2
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel13.Controls.Add(Me.lblLanguage, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.txtLanguageTest, 0, 5)
        Me.TableLayoutPanel13.Controls.Add(Me.cmbLanguage, 0, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.lblLanguagetest, 0, 4)
        Me.TableLayoutPanel13.Controls.Add(Me.lblLanguageRightToleft, 1, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.tgsLanguageRightToleft, 1, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.btCReateLanguage, 1, 5)
        Me.TableLayoutPanel13.Controls.Add(Me.LabelDCS1, 0, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.cmbAlternateLanguage, 0, 3)
        Me.TableLayoutPanel13.Controls.Add(Me.LabelDCS4, 0, 6)
        Me.TableLayoutPanel13.Controls.Add(Me.cboFormatText, 0, 7)
        Me.TableLayoutPanel13.Controls.Add(Me.tgsUnicodeAutoConvert, 1, 3)
        Me.TableLayoutPanel13.Controls.Add(Me.LabelDCS17, 1, 2)
        Me.TableLayoutPanel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel13.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.RowCount = 9
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.0332!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.61826!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.61826!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.76763!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.69295!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.3527!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.614232!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.23596!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 185.0!))
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(753, 456)
        Me.TableLayoutPanel13.TabIndex = 9
        '
        'lblLanguage
        '
        Me.lblLanguage.AutoSize = True
        Me.lblLanguage.DisableRightButtonSwap = False
        Me.lblLanguage.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblLanguage.Location = New System.Drawing.Point(3, 15)
        Me.lblLanguage.Name = "lblLanguage"
        Me.lblLanguage.SecondaryText = Nothing
        Me.lblLanguage.Size = New System.Drawing.Size(370, 17)
        Me.lblLanguage.TabIndex = 0
        Me.lblLanguage.Text = "Select Language :"
        '
        'txtLanguageTest
        '
        Me.txtLanguageTest.BackColor = System.Drawing.SystemColors.Window
        Me.txtLanguageTest.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.TextAndNumbers
        Me.txtLanguageTest.DecimalPlaces = 0
        Me.txtLanguageTest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLanguageTest.FocusBackColor = System.Drawing.Color.White
        Me.txtLanguageTest.FocusForeColor = System.Drawing.Color.Black
        Me.txtLanguageTest.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtLanguageTest.ForeColor = System.Drawing.Color.Silver
        Me.txtLanguageTest.InlineText = Nothing
        Me.txtLanguageTest.IsNegativeAllowed = False
        Me.txtLanguageTest.Location = New System.Drawing.Point(3, 176)
        Me.txtLanguageTest.MaxLines = 0R
        Me.txtLanguageTest.MaxValue = 0R
        Me.txtLanguageTest.MinValue = 0R
        Me.txtLanguageTest.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtLanguageTest.Name = "txtLanguageTest"
        Me.txtLanguageTest.ShowSearchButton = False
        Me.txtLanguageTest.Size = New System.Drawing.Size(370, 25)
        Me.txtLanguageTest.SuppressNavigation = False
        Me.txtLanguageTest.TabIndex = 2
        Me.txtLanguageTest.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Sentence
        '
        'cmbLanguage
        '
        Me.cmbLanguage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLanguage.FocusBackColor = System.Drawing.Color.White
        Me.cmbLanguage.FocusForeColor = System.Drawing.Color.Black
        Me.cmbLanguage.FormattingEnabled = True
        Me.cmbLanguage.Items.AddRange(New Object() {"English", "Arabic", "Malayalam", "Chinese", "Tamil", "French", "Russian"})
        Me.cmbLanguage.Location = New System.Drawing.Point(3, 35)
        Me.cmbLanguage.Name = "cmbLanguage"
        Me.cmbLanguage.Size = New System.Drawing.Size(370, 25)
        Me.cmbLanguage.StrictItemSelect = False
        Me.cmbLanguage.SuppressNavigation = False
        Me.cmbLanguage.TabIndex = 1
        '
        'lblLanguagetest
        '
        Me.lblLanguagetest.AutoSize = True
        Me.lblLanguagetest.DisableRightButtonSwap = False
        Me.lblLanguagetest.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblLanguagetest.Location = New System.Drawing.Point(3, 156)
        Me.lblLanguagetest.Name = "lblLanguagetest"
        Me.lblLanguagetest.SecondaryText = Nothing
        Me.lblLanguagetest.Size = New System.Drawing.Size(370, 17)
        Me.lblLanguagetest.TabIndex = 10
        Me.lblLanguagetest.Text = "Type Here For Language Test:"
        '
        'lblLanguageRightToleft
        '
        Me.lblLanguageRightToleft.AutoSize = True
        Me.lblLanguageRightToleft.DisableRightButtonSwap = False
        Me.lblLanguageRightToleft.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblLanguageRightToleft.Location = New System.Drawing.Point(379, 15)
        Me.lblLanguageRightToleft.Name = "lblLanguageRightToleft"
        Me.lblLanguageRightToleft.SecondaryText = Nothing
        Me.lblLanguageRightToleft.Size = New System.Drawing.Size(371, 17)
        Me.lblLanguageRightToleft.TabIndex = 11
        Me.lblLanguageRightToleft.Text = "Text and Label Orientation For Right to Left (Arabic )"
        '
        'tgsLanguageRightToleft
        '
        Me.tgsLanguageRightToleft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsLanguageRightToleft.Location = New System.Drawing.Point(379, 35)
        Me.tgsLanguageRightToleft.Name = "tgsLanguageRightToleft"
        Me.tgsLanguageRightToleft.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsLanguageRightToleft.OffText = "Left to right Orientation"
        Me.tgsLanguageRightToleft.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsLanguageRightToleft.OnText = "Right to Left Orientation"
        Me.tgsLanguageRightToleft.Size = New System.Drawing.Size(371, 25)
        Me.tgsLanguageRightToleft.TabIndex = 3
        '
        'btCReateLanguage
        '
        Me.btCReateLanguage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btCReateLanguage.Location = New System.Drawing.Point(379, 176)
        Me.btCReateLanguage.Name = "btCReateLanguage"
        Me.btCReateLanguage.Size = New System.Drawing.Size(371, 35)
        Me.btCReateLanguage.TabIndex = 4
        Me.btCReateLanguage.Text = "Create Language File"
        Me.btCReateLanguage.UseVisualStyleBackColor = True
        '
        'LabelDCS1
        '
        Me.LabelDCS1.AutoSize = True
        Me.LabelDCS1.DisableRightButtonSwap = False
        Me.LabelDCS1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS1.Location = New System.Drawing.Point(3, 77)
        Me.LabelDCS1.Name = "LabelDCS1"
        Me.LabelDCS1.SecondaryText = Nothing
        Me.LabelDCS1.Size = New System.Drawing.Size(370, 17)
        Me.LabelDCS1.TabIndex = 12
        Me.LabelDCS1.Text = "Select Alternate Language"
        '
        'cmbAlternateLanguage
        '
        Me.cmbAlternateLanguage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbAlternateLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAlternateLanguage.FocusBackColor = System.Drawing.Color.White
        Me.cmbAlternateLanguage.FocusForeColor = System.Drawing.Color.Black
        Me.cmbAlternateLanguage.FormattingEnabled = True
        Me.cmbAlternateLanguage.Items.AddRange(New Object() {"English", "Arabic", "Malayalam", "Tamil", "Chinees"})
        Me.cmbAlternateLanguage.Location = New System.Drawing.Point(3, 97)
        Me.cmbAlternateLanguage.Name = "cmbAlternateLanguage"
        Me.cmbAlternateLanguage.Size = New System.Drawing.Size(370, 25)
        Me.cmbAlternateLanguage.StrictItemSelect = False
        Me.cmbAlternateLanguage.SuppressNavigation = False
        Me.cmbAlternateLanguage.TabIndex = 13
        '
        'LabelDCS4
        '
        Me.LabelDCS4.AutoSize = True
        Me.LabelDCS4.DisableRightButtonSwap = False
        Me.LabelDCS4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS4.Location = New System.Drawing.Point(3, 220)
        Me.LabelDCS4.Name = "LabelDCS4"
        Me.LabelDCS4.SecondaryText = Nothing
        Me.LabelDCS4.Size = New System.Drawing.Size(370, 17)
        Me.LabelDCS4.TabIndex = 14
        Me.LabelDCS4.Text = "Format Text"
        '
        'cboFormatText
        '
        Me.cboFormatText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboFormatText.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFormatText.FocusBackColor = System.Drawing.Color.White
        Me.cboFormatText.FocusForeColor = System.Drawing.Color.Black
        Me.cboFormatText.FormattingEnabled = True
        Me.cboFormatText.Items.AddRange(New Object() {"None", "Sentencecase", "UPPERCASE", "lowercase", "ProperCase"})
        Me.cboFormatText.Location = New System.Drawing.Point(3, 240)
        Me.cboFormatText.Name = "cboFormatText"
        Me.cboFormatText.Size = New System.Drawing.Size(370, 25)
        Me.cboFormatText.StrictItemSelect = False
        Me.cboFormatText.SuppressNavigation = False
        Me.cboFormatText.TabIndex = 15
        '
        'tgsUnicodeAutoConvert
        '
        Me.tgsUnicodeAutoConvert.Dock = System.Windows.Forms.DockStyle.Top
        Me.tgsUnicodeAutoConvert.Location = New System.Drawing.Point(379, 97)
        Me.tgsUnicodeAutoConvert.Name = "tgsUnicodeAutoConvert"
        Me.tgsUnicodeAutoConvert.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsUnicodeAutoConvert.OffText = "Manual Entry of Unicode"
        Me.tgsUnicodeAutoConvert.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsUnicodeAutoConvert.OnText = "Automatic Conversion using Google Translate"
        Me.tgsUnicodeAutoConvert.Size = New System.Drawing.Size(371, 25)
        Me.tgsUnicodeAutoConvert.TabIndex = 16
        '
        'LabelDCS17
        '
        Me.LabelDCS17.AutoSize = True
        Me.LabelDCS17.DisableRightButtonSwap = False
        Me.LabelDCS17.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS17.Location = New System.Drawing.Point(379, 77)
        Me.LabelDCS17.Name = "LabelDCS17"
        Me.LabelDCS17.SecondaryText = Nothing
        Me.LabelDCS17.Size = New System.Drawing.Size(371, 17)
        Me.LabelDCS17.TabIndex = 17
        Me.LabelDCS17.Text = "Auto Conversion of Unicode Field"
        '
        'tbCurrency
        '
        Me.tbCurrency.Controls.Add(Me.TableLayoutPanel8)
        Me.tbCurrency.Location = New System.Drawing.Point(4, 26)
        Me.tbCurrency.Name = "tbCurrency"
        Me.tbCurrency.Size = New System.Drawing.Size(753, 456)
        Me.tbCurrency.TabIndex = 3
        Me.tbCurrency.Text = "Currency"
        Me.tbCurrency.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel8.ColumnCount = 1
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.TableLayoutPanel9, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.TableLayoutPanel10, 0, 0)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 2
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 71.26949!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 28.73051!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(753, 456)
        Me.TableLayoutPanel8.TabIndex = 1
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 2
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.cmbCommaSeparated, 1, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.cmbQtyDecimalFormat, 0, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.lblDecimalSettings, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.lblQTYDecimalFormat, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.lblCommaSeperation, 1, 1)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(4, 327)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 3
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(745, 125)
        Me.TableLayoutPanel9.TabIndex = 1
        '
        'cmbCommaSeparated
        '
        Me.cmbCommaSeparated.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbCommaSeparated.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCommaSeparated.FocusBackColor = System.Drawing.Color.White
        Me.cmbCommaSeparated.FocusForeColor = System.Drawing.Color.Black
        Me.cmbCommaSeparated.FormattingEnabled = True
        Me.cmbCommaSeparated.Items.AddRange(New Object() {"None"})
        Me.cmbCommaSeparated.Location = New System.Drawing.Point(375, 85)
        Me.cmbCommaSeparated.Name = "cmbCommaSeparated"
        Me.cmbCommaSeparated.Size = New System.Drawing.Size(367, 25)
        Me.cmbCommaSeparated.StrictItemSelect = False
        Me.cmbCommaSeparated.SuppressNavigation = False
        Me.cmbCommaSeparated.TabIndex = 8
        '
        'cmbQtyDecimalFormat
        '
        Me.cmbQtyDecimalFormat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbQtyDecimalFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbQtyDecimalFormat.FocusBackColor = System.Drawing.Color.White
        Me.cmbQtyDecimalFormat.FocusForeColor = System.Drawing.Color.Black
        Me.cmbQtyDecimalFormat.FormattingEnabled = True
        Me.cmbQtyDecimalFormat.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6"})
        Me.cmbQtyDecimalFormat.Location = New System.Drawing.Point(3, 85)
        Me.cmbQtyDecimalFormat.Name = "cmbQtyDecimalFormat"
        Me.cmbQtyDecimalFormat.Size = New System.Drawing.Size(366, 25)
        Me.cmbQtyDecimalFormat.StrictItemSelect = False
        Me.cmbQtyDecimalFormat.SuppressNavigation = False
        Me.cmbQtyDecimalFormat.TabIndex = 4
        '
        'lblDecimalSettings
        '
        Me.lblDecimalSettings.AutoSize = True
        Me.lblDecimalSettings.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.TableLayoutPanel9.SetColumnSpan(Me.lblDecimalSettings, 2)
        Me.lblDecimalSettings.DisableRightButtonSwap = False
        Me.lblDecimalSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDecimalSettings.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDecimalSettings.Location = New System.Drawing.Point(3, 0)
        Me.lblDecimalSettings.Name = "lblDecimalSettings"
        Me.lblDecimalSettings.SecondaryText = Nothing
        Me.lblDecimalSettings.Size = New System.Drawing.Size(739, 41)
        Me.lblDecimalSettings.TabIndex = 3
        Me.lblDecimalSettings.Text = "Decimal Settings"
        '
        'lblQTYDecimalFormat
        '
        Me.lblQTYDecimalFormat.AutoSize = True
        Me.lblQTYDecimalFormat.DisableRightButtonSwap = False
        Me.lblQTYDecimalFormat.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblQTYDecimalFormat.Location = New System.Drawing.Point(3, 48)
        Me.lblQTYDecimalFormat.Name = "lblQTYDecimalFormat"
        Me.lblQTYDecimalFormat.SecondaryText = Nothing
        Me.lblQTYDecimalFormat.Size = New System.Drawing.Size(366, 34)
        Me.lblQTYDecimalFormat.TabIndex = 4
    End Sub

End Class
