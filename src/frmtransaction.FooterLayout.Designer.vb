Partial Class frmtransaction
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()

        '
        'cmbBillType
        '
        Me.cmbBillType.Size = New System.Drawing.Size(111, cRateinclusive)
        Me.cmbBillType.StrictItemSelect = True
        Me.cmbBillType.SuppressNavigation = False
        Me.cmbBillType.TabIndex = 12
        '
        'tlpStaff
        '
        Me.tlpStaff.ColumnCount = 1
        Me.tlpStaff.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpStaff.Controls.Add(Me.cmbStaff, 0, 1)
        Me.tlpStaff.Controls.Add(Me.lblStaff, 0, 0)
        Me.tlpStaff.Location = New System.Drawing.Point(686, 53)
        Me.tlpStaff.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpStaff.Name = "tlpStaff"
        Me.tlpStaff.RowCount = 2
        Me.tlpStaff.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpStaff.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpStaff.Size = New System.Drawing.Size(117, 47)
        Me.tlpStaff.TabIndex = 12
        Me.tlpStaff.TabStop = True
        Me.tlpStaff.Visible = False
        '
        'cmbStaff
        '
        Me.cmbStaff.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbStaff.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStaff.FocusBackColor = System.Drawing.Color.White
        Me.cmbStaff.FocusForeColor = System.Drawing.Color.Black
        Me.cmbStaff.FormattingEnabled = True
        Me.cmbStaff.Location = New System.Drawing.Point(3, cNetAmount)
        Me.cmbStaff.Name = "cmbStaff"
        Me.cmbStaff.Size = New System.Drawing.Size(111, cRateinclusive)
        Me.cmbStaff.StrictItemSelect = False
        Me.cmbStaff.SuppressNavigation = False
        Me.cmbStaff.TabIndex = 20
        '
        'lblStaff
        '
        Me.lblStaff.AutoSize = True
        Me.lblStaff.DisableRightButtonSwap = False
        Me.lblStaff.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblStaff.Location = New System.Drawing.Point(3, 3)
        Me.lblStaff.Name = "lblStaff"
        Me.lblStaff.SecondaryText = Nothing
        Me.lblStaff.Size = New System.Drawing.Size(111, 17)
        Me.lblStaff.TabIndex = 27
        Me.lblStaff.Text = "Staff"
        '
        'tlpEffectiveDate
        '
        Me.tlpEffectiveDate.ColumnCount = 1
        Me.tlpEffectiveDate.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpEffectiveDate.Controls.Add(Me.lblEffectivedate, 0, 0)
        Me.tlpEffectiveDate.Controls.Add(Me.DtpEffectiveDate, 0, 1)
        Me.tlpEffectiveDate.Location = New System.Drawing.Point(803, 53)
        Me.tlpEffectiveDate.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpEffectiveDate.Name = "tlpEffectiveDate"
        Me.tlpEffectiveDate.RowCount = 2
        Me.tlpEffectiveDate.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpEffectiveDate.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpEffectiveDate.Size = New System.Drawing.Size(117, 47)
        Me.tlpEffectiveDate.TabIndex = 13
        Me.tlpEffectiveDate.Visible = False
        '
        'lblEffectivedate
        '
        Me.lblEffectivedate.AutoSize = True
        Me.lblEffectivedate.DisableRightButtonSwap = False
        Me.lblEffectivedate.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblEffectivedate.Location = New System.Drawing.Point(3, 3)
        Me.lblEffectivedate.Name = "lblEffectivedate"
        Me.lblEffectivedate.SecondaryText = Nothing
        Me.lblEffectivedate.Size = New System.Drawing.Size(111, 17)
        Me.lblEffectivedate.TabIndex = 19
        Me.lblEffectivedate.Text = "Effective date"
        '
        'DtpEffectiveDate
        '
        Me.DtpEffectiveDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DtpEffectiveDate.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.DtpEffectiveDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpEffectiveDate.Location = New System.Drawing.Point(3, cCGST)
        Me.DtpEffectiveDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DtpEffectiveDate.Name = "DtpEffectiveDate"
        Me.DtpEffectiveDate.Size = New System.Drawing.Size(111, cRateinclusive)
        Me.DtpEffectiveDate.TabIndex = 20
        '
        'tlpRefNo
        '
        Me.tlpRefNo.ColumnCount = 1
        Me.tlpRefNo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpRefNo.Controls.Add(Me.LabelDCS5, 0, 0)
        Me.tlpRefNo.Controls.Add(Me.txtRefNo, 0, 1)
        Me.tlpRefNo.Location = New System.Drawing.Point(0, 100)
        Me.tlpRefNo.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpRefNo.Name = "tlpRefNo"
        Me.tlpRefNo.RowCount = 2
        Me.tlpRefNo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpRefNo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpRefNo.Size = New System.Drawing.Size(117, 48)
        Me.tlpRefNo.TabIndex = 14
        Me.tlpRefNo.TabStop = True
        '
        'LabelDCS5
        '
        Me.LabelDCS5.AutoSize = True
        Me.LabelDCS5.DisableRightButtonSwap = False
        Me.LabelDCS5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS5.Location = New System.Drawing.Point(3, 3)
        Me.LabelDCS5.Name = "LabelDCS5"
        Me.LabelDCS5.SecondaryText = Nothing
        Me.LabelDCS5.Size = New System.Drawing.Size(111, 17)
        Me.LabelDCS5.TabIndex = 31
        Me.LabelDCS5.Text = "Reference No"
        '
        'txtRefNo
        '
        Me.txtRefNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.NormalText
        Me.txtRefNo.DecimalPlaces = 0
        Me.txtRefNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRefNo.FocusBackColor = System.Drawing.Color.White
        Me.txtRefNo.FocusForeColor = System.Drawing.Color.Black
        Me.txtRefNo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic)
        Me.txtRefNo.ForeColor = System.Drawing.Color.Silver
        Me.txtRefNo.InlineText = Nothing
        Me.txtRefNo.IsNegativeAllowed = False
        Me.txtRefNo.Location = New System.Drawing.Point(3, cNetAmount)
        Me.txtRefNo.MaxLength = 50
        Me.txtRefNo.MaxLines = 0R
        Me.txtRefNo.MaxValue = 0R
        Me.txtRefNo.MinValue = 0R
        Me.txtRefNo.MyFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRefNo.Name = "txtRefNo"
        Me.txtRefNo.ShowSearchButton = False
        Me.txtRefNo.Size = New System.Drawing.Size(111, cNetAmount)
        Me.txtRefNo.SuppressNavigation = False
        Me.txtRefNo.TabIndex = 18
        Me.txtRefNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'tlpTime
        '
        Me.tlpTime.ColumnCount = 1
        Me.tlpTime.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTime.Controls.Add(Me.Label11, 0, 0)
        Me.tlpTime.Controls.Add(Me.dtpVchTime, 0, 1)
        Me.tlpTime.Location = New System.Drawing.Point(117, 100)
        Me.tlpTime.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpTime.Name = "tlpTime"
        Me.tlpTime.RowCount = 2
        Me.tlpTime.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpTime.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpTime.Size = New System.Drawing.Size(117, 48)
        Me.tlpTime.TabIndex = 15
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.DisableRightButtonSwap = False
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label11.Location = New System.Drawing.Point(3, 3)
        Me.Label11.Name = "Label11"
        Me.Label11.SecondaryText = Nothing
        Me.Label11.Size = New System.Drawing.Size(111, 17)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Time"
        '
        'dtpVchTime
        '
        Me.dtpVchTime.CustomFormat = "hh:mm:ss tt"
        Me.dtpVchTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpVchTime.FocusBackColor = System.Drawing.Color.White
        Me.dtpVchTime.FocusForeColor = System.Drawing.Color.Black
        Me.dtpVchTime.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpVchTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpVchTime.Location = New System.Drawing.Point(3, cNetAmount)
        Me.dtpVchTime.Name = "dtpVchTime"
        Me.dtpVchTime.ShowUpDown = True
        Me.dtpVchTime.Size = New System.Drawing.Size(111, cNetAmount)
        Me.dtpVchTime.TabIndex = 19
        Me.dtpVchTime.Value = New Date(2017, 2, 2, 0, 0, 0, 0)
        Me.dtpVchTime.ValueFormatted = New Date(2017, 2, 2, 0, 0, 0, 0)
        '
        'tlpStateCode
        '
        Me.tlpStateCode.ColumnCount = 1
        Me.tlpStateCode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpStateCode.Controls.Add(Me.cmbStateCode, 0, 1)
        Me.tlpStateCode.Controls.Add(Me.LBLsTATE, 0, 0)
        Me.tlpStateCode.Location = New System.Drawing.Point(234, 100)
        Me.tlpStateCode.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpStateCode.Name = "tlpStateCode"
        Me.tlpStateCode.RowCount = 2
        Me.tlpStateCode.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpStateCode.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpStateCode.Size = New System.Drawing.Size(117, 48)
        Me.tlpStateCode.TabIndex = 16
        '
        'cmbStateCode
        '
        Me.cmbStateCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbStateCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStateCode.FocusBackColor = System.Drawing.Color.White
        Me.cmbStateCode.FocusForeColor = System.Drawing.Color.Black
        Me.cmbStateCode.FormattingEnabled = True
        Me.cmbStateCode.Location = New System.Drawing.Point(3, cCGST)
        Me.cmbStateCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbStateCode.Name = "cmbStateCode"
        Me.cmbStateCode.Size = New System.Drawing.Size(111, cRateinclusive)
        Me.cmbStateCode.StrictItemSelect = False
        Me.cmbStateCode.SuppressNavigation = False
        Me.cmbStateCode.TabIndex = 6
        '
        'LBLsTATE
        '
        Me.LBLsTATE.AutoSize = True
        Me.LBLsTATE.DisableRightButtonSwap = False
        Me.LBLsTATE.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LBLsTATE.Location = New System.Drawing.Point(3, 3)
        Me.LBLsTATE.Name = "LBLsTATE"
        Me.LBLsTATE.SecondaryText = Nothing
        Me.LBLsTATE.Size = New System.Drawing.Size(111, 17)
        Me.LBLsTATE.TabIndex = 5
        Me.LBLsTATE.Text = "State Code"
        '
        'tlpEmail
        '
        Me.tlpEmail.ColumnCount = 1
        Me.tlpEmail.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpEmail.Controls.Add(Me.txtEmail, 0, 1)
        Me.tlpEmail.Controls.Add(Me.lblEmail, 0, 0)
        Me.tlpEmail.Location = New System.Drawing.Point(351, 100)
        Me.tlpEmail.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpEmail.Name = "tlpEmail"
        Me.tlpEmail.RowCount = 2
        Me.tlpEmail.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpEmail.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpEmail.Size = New System.Drawing.Size(117, 47)
        Me.tlpEmail.TabIndex = 17
        '
        'txtEmail
        '
        Me.txtEmail.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.EmailID
        Me.txtEmail.DecimalPlaces = 0
        Me.txtEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtEmail.FocusBackColor = System.Drawing.Color.White
        Me.txtEmail.FocusForeColor = System.Drawing.Color.Black
        Me.txtEmail.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtEmail.ForeColor = System.Drawing.Color.Silver
        Me.txtEmail.InlineText = "Email Address"
        Me.txtEmail.IsNegativeAllowed = False
        Me.txtEmail.Location = New System.Drawing.Point(3, cCGST)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtEmail.MaxLength = 90
        Me.txtEmail.MaxLines = 0R
        Me.txtEmail.MaxValue = 0R
        Me.txtEmail.MinValue = 0R
        Me.txtEmail.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.ShowSearchButton = False
        Me.txtEmail.Size = New System.Drawing.Size(111, cRateinclusive)
        Me.txtEmail.SuppressNavigation = False
        Me.txtEmail.TabIndex = 8
        Me.txtEmail.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.DisableRightButtonSwap = False
        Me.lblEmail.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblEmail.Location = New System.Drawing.Point(0, 3)
        Me.lblEmail.Margin = New System.Windows.Forms.Padding(0)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.SecondaryText = Nothing
        Me.lblEmail.Size = New System.Drawing.Size(117, 17)
        Me.lblEmail.TabIndex = 7
        Me.lblEmail.Text = "Email"
        '
        'tlpDestCostCentre
        '
        Me.tlpDestCostCentre.ColumnCount = 1
        Me.tlpDestCostCentre.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpDestCostCentre.Controls.Add(Me.lblDestCostCentre, 0, 0)
        Me.tlpDestCostCentre.Controls.Add(Me.cboDestCostCentre, 0, 1)
        Me.tlpDestCostCentre.Location = New System.Drawing.Point(468, 100)
        Me.tlpDestCostCentre.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpDestCostCentre.Name = "tlpDestCostCentre"
        Me.tlpDestCostCentre.RowCount = 2
        Me.tlpDestCostCentre.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpDestCostCentre.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpDestCostCentre.Size = New System.Drawing.Size(117, 47)
        Me.tlpDestCostCentre.TabIndex = 18
        '
        'lblDestCostCentre
        '
        Me.lblDestCostCentre.AutoSize = True
        Me.lblDestCostCentre.DisableRightButtonSwap = False
        Me.lblDestCostCentre.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblDestCostCentre.Location = New System.Drawing.Point(3, 0)
        Me.lblDestCostCentre.Name = "lblDestCostCentre"
        Me.lblDestCostCentre.SecondaryText = Nothing
        Me.lblDestCostCentre.Size = New System.Drawing.Size(111, cIGST)
        Me.lblDestCostCentre.TabIndex = 1
        Me.lblDestCostCentre.Text = "Destination Cost Centre"
        '
        'cboDestCostCentre
        '
        Me.cboDestCostCentre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboDestCostCentre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDestCostCentre.FocusBackColor = System.Drawing.Color.White
        Me.cboDestCostCentre.FocusForeColor = System.Drawing.Color.Black
        Me.cboDestCostCentre.FormattingEnabled = True
        Me.cboDestCostCentre.Location = New System.Drawing.Point(3, cNetAmount)
        Me.cboDestCostCentre.Name = "cboDestCostCentre"
        Me.cboDestCostCentre.Size = New System.Drawing.Size(111, cRateinclusive)
        Me.cboDestCostCentre.StrictItemSelect = False
        Me.cboDestCostCentre.SuppressNavigation = False
        Me.cboDestCostCentre.TabIndex = 22
        '
        'tlpCustomerPoints
        '
        Me.tlpCustomerPoints.ColumnCount = 1
        Me.tlpCustomerPoints.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCustomerPoints.Controls.Add(Me.lblCustomerPoints, 0, 0)
        Me.tlpCustomerPoints.Location = New System.Drawing.Point(585, 100)
        Me.tlpCustomerPoints.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpCustomerPoints.Name = "tlpCustomerPoints"
        Me.tlpCustomerPoints.RowCount = 2
        Me.tlpCustomerPoints.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpCustomerPoints.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpCustomerPoints.Size = New System.Drawing.Size(117, 47)
        Me.tlpCustomerPoints.TabIndex = 19
        '
        'lblCustomerPoints
        '
        Me.lblCustomerPoints.AutoSize = True
        Me.lblCustomerPoints.DisableRightButtonSwap = False
        Me.lblCustomerPoints.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCustomerPoints.Location = New System.Drawing.Point(3, 3)
        Me.lblCustomerPoints.Name = "lblCustomerPoints"
        Me.lblCustomerPoints.SecondaryText = Nothing
        Me.lblCustomerPoints.Size = New System.Drawing.Size(111, 17)
        Me.lblCustomerPoints.TabIndex = 99
        Me.lblCustomerPoints.Text = "CustomerPoints"
        '
        'tlpPartyname
        '
        Me.tlpPartyname.ColumnCount = 1
        Me.tlpPartyname.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPartyname.Controls.Add(Me.txtpartyName, 0, 1)
        Me.tlpPartyname.Controls.Add(Me.LabelDCS19, 0, 0)
        Me.tlpPartyname.Location = New System.Drawing.Point(702, 100)
        Me.tlpPartyname.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpPartyname.Name = "tlpPartyname"
        Me.tlpPartyname.RowCount = 2
        Me.tlpPartyname.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpPartyname.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpPartyname.Size = New System.Drawing.Size(147, 47)
        Me.tlpPartyname.TabIndex = 20
        Me.tlpPartyname.Visible = False
        '
        'txtpartyName
        '
        Me.txtpartyName.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.NormalText
        Me.txtpartyName.DecimalPlaces = 0
        Me.txtpartyName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpartyName.FocusBackColor = System.Drawing.Color.White
        Me.txtpartyName.FocusForeColor = System.Drawing.Color.Black
        Me.txtpartyName.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic)
        Me.txtpartyName.ForeColor = System.Drawing.Color.Silver
        Me.txtpartyName.InlineText = "Enter Party Name"
        Me.txtpartyName.IsNegativeAllowed = False
        Me.txtpartyName.Location = New System.Drawing.Point(3, cNetAmount)
        Me.txtpartyName.MaxLength = 150
        Me.txtpartyName.MaxLines = 0R
        Me.txtpartyName.MaxValue = 0R
        Me.txtpartyName.MinValue = 0R
        Me.txtpartyName.MyFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpartyName.Name = "txtpartyName"
        Me.txtpartyName.ShowSearchButton = False
        Me.txtpartyName.Size = New System.Drawing.Size(141, cNetAmount)
        Me.txtpartyName.SuppressNavigation = False
        Me.txtpartyName.TabIndex = 2
        Me.txtpartyName.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'LabelDCS19
        '
        Me.LabelDCS19.AutoSize = True
        Me.LabelDCS19.DisableRightButtonSwap = False
        Me.LabelDCS19.Location = New System.Drawing.Point(3, 0)
        Me.LabelDCS19.Name = "LabelDCS19"
        Me.LabelDCS19.SecondaryText = Nothing
        Me.LabelDCS19.Size = New System.Drawing.Size(73, 17)
        Me.LabelDCS19.TabIndex = 3
        Me.LabelDCS19.Text = "PartyNAme"
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.tlpNarration)
        Me.FlowLayoutPanel2.Controls.Add(Me.tlpDiscountPer)
        Me.FlowLayoutPanel2.Controls.Add(Me.tlpDiscAmt)
        Me.FlowLayoutPanel2.Controls.Add(Me.tlpRoundOff)
        Me.FlowLayoutPanel2.Controls.Add(Me.tlpOtherExpense)
        Me.FlowLayoutPanel2.Controls.Add(Me.tlpCashDiscount)
        Me.FlowLayoutPanel2.Controls.Add(Me.tlpGiftVoucher)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(0, 518)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(787, 48)
        Me.FlowLayoutPanel2.TabIndex = 98
        '
        'tlpNarration
        '
        Me.tlpNarration.ColumnCount = 1
        Me.tlpNarration.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpNarration.Controls.Add(Me.txtNarration, 0, 1)
        Me.tlpNarration.Controls.Add(Me.lblNarration, 0, 0)
        Me.tlpNarration.Location = New System.Drawing.Point(0, 0)
        Me.tlpNarration.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpNarration.Name = "tlpNarration"
        Me.tlpNarration.RowCount = 2
        Me.tlpNarration.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.42553!))
        Me.tlpNarration.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 59.57447!))
        Me.tlpNarration.Size = New System.Drawing.Size(120, 47)
        Me.tlpNarration.TabIndex = 0
        '
        'txtNarration
        '
        Me.txtNarration.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.NormalText
        Me.txtNarration.DecimalPlaces = 0
        Me.txtNarration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNarration.FocusBackColor = System.Drawing.Color.White
        Me.txtNarration.FocusForeColor = System.Drawing.Color.Black
        Me.txtNarration.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtNarration.ForeColor = System.Drawing.Color.Silver
        Me.txtNarration.InlineText = "User Narration"
        Me.txtNarration.IsNegativeAllowed = False
        Me.txtNarration.Location = New System.Drawing.Point(3, cIGST)
        Me.txtNarration.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtNarration.MaxLength = 500
        Me.txtNarration.MaxLines = 0R
        Me.txtNarration.MaxValue = 0R
        Me.txtNarration.MinValue = 0R
        Me.txtNarration.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtNarration.Name = "txtNarration"
        Me.txtNarration.ShowSearchButton = False
        Me.txtNarration.Size = New System.Drawing.Size(114, cRateinclusive)
        Me.txtNarration.SuppressNavigation = False
        Me.txtNarration.TabIndex = 31
        Me.txtNarration.Text = " "
        Me.txtNarration.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'lblNarration
        '
        Me.lblNarration.AutoSize = True
        Me.lblNarration.DisableRightButtonSwap = False
        Me.lblNarration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNarration.Location = New System.Drawing.Point(3, 0)
        Me.lblNarration.Name = "lblNarration"
        Me.lblNarration.SecondaryText = Nothing
        Me.lblNarration.Size = New System.Drawing.Size(114, 18)
        Me.lblNarration.TabIndex = 0
        Me.lblNarration.Text = "Narration:"
        '
        'tlpDiscountPer
        '
        Me.tlpDiscountPer.ColumnCount = 1
        Me.tlpDiscountPer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpDiscountPer.Controls.Add(Me.lblDiscountPer, 0, 0)
        Me.tlpDiscountPer.Controls.Add(Me.txtDiscper, 0, 1)
        Me.tlpDiscountPer.Location = New System.Drawing.Point(120, 0)
        Me.tlpDiscountPer.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpDiscountPer.Name = "tlpDiscountPer"
        Me.tlpDiscountPer.RowCount = 2
        Me.tlpDiscountPer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.42553!))
        Me.tlpDiscountPer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 59.57447!))
        Me.tlpDiscountPer.Size = New System.Drawing.Size(108, 47)
        Me.tlpDiscountPer.TabIndex = 1
        '
        'lblDiscountPer
        '
        Me.lblDiscountPer.AutoSize = True
        Me.lblDiscountPer.DisableRightButtonSwap = False
        Me.lblDiscountPer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDiscountPer.Location = New System.Drawing.Point(3, 0)
        Me.lblDiscountPer.Name = "lblDiscountPer"
        Me.lblDiscountPer.SecondaryText = Nothing
        Me.lblDiscountPer.Size = New System.Drawing.Size(102, 18)
        Me.lblDiscountPer.TabIndex = 32
        Me.lblDiscountPer.Text = "Discount %"
        '
        'txtDiscper
        '
        Me.txtDiscper.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtDiscper.DecimalPlaces = 4
        Me.txtDiscper.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDiscper.FocusBackColor = System.Drawing.Color.White
        Me.txtDiscper.FocusForeColor = System.Drawing.Color.Black
        Me.txtDiscper.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtDiscper.ForeColor = System.Drawing.Color.Silver
        Me.txtDiscper.InlineText = "Inv Disc Percentage"
        Me.txtDiscper.IsNegativeAllowed = False
        Me.txtDiscper.Location = New System.Drawing.Point(3, cIGST)
        Me.txtDiscper.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtDiscper.MaxLength = 15
        Me.txtDiscper.MaxLines = 0R
        Me.txtDiscper.MaxValue = 100R
        Me.txtDiscper.MinValue = 0R
        Me.txtDiscper.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtDiscper.Name = "txtDiscper"
        Me.txtDiscper.ShowSearchButton = False
        Me.txtDiscper.Size = New System.Drawing.Size(102, cRateinclusive)
        Me.txtDiscper.SuppressNavigation = False
        Me.txtDiscper.TabIndex = 33
        Me.txtDiscper.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDiscper.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'tlpDiscAmt
        '
        Me.tlpDiscAmt.ColumnCount = 1
        Me.tlpDiscAmt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpDiscAmt.Controls.Add(Me.lblDiscountAmount, 0, 0)
        Me.tlpDiscAmt.Controls.Add(Me.txtDiscAmount, 0, 1)
        Me.tlpDiscAmt.Location = New System.Drawing.Point(228, 0)
        Me.tlpDiscAmt.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpDiscAmt.Name = "tlpDiscAmt"
        Me.tlpDiscAmt.RowCount = 2
        Me.tlpDiscAmt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.42553!))
        Me.tlpDiscAmt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 59.57447!))
        Me.tlpDiscAmt.Size = New System.Drawing.Size(100, 47)
        Me.tlpDiscAmt.TabIndex = 2
        '
        'lblDiscountAmount
        '
        Me.lblDiscountAmount.AutoSize = True
        Me.lblDiscountAmount.DisableRightButtonSwap = False
        Me.lblDiscountAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDiscountAmount.Location = New System.Drawing.Point(3, 0)
        Me.lblDiscountAmount.Name = "lblDiscountAmount"
        Me.lblDiscountAmount.SecondaryText = Nothing
        Me.lblDiscountAmount.Size = New System.Drawing.Size(94, 18)
        Me.lblDiscountAmount.TabIndex = 34
        Me.lblDiscountAmount.Text = "Discount Amount"
        '
        'txtDiscAmount
        '
        Me.txtDiscAmount.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtDiscAmount.DecimalPlaces = 4
        Me.txtDiscAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDiscAmount.FocusBackColor = System.Drawing.Color.White
        Me.txtDiscAmount.FocusForeColor = System.Drawing.Color.Black
        Me.txtDiscAmount.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtDiscAmount.ForeColor = System.Drawing.Color.Silver
        Me.txtDiscAmount.InlineText = "InvDiscAmount"
        Me.txtDiscAmount.IsNegativeAllowed = False
        Me.txtDiscAmount.Location = New System.Drawing.Point(3, cIGST)
        Me.txtDiscAmount.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtDiscAmount.MaxLength = 15
        Me.txtDiscAmount.MaxLines = 0R
        Me.txtDiscAmount.MaxValue = 0R
        Me.txtDiscAmount.MinValue = 0R
        Me.txtDiscAmount.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtDiscAmount.Name = "txtDiscAmount"
        Me.txtDiscAmount.ShowSearchButton = False
        Me.txtDiscAmount.Size = New System.Drawing.Size(94, cRateinclusive)
        Me.txtDiscAmount.SuppressNavigation = False
        Me.txtDiscAmount.TabIndex = 35
        Me.txtDiscAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDiscAmount.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'tlpRoundOff
        '
        Me.tlpRoundOff.ColumnCount = 1
        Me.tlpRoundOff.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpRoundOff.Controls.Add(Me.lblRoundOff, 0, 0)
        Me.tlpRoundOff.Controls.Add(Me.txtRoundOff, 0, 1)
        Me.tlpRoundOff.Location = New System.Drawing.Point(328, 0)
        Me.tlpRoundOff.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpRoundOff.Name = "tlpRoundOff"
        Me.tlpRoundOff.RowCount = 2
        Me.tlpRoundOff.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.42553!))
        Me.tlpRoundOff.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 59.57447!))
        Me.tlpRoundOff.Size = New System.Drawing.Size(106, 47)
        Me.tlpRoundOff.TabIndex = 3
        '
        'lblRoundOff
        '
        Me.lblRoundOff.AutoSize = True
        Me.lblRoundOff.DisableRightButtonSwap = False
        Me.lblRoundOff.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRoundOff.Location = New System.Drawing.Point(3, 0)
        Me.lblRoundOff.Name = "lblRoundOff"
        Me.lblRoundOff.SecondaryText = Nothing
        Me.lblRoundOff.Size = New System.Drawing.Size(100, 18)
        Me.lblRoundOff.TabIndex = 36
        Me.lblRoundOff.Text = "RoundOff"
        '
        'txtRoundOff
        '
        Me.txtRoundOff.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtRoundOff.DecimalPlaces = 4
        Me.txtRoundOff.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRoundOff.FocusBackColor = System.Drawing.Color.White
        Me.txtRoundOff.FocusForeColor = System.Drawing.Color.Black
        Me.txtRoundOff.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtRoundOff.ForeColor = System.Drawing.Color.Silver
        Me.txtRoundOff.InlineText = "RoundOff"
        Me.txtRoundOff.IsNegativeAllowed = True
        Me.txtRoundOff.Location = New System.Drawing.Point(3, cIGST)
        Me.txtRoundOff.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtRoundOff.MaxLength = 15
        Me.txtRoundOff.MaxLines = 0R
        Me.txtRoundOff.MaxValue = 0R
        Me.txtRoundOff.MinValue = 0R
        Me.txtRoundOff.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtRoundOff.Name = "txtRoundOff"
        Me.txtRoundOff.ShowSearchButton = False
        Me.txtRoundOff.Size = New System.Drawing.Size(100, cRateinclusive)
        Me.txtRoundOff.SuppressNavigation = False
        Me.txtRoundOff.TabIndex = 37
        Me.txtRoundOff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRoundOff.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'tlpOtherExpense
        '
        Me.tlpOtherExpense.ColumnCount = 1
        Me.tlpOtherExpense.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpOtherExpense.Controls.Add(Me.lblOtherexpense, 0, 0)
        Me.tlpOtherExpense.Controls.Add(Me.txtOtherExpense, 0, 1)
        Me.tlpOtherExpense.Location = New System.Drawing.Point(434, 0)
        Me.tlpOtherExpense.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpOtherExpense.Name = "tlpOtherExpense"
        Me.tlpOtherExpense.RowCount = 2
        Me.tlpOtherExpense.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.42553!))
        Me.tlpOtherExpense.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 59.57447!))
        Me.tlpOtherExpense.Size = New System.Drawing.Size(130, 47)
        Me.tlpOtherExpense.TabIndex = 4
        '
        'lblOtherexpense
        '
        Me.lblOtherexpense.AutoSize = True
        Me.lblOtherexpense.DisableRightButtonSwap = False
        Me.lblOtherexpense.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOtherexpense.Location = New System.Drawing.Point(3, 0)
        Me.lblOtherexpense.Name = "lblOtherexpense"
        Me.lblOtherexpense.SecondaryText = Nothing
        Me.lblOtherexpense.Size = New System.Drawing.Size(124, 18)
        Me.lblOtherexpense.TabIndex = 38
        Me.lblOtherexpense.Text = "Other Expense"
        '
        'txtOtherExpense
        '
        Me.txtOtherExpense.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtOtherExpense.DecimalPlaces = 4
        Me.txtOtherExpense.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOtherExpense.FocusBackColor = System.Drawing.Color.White
        Me.txtOtherExpense.FocusForeColor = System.Drawing.Color.Black
        Me.txtOtherExpense.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtOtherExpense.ForeColor = System.Drawing.Color.Silver
        Me.txtOtherExpense.InlineText = "Other Expense"
        Me.txtOtherExpense.IsNegativeAllowed = False
        Me.txtOtherExpense.Location = New System.Drawing.Point(3, cIGST)
        Me.txtOtherExpense.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtOtherExpense.MaxLength = 15
        Me.txtOtherExpense.MaxLines = 0R
        Me.txtOtherExpense.MaxValue = 0R
        Me.txtOtherExpense.MinValue = 0R
        Me.txtOtherExpense.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtOtherExpense.Name = "txtOtherExpense"
        Me.txtOtherExpense.ShowSearchButton = False
        Me.txtOtherExpense.Size = New System.Drawing.Size(124, cRateinclusive)
        Me.txtOtherExpense.SuppressNavigation = False
        Me.txtOtherExpense.TabIndex = 38
        Me.txtOtherExpense.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtOtherExpense.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'tlpCashDiscount
        '
        Me.tlpCashDiscount.ColumnCount = 1
        Me.tlpCashDiscount.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpCashDiscount.Controls.Add(Me.txtCashDiscount, 0, 1)
        Me.tlpCashDiscount.Controls.Add(Me.lblcashDiscount, 0, 0)
        Me.tlpCashDiscount.Location = New System.Drawing.Point(564, 0)
        Me.tlpCashDiscount.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpCashDiscount.Name = "tlpCashDiscount"
        Me.tlpCashDiscount.RowCount = 2
        Me.tlpCashDiscount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.42553!))
        Me.tlpCashDiscount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 59.57447!))
        Me.tlpCashDiscount.Size = New System.Drawing.Size(117, 47)
        Me.tlpCashDiscount.TabIndex = 5
        '
        'txtCashDiscount
        '
        Me.txtCashDiscount.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtCashDiscount.DecimalPlaces = 4
        Me.txtCashDiscount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCashDiscount.FocusBackColor = System.Drawing.Color.White
        Me.txtCashDiscount.FocusForeColor = System.Drawing.Color.Black
        Me.txtCashDiscount.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtCashDiscount.ForeColor = System.Drawing.Color.Silver
        Me.txtCashDiscount.InlineText = "Cash Discount"
        Me.txtCashDiscount.IsNegativeAllowed = False
        Me.txtCashDiscount.Location = New System.Drawing.Point(3, cSGST)
        Me.txtCashDiscount.MaxLength = 15
        Me.txtCashDiscount.MaxLines = 0R
        Me.txtCashDiscount.MaxValue = 0R
        Me.txtCashDiscount.MinValue = 0R
        Me.txtCashDiscount.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtCashDiscount.Name = "txtCashDiscount"
        Me.txtCashDiscount.ShowSearchButton = False
        Me.txtCashDiscount.Size = New System.Drawing.Size(111, cRateinclusive)
        Me.txtCashDiscount.SuppressNavigation = False
        Me.txtCashDiscount.TabIndex = 41
        Me.txtCashDiscount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCashDiscount.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'lblcashDiscount
        '
        Me.lblcashDiscount.AutoSize = True
        Me.lblcashDiscount.DisableRightButtonSwap = False
        Me.lblcashDiscount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcashDiscount.Location = New System.Drawing.Point(3, 0)
        Me.lblcashDiscount.Name = "lblcashDiscount"
        Me.lblcashDiscount.SecondaryText = Nothing
        Me.lblcashDiscount.Size = New System.Drawing.Size(111, 18)
        Me.lblcashDiscount.TabIndex = 40
        Me.lblcashDiscount.Text = "Cash Discount"
        '
        'tlpGiftVoucher
        '
        Me.tlpGiftVoucher.ColumnCount = 1
        Me.tlpGiftVoucher.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpGiftVoucher.Controls.Add(Me.txtGiftVoucherNo, 0, 0)
        Me.tlpGiftVoucher.Controls.Add(Me.txtGvDiscount, 0, 1)
        Me.tlpGiftVoucher.Location = New System.Drawing.Point(3, 50)
        Me.tlpGiftVoucher.Name = "tlpGiftVoucher"
        Me.tlpGiftVoucher.RowCount = 2
        Me.tlpGiftVoucher.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlpGiftVoucher.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.tlpGiftVoucher.Size = New System.Drawing.Size(108, 52)
        Me.tlpGiftVoucher.TabIndex = 7
        '
        'txtGiftVoucherNo
        '
        Me.txtGiftVoucherNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.NormalText
        Me.txtGiftVoucherNo.DecimalPlaces = 0
        Me.txtGiftVoucherNo.FocusBackColor = System.Drawing.Color.White
        Me.txtGiftVoucherNo.FocusForeColor = System.Drawing.Color.Black
        Me.txtGiftVoucherNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtGiftVoucherNo.ForeColor = System.Drawing.Color.Silver
        Me.txtGiftVoucherNo.InlineText = "Gift Voucher No"
        Me.txtGiftVoucherNo.IsNegativeAllowed = False
        Me.txtGiftVoucherNo.Location = New System.Drawing.Point(3, 3)
        Me.txtGiftVoucherNo.MaxLines = 0R
        Me.txtGiftVoucherNo.MaxValue = 0R
        Me.txtGiftVoucherNo.MinValue = 0R
        Me.txtGiftVoucherNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtGiftVoucherNo.Name = "txtGiftVoucherNo"
        Me.txtGiftVoucherNo.ShowSearchButton = False
        Me.txtGiftVoucherNo.Size = New System.Drawing.Size(102, cRateinclusive)
        Me.txtGiftVoucherNo.SuppressNavigation = False
        Me.txtGiftVoucherNo.TabIndex = 2
        Me.txtGiftVoucherNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'txtGvDiscount
        '
        Me.txtGvDiscount.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtGvDiscount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGvDiscount.DisableRightButtonSwap = False
        Me.txtGvDiscount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtGvDiscount.Location = New System.Drawing.Point(3, cNonTaxable)
        Me.txtGvDiscount.Margin = New System.Windows.Forms.Padding(3)
        Me.txtGvDiscount.Name = "txtGvDiscount"
        Me.txtGvDiscount.SecondaryText = Nothing
        Me.txtGvDiscount.Size = New System.Drawing.Size(102, cSGST)
        Me.txtGvDiscount.TabIndex = 3
        Me.txtGvDiscount.Text = "0000"
        Me.txtGvDiscount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpButtons
        '
        Me.tlpButtons.ColumnCount = 3
        Me.tlpButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpButtons.Controls.Add(Me.btnSave, 0, 0)
        Me.tlpButtons.Controls.Add(Me.btnHold, 0, 0)
        Me.tlpButtons.Controls.Add(Me.btnPrint, 0, 0)
        Me.tlpButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpButtons.Location = New System.Drawing.Point(790, 521)
        Me.tlpButtons.Name = "tlpButtons"
        Me.tlpButtons.RowCount = 1
        Me.tlpButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpButtons.Size = New System.Drawing.Size(227, 42)
        Me.tlpButtons.TabIndex = 99
        '
        'btnSave
        '
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSave.FlatAppearance.BorderSize = 0
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = My.Resources.Resources.save211
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(153, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(71, cBlnOfferItem)
        Me.btnSave.TabIndex = 39
        Me.btnSave.Text = "Save F5"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnHold
        '
        Me.btnHold.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnHold.FlatAppearance.BorderSize = 0
        Me.btnHold.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHold.Image = My.Resources.Resources.hold21
        Me.btnHold.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHold.Location = New System.Drawing.Point(78, 3)
        Me.btnHold.Name = "btnHold"
        Me.btnHold.Size = New System.Drawing.Size(69, cBlnOfferItem)
        Me.btnHold.TabIndex = 38
        Me.btnHold.Text = "Hold"
        Me.btnHold.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnHold.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPrint.FlatAppearance.BorderSize = 0
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Image = My.Resources.Resources.print21
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrint.Location = New System.Drawing.Point(3, 3)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(69, cBlnOfferItem)
        Me.btnPrint.TabIndex = 37
        Me.btnPrint.Text = "Print F6"
        Me.btnPrint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'txtpartyAddress
        '
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.txtpartyAddress, 2)
        Me.txtpartyAddress.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.NormalText
        Me.txtpartyAddress.DecimalPlaces = 0
        Me.txtpartyAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpartyAddress.FocusBackColor = System.Drawing.Color.White
        Me.txtpartyAddress.FocusForeColor = System.Drawing.Color.Black
        Me.txtpartyAddress.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtpartyAddress.ForeColor = System.Drawing.Color.Silver
        Me.txtpartyAddress.InlineText = "Enter Party Address Here"
        Me.txtpartyAddress.IsNegativeAllowed = False
        Me.txtpartyAddress.Location = New System.Drawing.Point(2, 42)
        Me.txtpartyAddress.Margin = New System.Windows.Forms.Padding(2)
        Me.txtpartyAddress.MaxLength = 500
        Me.txtpartyAddress.MaxLines = 0R
        Me.txtpartyAddress.MaxValue = 0R
        Me.txtpartyAddress.MinValue = 0R
        Me.txtpartyAddress.Multiline = True
        Me.txtpartyAddress.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtpartyAddress.Name = "txtpartyAddress"
        Me.txtpartyAddress.ShowSearchButton = False
        Me.txtpartyAddress.Size = New System.Drawing.Size(537, 64)
        Me.txtpartyAddress.SuppressNavigation = False
        Me.txtpartyAddress.TabIndex = 3
        Me.txtpartyAddress.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label4.Location = New System.Drawing.Point(3, cNetAmount)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(264, 17)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Billing Address"
        '
        'btnmyreport
        '
        Me.btnmyreport.BackColor = System.Drawing.Color.Transparent
        Me.PanelSettings.SetColumnSpan(Me.btnmyreport, 2)
        Me.btnmyreport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnmyreport.FlatAppearance.BorderSize = 0
        Me.btnmyreport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnmyreport.Image = My.Resources.Resources.counter_NW
        Me.btnmyreport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnmyreport.Location = New System.Drawing.Point(3, 192)
        Me.btnmyreport.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnmyreport.Name = "btnmyreport"
        Me.btnmyreport.Size = New System.Drawing.Size(299, cAgentCommPer)
        Me.btnmyreport.TabIndex = 20
        Me.btnmyreport.Text = "Counter Closing"
        Me.btnmyreport.UseVisualStyleBackColor = False
        '
        'btnLandingCost
        '
        Me.btnLandingCost.BackColor = System.Drawing.Color.Transparent
        Me.PanelSettings.SetColumnSpan(Me.btnLandingCost, 2)
        Me.btnLandingCost.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLandingCost.FlatAppearance.BorderSize = 0
        Me.btnLandingCost.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLandingCost.Image = My.Resources.Resources.extracharge_NW
        Me.btnLandingCost.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLandingCost.Location = New System.Drawing.Point(3, 230)
        Me.btnLandingCost.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnLandingCost.Name = "btnLandingCost"
        Me.btnLandingCost.Size = New System.Drawing.Size(299, cAgentCommPer)
        Me.btnLandingCost.TabIndex = 21
        Me.btnLandingCost.Text = "Landing Cost"
        Me.btnLandingCost.UseVisualStyleBackColor = False
        '
        'btnExtra
        '
        Me.btnExtra.BackColor = System.Drawing.Color.Transparent
        Me.PanelSettings.SetColumnSpan(Me.btnExtra, 2)
        Me.btnExtra.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnExtra.FlatAppearance.BorderSize = 0
        Me.btnExtra.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExtra.Image = My.Resources.Resources.network_NW
        Me.btnExtra.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExtra.Location = New System.Drawing.Point(3, 154)
        Me.btnExtra.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnExtra.Name = "btnExtra"
        Me.btnExtra.Size = New System.Drawing.Size(299, cAgentCommPer)
        Me.btnExtra.TabIndex = 18
        Me.btnExtra.TabStop = False
        Me.btnExtra.Text = "Extra Shipping Details"
    End Sub

End Class
