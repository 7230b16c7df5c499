Partial Class frmOffers
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.txtGiftEligibilityBuyAmt.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.General
        Me.txtGiftEligibilityBuyAmt.DecimalPlaces = 0
        Me.txtGiftEligibilityBuyAmt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtGiftEligibilityBuyAmt.FocusBackColor = System.Drawing.Color.White
        Me.txtGiftEligibilityBuyAmt.FocusForeColor = System.Drawing.Color.Black
        Me.txtGiftEligibilityBuyAmt.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtGiftEligibilityBuyAmt.ForeColor = System.Drawing.Color.Silver
        Me.txtGiftEligibilityBuyAmt.InlineText = Nothing
        Me.txtGiftEligibilityBuyAmt.IsNegativeAllowed = False
        Me.txtGiftEligibilityBuyAmt.Location = New System.Drawing.Point(182, 21)
        Me.txtGiftEligibilityBuyAmt.MaxLines = 0.0R
        Me.txtGiftEligibilityBuyAmt.MaxValue = 0.0R
        Me.txtGiftEligibilityBuyAmt.MinValue = 0.0R
        Me.txtGiftEligibilityBuyAmt.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtGiftEligibilityBuyAmt.Name = "txtGiftEligibilityBuyAmt"
        Me.txtGiftEligibilityBuyAmt.ShowSearchButton = False
        Me.txtGiftEligibilityBuyAmt.Size = New System.Drawing.Size(163, 25)
        Me.txtGiftEligibilityBuyAmt.SuppressNavigation = False
        Me.txtGiftEligibilityBuyAmt.TabIndex = 51
        Me.txtGiftEligibilityBuyAmt.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Integer
        Me.txtGiftEligibilityBuyAmt.Visible = False
        '
        'txtGiftVoucherDiscountAmt
        '
        Me.txtGiftVoucherDiscountAmt.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.General
        Me.txtGiftVoucherDiscountAmt.DecimalPlaces = 0
        Me.txtGiftVoucherDiscountAmt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtGiftVoucherDiscountAmt.FocusBackColor = System.Drawing.Color.White
        Me.txtGiftVoucherDiscountAmt.FocusForeColor = System.Drawing.Color.Black
        Me.txtGiftVoucherDiscountAmt.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtGiftVoucherDiscountAmt.ForeColor = System.Drawing.Color.Silver
        Me.txtGiftVoucherDiscountAmt.InlineText = Nothing
        Me.txtGiftVoucherDiscountAmt.IsNegativeAllowed = False
        Me.txtGiftVoucherDiscountAmt.Location = New System.Drawing.Point(351, 21)
        Me.txtGiftVoucherDiscountAmt.MaxLines = 0.0R
        Me.txtGiftVoucherDiscountAmt.MaxValue = 0.0R
        Me.txtGiftVoucherDiscountAmt.MinValue = 0.0R
        Me.txtGiftVoucherDiscountAmt.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtGiftVoucherDiscountAmt.Name = "txtGiftVoucherDiscountAmt"
        Me.txtGiftVoucherDiscountAmt.ShowSearchButton = False
        Me.txtGiftVoucherDiscountAmt.Size = New System.Drawing.Size(153, 25)
        Me.txtGiftVoucherDiscountAmt.SuppressNavigation = False
        Me.txtGiftVoucherDiscountAmt.TabIndex = 53
        Me.txtGiftVoucherDiscountAmt.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Integer
        Me.txtGiftVoucherDiscountAmt.Visible = False
        '
        'btnGift
        '
        Me.btnGift.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnGift.FlatAppearance.BorderSize = 0
        Me.btnGift.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGift.Image = Global.ZensaNo.My.Resources.Resources.add21
        Me.btnGift.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGift.Location = New System.Drawing.Point(526, 21)
        Me.btnGift.Name = "btnGift"
        Me.btnGift.Size = New System.Drawing.Size(112, 24)
        Me.btnGift.TabIndex = 58
        Me.btnGift.Text = "Add"
        Me.btnGift.UseVisualStyleBackColor = True
        Me.btnGift.Visible = False
        '
        'cboOfferGroup
        '
        Me.cboOfferGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboOfferGroup.FocusBackColor = System.Drawing.Color.White
        Me.cboOfferGroup.FocusForeColor = System.Drawing.Color.Black
        Me.cboOfferGroup.FormattingEnabled = True
        Me.cboOfferGroup.Location = New System.Drawing.Point(519, 21)
        Me.cboOfferGroup.Name = "cboOfferGroup"
        Me.cboOfferGroup.Size = New System.Drawing.Size(1, 25)
        Me.cboOfferGroup.StrictItemSelect = False
        Me.cboOfferGroup.SuppressNavigation = False
        Me.cboOfferGroup.TabIndex = 57
        Me.cboOfferGroup.Visible = False
        '
        'txtEligibilityBillAmount
        '
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.txtEligibilityBillAmount, 2)
        Me.txtEligibilityBillAmount.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.General
        Me.txtEligibilityBillAmount.DecimalPlaces = 0
        Me.txtEligibilityBillAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtEligibilityBillAmount.FocusBackColor = System.Drawing.Color.White
        Me.txtEligibilityBillAmount.FocusForeColor = System.Drawing.Color.Black
        Me.txtEligibilityBillAmount.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtEligibilityBillAmount.ForeColor = System.Drawing.Color.Silver
        Me.txtEligibilityBillAmount.InlineText = Nothing
        Me.txtEligibilityBillAmount.IsNegativeAllowed = False
        Me.txtEligibilityBillAmount.Location = New System.Drawing.Point(3, 179)
        Me.txtEligibilityBillAmount.MaxLines = 0.0R
        Me.txtEligibilityBillAmount.MaxValue = 0.0R
        Me.txtEligibilityBillAmount.MinValue = 0.0R
        Me.txtEligibilityBillAmount.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtEligibilityBillAmount.Name = "txtEligibilityBillAmount"
        Me.txtEligibilityBillAmount.ShowSearchButton = False
        Me.txtEligibilityBillAmount.Size = New System.Drawing.Size(284, 25)
        Me.txtEligibilityBillAmount.SuppressNavigation = False
        Me.txtEligibilityBillAmount.TabIndex = 10
        Me.txtEligibilityBillAmount.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Integer
        '
        'txtGiftDescription
        '
        Me.txtGiftDescription.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.General
        Me.txtGiftDescription.DecimalPlaces = 0
        Me.txtGiftDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtGiftDescription.FocusBackColor = System.Drawing.Color.White
        Me.txtGiftDescription.FocusForeColor = System.Drawing.Color.Black
        Me.txtGiftDescription.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtGiftDescription.ForeColor = System.Drawing.Color.Silver
        Me.txtGiftDescription.InlineText = "Hello you Won Our New Year Gift Card Costing 1000 , Redeem it between 1-feb-2019" &
    " and 20-feb-2019 when you purchase above 5000.00 "
        Me.txtGiftDescription.IsNegativeAllowed = False
        Me.txtGiftDescription.Location = New System.Drawing.Point(293, 303)
        Me.txtGiftDescription.MaxLines = 0.0R
        Me.txtGiftDescription.MaxValue = 0.0R
        Me.txtGiftDescription.MinValue = 0.0R
        Me.txtGiftDescription.Multiline = True
        Me.txtGiftDescription.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtGiftDescription.Name = "txtGiftDescription"
        Me.TableLayoutPanelDCS8.SetRowSpan(Me.txtGiftDescription, 4)
        Me.txtGiftDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtGiftDescription.ShowSearchButton = False
        Me.txtGiftDescription.Size = New System.Drawing.Size(641, 94)
        Me.txtGiftDescription.SuppressNavigation = False
        Me.txtGiftDescription.TabIndex = 17
        Me.txtGiftDescription.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Integer
        '
        'dtpValidityEndDate
        '
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.dtpValidityEndDate, 2)
        Me.dtpValidityEndDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpValidityEndDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpValidityEndDate.FocusBackColor = System.Drawing.Color.White
        Me.dtpValidityEndDate.FocusForeColor = System.Drawing.Color.Black
        Me.dtpValidityEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpValidityEndDate.Location = New System.Drawing.Point(3, 378)
        Me.dtpValidityEndDate.Name = "dtpValidityEndDate"
        Me.dtpValidityEndDate.Size = New System.Drawing.Size(284, 25)
        Me.dtpValidityEndDate.TabIndex = 14
        Me.dtpValidityEndDate.Value = New Date(2019, 2, 2, 0, 0, 0, 0)
        Me.dtpValidityEndDate.ValueFormatted = New Date(2019, 2, 2, 0, 0, 0, 0)
        '
        'LabelDCS43
        '
        Me.LabelDCS43.AutoSize = True
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.LabelDCS43, 2)
        Me.LabelDCS43.DisableRightButtonSwap = False
        Me.LabelDCS43.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS43.Location = New System.Drawing.Point(3, 358)
        Me.LabelDCS43.Name = "LabelDCS43"
        Me.LabelDCS43.SecondaryText = Nothing
        Me.LabelDCS43.Size = New System.Drawing.Size(284, 17)
        Me.LabelDCS43.TabIndex = 13
        Me.LabelDCS43.Text = "Validity End Date"
        '
        'dtpValidityStartDate
        '
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.dtpValidityStartDate, 2)
        Me.dtpValidityStartDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpValidityStartDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpValidityStartDate.FocusBackColor = System.Drawing.Color.White
        Me.dtpValidityStartDate.FocusForeColor = System.Drawing.Color.Black
        Me.dtpValidityStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpValidityStartDate.Location = New System.Drawing.Point(3, 325)
        Me.dtpValidityStartDate.Name = "dtpValidityStartDate"
        Me.dtpValidityStartDate.Size = New System.Drawing.Size(284, 25)
        Me.dtpValidityStartDate.TabIndex = 12
        Me.dtpValidityStartDate.Value = New Date(2019, 2, 2, 0, 0, 0, 0)
        Me.dtpValidityStartDate.ValueFormatted = New Date(2019, 2, 2, 0, 0, 0, 0)
        '
        'LabelDCS42
        '
        Me.LabelDCS42.AutoSize = True
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.LabelDCS42, 2)
        Me.LabelDCS42.DisableRightButtonSwap = False
        Me.LabelDCS42.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS42.Location = New System.Drawing.Point(3, 305)
        Me.LabelDCS42.Name = "LabelDCS42"
        Me.LabelDCS42.SecondaryText = Nothing
        Me.LabelDCS42.Size = New System.Drawing.Size(284, 17)
        Me.LabelDCS42.TabIndex = 11
        Me.LabelDCS42.Text = "Validity Start Date"
        '
        'LabelDCS57
        '
        Me.LabelDCS57.AutoSize = True
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.LabelDCS57, 2)
        Me.LabelDCS57.DisableRightButtonSwap = False
        Me.LabelDCS57.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS57.Location = New System.Drawing.Point(3, 209)
        Me.LabelDCS57.Name = "LabelDCS57"
        Me.LabelDCS57.SecondaryText = Nothing
        Me.LabelDCS57.Size = New System.Drawing.Size(284, 17)
        Me.LabelDCS57.TabIndex = 18
        Me.LabelDCS57.Text = "Start Offer After (Invdate"
        Me.LabelDCS57.Visible = False
        '
        'LabelDCS60
        '
        Me.LabelDCS60.AutoSize = True
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.LabelDCS60, 2)
        Me.LabelDCS60.DisableRightButtonSwap = False
        Me.LabelDCS60.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS60.Location = New System.Drawing.Point(3, 256)
        Me.LabelDCS60.Name = "LabelDCS60"
        Me.LabelDCS60.SecondaryText = Nothing
        Me.LabelDCS60.Size = New System.Drawing.Size(284, 17)
        Me.LabelDCS60.TabIndex = 19
        Me.LabelDCS60.Text = "Avail Offer Before (Invdate)"
        Me.LabelDCS60.Visible = False
        '
        'txtOfferStartDaysFromInvdate
        '
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.txtOfferStartDaysFromInvdate, 2)
        Me.txtOfferStartDaysFromInvdate.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.General
        Me.txtOfferStartDaysFromInvdate.DecimalPlaces = 0
        Me.txtOfferStartDaysFromInvdate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOfferStartDaysFromInvdate.FocusBackColor = System.Drawing.Color.White
        Me.txtOfferStartDaysFromInvdate.FocusForeColor = System.Drawing.Color.Black
        Me.txtOfferStartDaysFromInvdate.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtOfferStartDaysFromInvdate.ForeColor = System.Drawing.Color.Silver
        Me.txtOfferStartDaysFromInvdate.InlineText = Nothing
        Me.txtOfferStartDaysFromInvdate.IsNegativeAllowed = False
        Me.txtOfferStartDaysFromInvdate.Location = New System.Drawing.Point(3, 229)
        Me.txtOfferStartDaysFromInvdate.MaxLines = 0.0R
        Me.txtOfferStartDaysFromInvdate.MaxValue = 0.0R
        Me.txtOfferStartDaysFromInvdate.MinValue = 0.0R
        Me.txtOfferStartDaysFromInvdate.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtOfferStartDaysFromInvdate.Name = "txtOfferStartDaysFromInvdate"
        Me.txtOfferStartDaysFromInvdate.ShowSearchButton = False
        Me.txtOfferStartDaysFromInvdate.Size = New System.Drawing.Size(284, 25)
        Me.txtOfferStartDaysFromInvdate.SuppressNavigation = False
        Me.txtOfferStartDaysFromInvdate.TabIndex = 20
        Me.txtOfferStartDaysFromInvdate.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Integer
        Me.txtOfferStartDaysFromInvdate.Visible = False
        '
        'txtOfferEndDaysFromInvdate
        '
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.txtOfferEndDaysFromInvdate, 2)
        Me.txtOfferEndDaysFromInvdate.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.General
        Me.txtOfferEndDaysFromInvdate.DecimalPlaces = 0
        Me.txtOfferEndDaysFromInvdate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOfferEndDaysFromInvdate.FocusBackColor = System.Drawing.Color.White
        Me.txtOfferEndDaysFromInvdate.FocusForeColor = System.Drawing.Color.Black
        Me.txtOfferEndDaysFromInvdate.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtOfferEndDaysFromInvdate.ForeColor = System.Drawing.Color.Silver
        Me.txtOfferEndDaysFromInvdate.InlineText = Nothing
        Me.txtOfferEndDaysFromInvdate.IsNegativeAllowed = False
        Me.txtOfferEndDaysFromInvdate.Location = New System.Drawing.Point(3, 276)
        Me.txtOfferEndDaysFromInvdate.MaxLines = 0.0R
        Me.txtOfferEndDaysFromInvdate.MaxValue = 0.0R
        Me.txtOfferEndDaysFromInvdate.MinValue = 0.0R
        Me.txtOfferEndDaysFromInvdate.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtOfferEndDaysFromInvdate.Name = "txtOfferEndDaysFromInvdate"
        Me.txtOfferEndDaysFromInvdate.ShowSearchButton = False
        Me.txtOfferEndDaysFromInvdate.Size = New System.Drawing.Size(284, 25)
        Me.txtOfferEndDaysFromInvdate.SuppressNavigation = False
        Me.txtOfferEndDaysFromInvdate.TabIndex = 21
        Me.txtOfferEndDaysFromInvdate.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Integer
        Me.txtOfferEndDaysFromInvdate.Visible = False
        '
        'LabelDCS61
        '
        Me.LabelDCS61.AutoSize = True
        Me.LabelDCS61.DisableRightButtonSwap = False
        Me.LabelDCS61.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS61.Location = New System.Drawing.Point(293, 8)
        Me.LabelDCS61.Name = "LabelDCS61"
        Me.LabelDCS61.SecondaryText = Nothing
        Me.LabelDCS61.Size = New System.Drawing.Size(641, 17)
        Me.LabelDCS61.TabIndex = 22
        Me.LabelDCS61.Text = "Gift Vouchers Applicable for Customers Only. One time customer wont get offer"
        '
        'LabelDCS52
        '
        Me.LabelDCS52.AutoSize = True
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.LabelDCS52, 2)
        Me.LabelDCS52.DisableRightButtonSwap = False
        Me.LabelDCS52.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS52.Location = New System.Drawing.Point(3, 407)
        Me.LabelDCS52.Name = "LabelDCS52"
        Me.LabelDCS52.SecondaryText = Nothing
        Me.LabelDCS52.Size = New System.Drawing.Size(284, 17)
        Me.LabelDCS52.TabIndex = 23
        Me.LabelDCS52.Text = "Prefix"
        '
        'txtVchNoPrefix
        '
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.txtVchNoPrefix, 2)
        Me.txtVchNoPrefix.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.AlphaNumeric
        Me.txtVchNoPrefix.DecimalPlaces = 0
        Me.txtVchNoPrefix.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtVchNoPrefix.FocusBackColor = System.Drawing.Color.White
        Me.txtVchNoPrefix.FocusForeColor = System.Drawing.Color.Black
        Me.txtVchNoPrefix.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtVchNoPrefix.ForeColor = System.Drawing.Color.Silver
        Me.txtVchNoPrefix.InlineText = Nothing
        Me.txtVchNoPrefix.IsNegativeAllowed = False
        Me.txtVchNoPrefix.Location = New System.Drawing.Point(3, 427)
        Me.txtVchNoPrefix.MaxLength = 5
        Me.txtVchNoPrefix.MaxLines = 0.0R
        Me.txtVchNoPrefix.MaxValue = 0.0R
        Me.txtVchNoPrefix.MinValue = 0.0R
        Me.txtVchNoPrefix.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtVchNoPrefix.Name = "txtVchNoPrefix"
        Me.txtVchNoPrefix.ShowSearchButton = False
        Me.txtVchNoPrefix.Size = New System.Drawing.Size(284, 25)
        Me.txtVchNoPrefix.SuppressNavigation = False
        Me.txtVchNoPrefix.TabIndex = 24
        Me.txtVchNoPrefix.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Integer
        '
        'ChkDefaultOffer
        '
        Me.ChkDefaultOffer.AutoSize = True
        Me.ChkDefaultOffer.Location = New System.Drawing.Point(751, 564)
        Me.ChkDefaultOffer.Name = "ChkDefaultOffer"
        Me.ChkDefaultOffer.Size = New System.Drawing.Size(193, 21)
        Me.ChkDefaultOffer.TabIndex = 44
        Me.ChkDefaultOffer.Text = "Default On Customer master"
        Me.ChkDefaultOffer.UseVisualStyleBackColor = True
        '
        'panelsearch
        '
        Me.panelsearch.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panelsearch.Controls.Add(Me.tlpitem)
        Me.panelsearch.Location = New System.Drawing.Point(131, 6)
        Me.panelsearch.Name = "panelsearch"
        Me.panelsearch.Size = New System.Drawing.Size(685, 291)
        Me.panelsearch.TabIndex = 39
        Me.panelsearch.Visible = False
        '
        'tlpitem
        '
        Me.tlpitem.ColumnCount = 8
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 185.0!))
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.tlpitem.Controls.Add(Me.Label3, 0, 3)
        Me.tlpitem.Controls.Add(Me.dgvSubMenu, 0, 2)
        Me.tlpitem.Controls.Add(Me.btnBatchCreate, 6, 0)
        Me.tlpitem.Controls.Add(Me.btnItemEdit, 4, 0)
        Me.tlpitem.Controls.Add(Me.btnNew, 3, 0)
        Me.tlpitem.Controls.Add(Me.btnView, 5, 0)
        Me.tlpitem.Controls.Add(Me.lblSelected, 1, 0)
        Me.tlpitem.Controls.Add(Me.cboSearchType, 0, 1)
        Me.tlpitem.Controls.Add(Me.BTNrEFRESHsUBWINDOW, 2, 0)
        Me.tlpitem.Controls.Add(Me.btnPrintbarCode, 7, 0)
        Me.tlpitem.Controls.Add(Me.lblVirtuaSearch, 0, 0)
        Me.tlpitem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpitem.Location = New System.Drawing.Point(0, 0)
        Me.tlpitem.Name = "tlpitem"
        Me.tlpitem.RowCount = 4
        Me.tlpitem.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.tlpitem.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.tlpitem.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpitem.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpitem.Size = New System.Drawing.Size(681, 287)
        Me.tlpitem.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tlpitem.SetColumnSpan(Me.Label3, 7)
        Me.Label3.DisableRightButtonSwap = False
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(3, 267)
        Me.Label3.Name = "Label3"
        Me.Label3.SecondaryText = Nothing
        Me.Label3.Size = New System.Drawing.Size(605, 20)
        Me.Label3.TabIndex = 11
        Me.Label3.Tag = "New(F3) Edit(F4), Toggle  Search (Insert Key), Close [Escape Key]"
        Me.Label3.Text = "New(F3) Edit(F4), Toggle  Search (Insert Key), Close [Escape Key]"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvSubMenu
        '
        Me.dgvSubMenu.AllowUserToAddRows = False
        Me.dgvSubMenu.AllowUserToDeleteRows = False
        Me.dgvSubMenu.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvSubMenu.BackgroundColor = System.Drawing.Color.Cornsilk
        Me.dgvSubMenu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tlpitem.SetColumnSpan(Me.dgvSubMenu, 8)
        Me.dgvSubMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSubMenu.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvSubMenu.Location = New System.Drawing.Point(3, 59)
        Me.dgvSubMenu.Name = "dgvSubMenu"
        Me.dgvSubMenu.Size = New System.Drawing.Size(675, 205)
        Me.dgvSubMenu.TabIndex = 0
        '
        'btnBatchCreate
        '
        Me.btnBatchCreate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBatchCreate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBatchCreate.Image = Global.ZensaNo.My.Resources.Resources.new_30_x30
        Me.btnBatchCreate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBatchCreate.Location = New System.Drawing.Point(544, 4)
        Me.btnBatchCreate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnBatchCreate.Name = "btnBatchCreate"
        Me.tlpitem.SetRowSpan(Me.btnBatchCreate, 2)
        Me.btnBatchCreate.Size = New System.Drawing.Size(64, 48)
        Me.btnBatchCreate.TabIndex = 7
        Me.btnBatchCreate.Text = "Batch"
        Me.btnBatchCreate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBatchCreate.UseVisualStyleBackColor = True
        '
        'btnItemEdit
        '
        Me.btnItemEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnItemEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnItemEdit.Image = Global.ZensaNo.My.Resources.Resources.edit_30_x30
        Me.btnItemEdit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnItemEdit.Location = New System.Drawing.Point(404, 3)
        Me.btnItemEdit.Name = "btnItemEdit"
        Me.tlpitem.SetRowSpan(Me.btnItemEdit, 2)
        Me.btnItemEdit.Size = New System.Drawing.Size(64, 50)
        Me.btnItemEdit.TabIndex = 4
        Me.btnItemEdit.Text = "Edit"
        Me.btnItemEdit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnItemEdit.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNew.Image = Global.ZensaNo.My.Resources.Resources.new_30_x30
        Me.btnNew.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnNew.Location = New System.Drawing.Point(334, 3)
        Me.btnNew.Name = "btnNew"
        Me.tlpitem.SetRowSpan(Me.btnNew, 2)
        Me.btnNew.Size = New System.Drawing.Size(64, 50)
        Me.btnNew.TabIndex = 3
        Me.btnNew.Text = "New"
        Me.btnNew.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnView
        '
        Me.btnView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnView.Image = Global.ZensaNo.My.Resources.Resources.analysis_SML
        Me.btnView.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnView.Location = New System.Drawing.Point(474, 3)
        Me.btnView.Name = "btnView"
        Me.tlpitem.SetRowSpan(Me.btnView, 2)
        Me.btnView.Size = New System.Drawing.Size(64, 50)
        Me.btnView.TabIndex = 9
        Me.btnView.Text = "Analysis"
        Me.btnView.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnView.UseVisualStyleBackColor = True
        '
        'lblSelected
        '
        Me.lblSelected.AutoSize = True
        Me.lblSelected.BackColor = System.Drawing.Color.DimGray
        Me.lblSelected.DisableRightButtonSwap = False
        Me.lblSelected.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSelected.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelected.ForeColor = System.Drawing.Color.Snow
        Me.lblSelected.Location = New System.Drawing.Point(188, 0)
        Me.lblSelected.Name = "lblSelected"
        Me.tlpitem.SetRowSpan(Me.lblSelected, 2)
        Me.lblSelected.SecondaryText = Nothing
        Me.lblSelected.Size = New System.Drawing.Size(70, 25)
        Me.lblSelected.TabIndex = 1
        Me.lblSelected.Text = "[]"
        Me.lblSelected.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboSearchType
        '
        Me.cboSearchType.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboSearchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearchType.FocusBackColor = System.Drawing.Color.White
        Me.cboSearchType.FocusForeColor = System.Drawing.Color.Black
        Me.cboSearchType.FormattingEnabled = True
        Me.cboSearchType.Location = New System.Drawing.Point(3, 31)
        Me.cboSearchType.Name = "cboSearchType"
        Me.cboSearchType.Size = New System.Drawing.Size(179, 25)
        Me.cboSearchType.StrictItemSelect = False
        Me.cboSearchType.SuppressNavigation = False
        Me.cboSearchType.TabIndex = 10
        '
        'BTNrEFRESHsUBWINDOW
        '
        Me.BTNrEFRESHsUBWINDOW.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTNrEFRESHsUBWINDOW.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNrEFRESHsUBWINDOW.Image = Global.ZensaNo.My.Resources.Resources.refreshsmall
        Me.BTNrEFRESHsUBWINDOW.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BTNrEFRESHsUBWINDOW.Location = New System.Drawing.Point(264, 3)
        Me.BTNrEFRESHsUBWINDOW.Name = "BTNrEFRESHsUBWINDOW"
        Me.tlpitem.SetRowSpan(Me.BTNrEFRESHsUBWINDOW, 2)
        Me.BTNrEFRESHsUBWINDOW.Size = New System.Drawing.Size(64, 50)
        Me.BTNrEFRESHsUBWINDOW.TabIndex = 12
        Me.BTNrEFRESHsUBWINDOW.Text = "Refresh"
        Me.BTNrEFRESHsUBWINDOW.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTNrEFRESHsUBWINDOW.UseVisualStyleBackColor = True
        '
        'btnPrintbarCode
        '
        Me.btnPrintbarCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPrintbarCode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrintbarCode.Image = Global.ZensaNo.My.Resources.Resources.print_30_x30
        Me.btnPrintbarCode.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPrintbarCode.Location = New System.Drawing.Point(614, 4)
        Me.btnPrintbarCode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnPrintbarCode.Name = "btnPrintbarCode"
        Me.tlpitem.SetRowSpan(Me.btnPrintbarCode, 2)
        Me.btnPrintbarCode.Size = New System.Drawing.Size(64, 48)
        Me.btnPrintbarCode.TabIndex = 13
        Me.btnPrintbarCode.Text = "Print"
        Me.btnPrintbarCode.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPrintbarCode.UseVisualStyleBackColor = True
        '
        'lblVirtuaSearch
        '
        Me.lblVirtuaSearch.AutoSize = True
        Me.lblVirtuaSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblVirtuaSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVirtuaSearch.ForeColor = System.Drawing.Color.Pink
        Me.lblVirtuaSearch.Location = New System.Drawing.Point(3, 0)
        Me.lblVirtuaSearch.Name = "lblVirtuaSearch"
        Me.lblVirtuaSearch.Size = New System.Drawing.Size(179, 28)
        Me.lblVirtuaSearch.TabIndex = 14
        Me.lblVirtuaSearch.Text = "Virtua Search 2.0"
        '
        'PanelBoundaries
        '
        Me.PanelBoundaries.ColumnCount = 1
        Me.PanelBoundaries.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.PanelBoundaries.Controls.Add(Me.TabBoundary, 0, 1)
        Me.PanelBoundaries.Controls.Add(Me.LabelDCS22, 0, 0)
        Me.PanelBoundaries.Controls.Add(Me.btnBoundary, 0, 2)
        Me.PanelBoundaries.Location = New System.Drawing.Point(300, 0)
        Me.PanelBoundaries.Name = "PanelBoundaries"
        Me.PanelBoundaries.RowCount = 3
        Me.PanelBoundaries.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.39669!))
        Me.PanelBoundaries.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 87.6033!))
        Me.PanelBoundaries.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 43.0!))
        Me.PanelBoundaries.Size = New System.Drawing.Size(611, 292)
        Me.PanelBoundaries.TabIndex = 40
        '
        'TabBoundary
        '
        Me.TabBoundary.Controls.Add(Me.TimeBoundaries)
        Me.TabBoundary.Controls.Add(Me.DayBoundaries)
        Me.TabBoundary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabBoundary.Location = New System.Drawing.Point(3, 33)
        Me.TabBoundary.Name = "TabBoundary"
        Me.TabBoundary.SelectedIndex = 0
        Me.TabBoundary.Size = New System.Drawing.Size(605, 212)
        Me.TabBoundary.TabIndex = 0
        '
        'TimeBoundaries
        '
        Me.TimeBoundaries.Controls.Add(Me.chkSetTimeBoundary)
        Me.TimeBoundaries.Controls.Add(Me.dtpBoundaryToTime)
        Me.TimeBoundaries.Controls.Add(Me.dtpBoundaryFromTime)
        Me.TimeBoundaries.Controls.Add(Me.LabelDCS24)
        Me.TimeBoundaries.Controls.Add(Me.LabelDCS23)
        Me.TimeBoundaries.Location = New System.Drawing.Point(4, 26)
        Me.TimeBoundaries.Name = "TimeBoundaries"
        Me.TimeBoundaries.Padding = New System.Windows.Forms.Padding(3)
        Me.TimeBoundaries.Size = New System.Drawing.Size(597, 182)
        Me.TimeBoundaries.TabIndex = 0
        Me.TimeBoundaries.Text = "Time Boundaries"
        Me.TimeBoundaries.UseVisualStyleBackColor = True
        '
        'chkSetTimeBoundary
        '
        Me.chkSetTimeBoundary.AutoSize = True
        Me.chkSetTimeBoundary.Location = New System.Drawing.Point(17, 21)
        Me.chkSetTimeBoundary.Name = "chkSetTimeBoundary"
        Me.chkSetTimeBoundary.Size = New System.Drawing.Size(271, 21)
        Me.chkSetTimeBoundary.TabIndex = 5
        Me.chkSetTimeBoundary.Text = "set from and to Timings to avail the offer "
        Me.chkSetTimeBoundary.UseVisualStyleBackColor = True
        '
        'dtpBoundaryToTime
        '
        Me.dtpBoundaryToTime.CustomFormat = "HH:mm:ss"
        Me.dtpBoundaryToTime.FocusBackColor = System.Drawing.Color.White
        Me.dtpBoundaryToTime.FocusForeColor = System.Drawing.Color.Black
        Me.dtpBoundaryToTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpBoundaryToTime.Location = New System.Drawing.Point(267, 83)
        Me.dtpBoundaryToTime.Name = "dtpBoundaryToTime"
        Me.dtpBoundaryToTime.ShowUpDown = True
        Me.dtpBoundaryToTime.Size = New System.Drawing.Size(138, 25)
        Me.dtpBoundaryToTime.TabIndex = 4
        Me.dtpBoundaryToTime.Value = New Date(2019, 2, 22, 0, 0, 0, 0)
        Me.dtpBoundaryToTime.ValueFormatted = New Date(2019, 2, 22, 0, 0, 0, 0)
        Me.dtpBoundaryToTime.Visible = False
        '
        'dtpBoundaryFromTime
        '
        Me.dtpBoundaryFromTime.CalendarForeColor = System.Drawing.Color.Black
        Me.dtpBoundaryFromTime.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtpBoundaryFromTime.CalendarTitleBackColor = System.Drawing.Color.White
        Me.dtpBoundaryFromTime.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.dtpBoundaryFromTime.CalendarTrailingForeColor = System.Drawing.Color.Black
        Me.dtpBoundaryFromTime.CustomFormat = "HH:mm:ss"
        Me.dtpBoundaryFromTime.FocusBackColor = System.Drawing.Color.White
        Me.dtpBoundaryFromTime.FocusForeColor = System.Drawing.Color.Black
        Me.dtpBoundaryFromTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpBoundaryFromTime.Location = New System.Drawing.Point(17, 83)
        Me.dtpBoundaryFromTime.Name = "dtpBoundaryFromTime"
        Me.dtpBoundaryFromTime.ShowUpDown = True
        Me.dtpBoundaryFromTime.Size = New System.Drawing.Size(138, 25)
        Me.dtpBoundaryFromTime.TabIndex = 3
        Me.dtpBoundaryFromTime.Value = New Date(2019, 2, 22, 0, 0, 0, 0)
        Me.dtpBoundaryFromTime.ValueFormatted = New Date(2019, 2, 22, 0, 0, 0, 0)
        Me.dtpBoundaryFromTime.Visible = False
        '
        'LabelDCS24
        '
        Me.LabelDCS24.AutoSize = True
        Me.LabelDCS24.DisableRightButtonSwap = False
        Me.LabelDCS24.Location = New System.Drawing.Point(264, 54)
        Me.LabelDCS24.Name = "LabelDCS24"
        Me.LabelDCS24.SecondaryText = Nothing
        Me.LabelDCS24.Size = New System.Drawing.Size(54, 17)
        Me.LabelDCS24.TabIndex = 2
        Me.LabelDCS24.Text = "To Time"
        Me.LabelDCS24.Visible = False
        '
        'LabelDCS23
        '
        Me.LabelDCS23.AutoSize = True
        Me.LabelDCS23.DisableRightButtonSwap = False
        Me.LabelDCS23.Location = New System.Drawing.Point(14, 54)
        Me.LabelDCS23.Name = "LabelDCS23"
        Me.LabelDCS23.SecondaryText = Nothing
        Me.LabelDCS23.Size = New System.Drawing.Size(73, 17)
        Me.LabelDCS23.TabIndex = 1
        Me.LabelDCS23.Text = "From Time:"
        Me.LabelDCS23.Visible = False
        '
        'DayBoundaries
        '
        Me.DayBoundaries.Controls.Add(Me.Tlpdayboundary)
        Me.DayBoundaries.Location = New System.Drawing.Point(4, 26)
        Me.DayBoundaries.Name = "DayBoundaries"
        Me.DayBoundaries.Padding = New System.Windows.Forms.Padding(3)
        Me.DayBoundaries.Size = New System.Drawing.Size(597, 182)
        Me.DayBoundaries.TabIndex = 1
        Me.DayBoundaries.Text = "Day Boundaries"
        Me.DayBoundaries.UseVisualStyleBackColor = True
        '
        'Tlpdayboundary
        '
        Me.Tlpdayboundary.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Tlpdayboundary.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.OutsetDouble
        Me.Tlpdayboundary.ColumnCount = 8
        Me.Tlpdayboundary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.30869!))
        Me.Tlpdayboundary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.09057!))
        Me.Tlpdayboundary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.Tlpdayboundary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.Tlpdayboundary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.45578!))
        Me.Tlpdayboundary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.60544!))
        Me.Tlpdayboundary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.353742!))
        Me.Tlpdayboundary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.Tlpdayboundary.Controls.Add(Me.LabelDCS37, 7, 0)
        Me.Tlpdayboundary.Controls.Add(Me.LabelDCS25, 0, 1)
        Me.Tlpdayboundary.Controls.Add(Me.LabelDCS26, 0, 2)
        Me.Tlpdayboundary.Controls.Add(Me.LabelDCS27, 0, 3)
        Me.Tlpdayboundary.Controls.Add(Me.LabelDCS28, 0, 4)
        Me.Tlpdayboundary.Controls.Add(Me.LabelDCS29, 0, 5)
        Me.Tlpdayboundary.Controls.Add(Me.LabelDCS30, 1, 0)
        Me.Tlpdayboundary.Controls.Add(Me.LabelDCS31, 2, 0)
        Me.Tlpdayboundary.Controls.Add(Me.LabelDCS32, 3, 0)
        Me.Tlpdayboundary.Controls.Add(Me.LabelDCS33, 4, 0)
        Me.Tlpdayboundary.Controls.Add(Me.LabelDCS34, 5, 0)
        Me.Tlpdayboundary.Controls.Add(Me.LabelDCS35, 6, 0)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek1Sunday, 1, 1)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek1Monday, 2, 1)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek2Sunday, 1, 2)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek3Sunday, 1, 3)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek4Sunday, 1, 4)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek5Sunday, 1, 5)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek2Monday, 2, 2)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek3Monday, 2, 3)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek4Monday, 2, 4)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek5Monday, 2, 5)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek1Tuesday, 3, 1)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek2Tuesday, 3, 2)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek3Tuesday, 3, 3)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek4Tuesday, 3, 4)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek5Tuesday, 3, 5)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek1Wednesday, 4, 1)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek2Wednesday, 4, 2)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek3Wednesday, 4, 3)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek4Wednesday, 4, 4)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek5Wednesday, 4, 5)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek1Thursday, 5, 1)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek2Thursday, 5, 2)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek3Thursday, 5, 3)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek4Thursday, 5, 4)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek5Thursday, 5, 5)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek1Friday, 6, 1)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek2Friday, 6, 2)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek3Friday, 6, 3)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek4Friday, 6, 4)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek5Friday, 6, 5)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek1Saturday, 7, 1)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek2Saturday, 7, 2)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek3Saturday, 7, 3)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek4Saturday, 7, 4)
        Me.Tlpdayboundary.Controls.Add(Me.chkWeek5Saturday, 7, 5)
        Me.Tlpdayboundary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tlpdayboundary.Location = New System.Drawing.Point(3, 3)
        Me.Tlpdayboundary.Name = "Tlpdayboundary"
        Me.Tlpdayboundary.RowCount = 6
        Me.Tlpdayboundary.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.Tlpdayboundary.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.Tlpdayboundary.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.Tlpdayboundary.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.Tlpdayboundary.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.Tlpdayboundary.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.Tlpdayboundary.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Tlpdayboundary.Size = New System.Drawing.Size(591, 176)
        Me.Tlpdayboundary.TabIndex = 0
        '
        'LabelDCS37
        '
        Me.LabelDCS37.AutoSize = True
        Me.LabelDCS37.BackColor = System.Drawing.Color.Gold
        Me.LabelDCS37.DisableRightButtonSwap = False
        Me.LabelDCS37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS37.Location = New System.Drawing.Point(516, 3)
        Me.LabelDCS37.Name = "LabelDCS37"
        Me.LabelDCS37.SecondaryText = Nothing
        Me.LabelDCS37.Size = New System.Drawing.Size(69, 25)
        Me.LabelDCS37.TabIndex = 12
        Me.LabelDCS37.Text = "Saturday"
        '
        'LabelDCS25
        '
        Me.LabelDCS25.AutoSize = True
        Me.LabelDCS25.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabelDCS25.DisableRightButtonSwap = False
        Me.LabelDCS25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS25.Location = New System.Drawing.Point(6, 31)
        Me.LabelDCS25.Name = "LabelDCS25"
        Me.LabelDCS25.SecondaryText = Nothing
        Me.LabelDCS25.Size = New System.Drawing.Size(69, 25)
        Me.LabelDCS25.TabIndex = 0
        Me.LabelDCS25.Text = "Week 1"
        '
        'LabelDCS26
        '
        Me.LabelDCS26.AutoSize = True
        Me.LabelDCS26.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabelDCS26.DisableRightButtonSwap = False
        Me.LabelDCS26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS26.Location = New System.Drawing.Point(6, 59)
        Me.LabelDCS26.Name = "LabelDCS26"
        Me.LabelDCS26.SecondaryText = Nothing
        Me.LabelDCS26.Size = New System.Drawing.Size(69, 25)
        Me.LabelDCS26.TabIndex = 1
        Me.LabelDCS26.Text = "Week 2"
        '
        'LabelDCS27
        '
        Me.LabelDCS27.AutoSize = True
        Me.LabelDCS27.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabelDCS27.DisableRightButtonSwap = False
        Me.LabelDCS27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS27.Location = New System.Drawing.Point(6, 87)
        Me.LabelDCS27.Name = "LabelDCS27"
        Me.LabelDCS27.SecondaryText = Nothing
    End Sub

End Class
