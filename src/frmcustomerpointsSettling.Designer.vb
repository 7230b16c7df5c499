<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmcustomerpointsSettling
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmcustomerpointsSettling))
        Me.LabelDCS1 = New DCSCustomControls.LabelDCS()
        Me.lblCustomerPoints = New DCSCustomControls.LabelDCS()
        Me.LabelDCS3 = New DCSCustomControls.LabelDCS()
        Me.lblTargetPOints = New DCSCustomControls.LabelDCS()
        Me.lblPointsToSettle = New DCSCustomControls.LabelDCS()
        Me.txtSettledPOints = New DCSCustomControls.TextBoxDCS()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.fraGiftVoucher = New System.Windows.Forms.GroupBox()
        Me.txtGiftVoucherNAme = New DCSCustomControls.LabelDCS()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtgiftVchValue = New DCSCustomControls.LabelDCS()
        Me.LabelDCS7 = New DCSCustomControls.LabelDCS()
        Me.txtMobileNo = New DCSCustomControls.LabelDCS()
        Me.LabelDCS6 = New DCSCustomControls.LabelDCS()
        Me.chkGiftVoucher = New System.Windows.Forms.CheckBox()
        Me.txtGiftVchText = New DCSCustomControls.LabelDCS()
        Me.LabelDCS11 = New DCSCustomControls.LabelDCS()
        Me.txtGiftVchhStartDate = New DCSCustomControls.LabelDCS()
        Me.LabelDCS9 = New DCSCustomControls.LabelDCS()
        Me.txtGiftVchno = New DCSCustomControls.LabelDCS()
        Me.LabelDCS2 = New DCSCustomControls.LabelDCS()
        Me.fraPoints = New System.Windows.Forms.GroupBox()
        Me.txtDiscount = New DCSCustomControls.TextBoxDCS()
        Me.chkRedeemPoints = New System.Windows.Forms.CheckBox()
        Me.lblDiscountProvided = New DCSCustomControls.LabelDCS()
        Me.LabelDCS4 = New DCSCustomControls.LabelDCS()
        Me.lblBalance = New DCSCustomControls.LabelDCS()
        Me.TabMain = New TabControlWithoutHeader.Dotnetrix.Samples.VB.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.fraGiftVoucher.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.fraPoints.SuspendLayout()
        Me.TabMain.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelDCS1
        '
        Me.LabelDCS1.AutoSize = True
        Me.LabelDCS1.BackColor = System.Drawing.Color.Transparent
        Me.LabelDCS1.DisableRightButtonSwap = False
        Me.LabelDCS1.Location = New System.Drawing.Point(136, 100)
        Me.LabelDCS1.Name = "LabelDCS1"
        Me.LabelDCS1.SecondaryText = Nothing
        Me.LabelDCS1.Size = New System.Drawing.Size(124, 21)
        Me.LabelDCS1.TabIndex = 0
        Me.LabelDCS1.Text = "Customer Points"
        '
        'lblCustomerPoints
        '
        Me.lblCustomerPoints.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCustomerPoints.DisableRightButtonSwap = False
        Me.lblCustomerPoints.Location = New System.Drawing.Point(337, 100)
        Me.lblCustomerPoints.Name = "lblCustomerPoints"
        Me.lblCustomerPoints.SecondaryText = Nothing
        Me.lblCustomerPoints.Size = New System.Drawing.Size(150, 24)
        Me.lblCustomerPoints.TabIndex = 1
        Me.lblCustomerPoints.Text = "0000"
        '
        'LabelDCS3
        '
        Me.LabelDCS3.AutoSize = True
        Me.LabelDCS3.BackColor = System.Drawing.Color.Transparent
        Me.LabelDCS3.DisableRightButtonSwap = False
        Me.LabelDCS3.Location = New System.Drawing.Point(136, 154)
        Me.LabelDCS3.Name = "LabelDCS3"
        Me.LabelDCS3.SecondaryText = Nothing
        Me.LabelDCS3.Size = New System.Drawing.Size(98, 21)
        Me.LabelDCS3.TabIndex = 2
        Me.LabelDCS3.Text = "Target Points"
        '
        'lblTargetPOints
        '
        Me.lblTargetPOints.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTargetPOints.DisableRightButtonSwap = False
        Me.lblTargetPOints.Location = New System.Drawing.Point(337, 152)
        Me.lblTargetPOints.Name = "lblTargetPOints"
        Me.lblTargetPOints.SecondaryText = Nothing
        Me.lblTargetPOints.Size = New System.Drawing.Size(150, 24)
        Me.lblTargetPOints.TabIndex = 3
        Me.lblTargetPOints.Text = "0000"
        '
        'lblPointsToSettle
        '
        Me.lblPointsToSettle.AutoSize = True
        Me.lblPointsToSettle.BackColor = System.Drawing.Color.Transparent
        Me.lblPointsToSettle.DisableRightButtonSwap = False
        Me.lblPointsToSettle.Location = New System.Drawing.Point(136, 208)
        Me.lblPointsToSettle.Name = "lblPointsToSettle"
        Me.lblPointsToSettle.SecondaryText = Nothing
        Me.lblPointsToSettle.Size = New System.Drawing.Size(151, 21)
        Me.lblPointsToSettle.TabIndex = 4
        Me.lblPointsToSettle.Text = "Points To Settle Now"
        '
        'txtSettledPOints
        '
        Me.txtSettledPOints.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.TypeDecimal
        Me.txtSettledPOints.DecimalPlaces = 2
        Me.txtSettledPOints.FocusBackColor = System.Drawing.Color.White
        Me.txtSettledPOints.FocusForeColor = System.Drawing.Color.Black
        Me.txtSettledPOints.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Italic)
        Me.txtSettledPOints.ForeColor = System.Drawing.Color.Silver
        Me.txtSettledPOints.InlineText = Nothing
        Me.txtSettledPOints.IsNegativeAllowed = False
        Me.txtSettledPOints.Location = New System.Drawing.Point(337, 204)
        Me.txtSettledPOints.MaxLines = 0R
        Me.txtSettledPOints.MaxValue = 0R
        Me.txtSettledPOints.MinValue = 0R
        Me.txtSettledPOints.MyFont = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSettledPOints.Name = "txtSettledPOints"
        Me.txtSettledPOints.ShowSearchButton = False
        Me.txtSettledPOints.Size = New System.Drawing.Size(150, 29)
        Me.txtSettledPOints.SuppressNavigation = False
        Me.txtSettledPOints.TabIndex = 0
        Me.txtSettledPOints.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.AllDecimal
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.FlatAppearance.BorderSize = 0
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = My.Resources.Resources.save211
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(452, 421)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(121, 43)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "&Save [F5]"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnclose
        '
        Me.btnclose.BackColor = System.Drawing.Color.Transparent
        Me.btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnclose.FlatAppearance.BorderSize = 0
        Me.btnclose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnclose.Image = My.Resources.Resources.close21
        Me.btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnclose.Location = New System.Drawing.Point(579, 421)
        Me.btnclose.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(121, 43)
        Me.btnclose.TabIndex = 7
        Me.btnclose.Text = "Close"
        Me.btnclose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnclose.UseVisualStyleBackColor = False
        '
        'fraGiftVoucher
        '
        Me.fraGiftVoucher.BackColor = System.Drawing.Color.Transparent
        Me.fraGiftVoucher.BackgroundImage = CType(resources.GetObject("fraGiftVoucher.BackgroundImage"), System.Drawing.Image)
        Me.fraGiftVoucher.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.fraGiftVoucher.Controls.Add(Me.txtGiftVoucherNAme)
        Me.fraGiftVoucher.Controls.Add(Me.Panel1)
        Me.fraGiftVoucher.Controls.Add(Me.txtMobileNo)
        Me.fraGiftVoucher.Controls.Add(Me.LabelDCS6)
        Me.fraGiftVoucher.Controls.Add(Me.chkGiftVoucher)
        Me.fraGiftVoucher.Controls.Add(Me.txtGiftVchText)
        Me.fraGiftVoucher.Controls.Add(Me.LabelDCS11)
        Me.fraGiftVoucher.Controls.Add(Me.txtGiftVchhStartDate)
        Me.fraGiftVoucher.Controls.Add(Me.LabelDCS9)
        Me.fraGiftVoucher.Controls.Add(Me.txtGiftVchno)
        Me.fraGiftVoucher.Controls.Add(Me.LabelDCS2)
        Me.fraGiftVoucher.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fraGiftVoucher.Location = New System.Drawing.Point(3, 3)
        Me.fraGiftVoucher.Name = "fraGiftVoucher"
        Me.fraGiftVoucher.Size = New System.Drawing.Size(698, 362)
        Me.fraGiftVoucher.TabIndex = 9
        Me.fraGiftVoucher.TabStop = False
        '
        'txtGiftVoucherNAme
        '
        Me.txtGiftVoucherNAme.BackColor = System.Drawing.Color.Transparent
        Me.txtGiftVoucherNAme.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGiftVoucherNAme.DisableRightButtonSwap = False
        Me.txtGiftVoucherNAme.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGiftVoucherNAme.Location = New System.Drawing.Point(342, 41)
        Me.txtGiftVoucherNAme.Name = "txtGiftVoucherNAme"
        Me.txtGiftVoucherNAme.SecondaryText = Nothing
        Me.txtGiftVoucherNAme.Size = New System.Drawing.Size(340, 34)
        Me.txtGiftVoucherNAme.TabIndex = 13
        Me.txtGiftVoucherNAme.Text = "XXX"
        Me.txtGiftVoucherNAme.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.txtgiftVchValue)
        Me.Panel1.Controls.Add(Me.LabelDCS7)
        Me.Panel1.Location = New System.Drawing.Point(342, 78)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(340, 93)
        Me.Panel1.TabIndex = 12
        '
        'txtgiftVchValue
        '
        Me.txtgiftVchValue.BackColor = System.Drawing.Color.Transparent
        Me.txtgiftVchValue.DisableRightButtonSwap = False
        Me.txtgiftVchValue.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtgiftVchValue.Location = New System.Drawing.Point(17, 38)
        Me.txtgiftVchValue.Name = "txtgiftVchValue"
        Me.txtgiftVchValue.SecondaryText = Nothing
        Me.txtgiftVchValue.Size = New System.Drawing.Size(310, 44)
        Me.txtgiftVchValue.TabIndex = 4
        Me.txtgiftVchValue.Text = "0000"
        Me.txtgiftVchValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDCS7
        '
        Me.LabelDCS7.AutoSize = True
        Me.LabelDCS7.BackColor = System.Drawing.Color.Transparent
        Me.LabelDCS7.DisableRightButtonSwap = False
        Me.LabelDCS7.Location = New System.Drawing.Point(3, 3)
        Me.LabelDCS7.Name = "LabelDCS7"
        Me.LabelDCS7.SecondaryText = Nothing
        Me.LabelDCS7.Size = New System.Drawing.Size(174, 21)
        Me.LabelDCS7.TabIndex = 3
        Me.LabelDCS7.Text = "Gift Voucher Value Each"
        '
        'txtMobileNo
        '
        Me.txtMobileNo.BackColor = System.Drawing.Color.White
        Me.txtMobileNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMobileNo.DisableRightButtonSwap = False
        Me.txtMobileNo.Location = New System.Drawing.Point(437, 234)
        Me.txtMobileNo.Name = "txtMobileNo"
        Me.txtMobileNo.SecondaryText = Nothing
        Me.txtMobileNo.Size = New System.Drawing.Size(245, 24)
        Me.txtMobileNo.TabIndex = 11
        Me.txtMobileNo.Text = "0000"
        '
        'LabelDCS6
        '
        Me.LabelDCS6.AutoSize = True
        Me.LabelDCS6.BackColor = System.Drawing.Color.Transparent
        Me.LabelDCS6.DisableRightButtonSwap = False
        Me.LabelDCS6.Location = New System.Drawing.Point(441, 78)
        Me.LabelDCS6.Name = "LabelDCS6"
        Me.LabelDCS6.SecondaryText = Nothing
        Me.LabelDCS6.Size = New System.Drawing.Size(79, 21)
        Me.LabelDCS6.TabIndex = 10
        Me.LabelDCS6.Text = "MobileNo"
        '
        'chkGiftVoucher
        '
        Me.chkGiftVoucher.AutoSize = True
        Me.chkGiftVoucher.Location = New System.Drawing.Point(532, 206)
        Me.chkGiftVoucher.Name = "chkGiftVoucher"
        Me.chkGiftVoucher.Size = New System.Drawing.Size(150, 25)
        Me.chkGiftVoucher.TabIndex = 9
        Me.chkGiftVoucher.Text = "Issue GiftVoucher"
        Me.chkGiftVoucher.UseVisualStyleBackColor = True
        '
        'txtGiftVchText
        '
        Me.txtGiftVchText.BackColor = System.Drawing.Color.White
        Me.txtGiftVchText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGiftVchText.DisableRightButtonSwap = False
        Me.txtGiftVchText.Location = New System.Drawing.Point(17, 273)
        Me.txtGiftVchText.Name = "txtGiftVchText"
        Me.txtGiftVchText.SecondaryText = Nothing
        Me.txtGiftVchText.Size = New System.Drawing.Size(669, 86)
        Me.txtGiftVchText.TabIndex = 8
        '
        'LabelDCS11
        '
        Me.LabelDCS11.AutoSize = True
        Me.LabelDCS11.BackColor = System.Drawing.Color.Transparent
        Me.LabelDCS11.DisableRightButtonSwap = False
        Me.LabelDCS11.ForeColor = System.Drawing.Color.White
        Me.LabelDCS11.Location = New System.Drawing.Point(313, 252)
        Me.LabelDCS11.Name = "LabelDCS11"
        Me.LabelDCS11.SecondaryText = Nothing
        Me.LabelDCS11.Size = New System.Drawing.Size(57, 21)
        Me.LabelDCS11.TabIndex = 7
        Me.LabelDCS11.Text = "Details"
        '
        'txtGiftVchhStartDate
        '
        Me.txtGiftVchhStartDate.BackColor = System.Drawing.Color.Transparent
        Me.txtGiftVchhStartDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGiftVchhStartDate.DisableRightButtonSwap = False
        Me.txtGiftVchhStartDate.Location = New System.Drawing.Point(211, 174)
        Me.txtGiftVchhStartDate.Name = "txtGiftVchhStartDate"
        Me.txtGiftVchhStartDate.SecondaryText = Nothing
        Me.txtGiftVchhStartDate.Size = New System.Drawing.Size(471, 24)
        Me.txtGiftVchhStartDate.TabIndex = 6
        Me.txtGiftVchhStartDate.Text = "from date to date"
        '
        'LabelDCS9
        '
        Me.LabelDCS9.AutoSize = True
        Me.LabelDCS9.BackColor = System.Drawing.Color.Transparent
        Me.LabelDCS9.DisableRightButtonSwap = False
        Me.LabelDCS9.Location = New System.Drawing.Point(207, 153)
        Me.LabelDCS9.Name = "LabelDCS9"
        Me.LabelDCS9.SecondaryText = Nothing
        Me.LabelDCS9.Size = New System.Drawing.Size(109, 21)
        Me.LabelDCS9.TabIndex = 5
        Me.LabelDCS9.Text = "Validity Period"
        '
        'txtGiftVchno
        '
        Me.txtGiftVchno.BackColor = System.Drawing.Color.Transparent
        Me.txtGiftVchno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGiftVchno.DisableRightButtonSwap = False
        Me.txtGiftVchno.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGiftVchno.Location = New System.Drawing.Point(17, 229)
        Me.txtGiftVchno.Name = "txtGiftVchno"
        Me.txtGiftVchno.SecondaryText = Nothing
        Me.txtGiftVchno.Size = New System.Drawing.Size(245, 34)
        Me.txtGiftVchno.TabIndex = 2
        Me.txtGiftVchno.Text = "0000"
        Me.txtGiftVchno.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDCS2
        '
        Me.LabelDCS2.AutoSize = True
        Me.LabelDCS2.BackColor = System.Drawing.Color.Transparent
        Me.LabelDCS2.DisableRightButtonSwap = False
        Me.LabelDCS2.Location = New System.Drawing.Point(338, 10)
        Me.LabelDCS2.Name = "LabelDCS2"
        Me.LabelDCS2.SecondaryText = Nothing
        Me.LabelDCS2.Size = New System.Drawing.Size(344, 21)
        Me.LabelDCS2.TabIndex = 1
        Me.LabelDCS2.Text = "Hi You Have Won a Gift Voucher Gift Voucher ##"
        '
        'fraPoints
        '
        Me.fraPoints.BackColor = System.Drawing.Color.Transparent
        Me.fraPoints.Controls.Add(Me.txtDiscount)
        Me.fraPoints.Controls.Add(Me.chkRedeemPoints)
        Me.fraPoints.Controls.Add(Me.lblDiscountProvided)
        Me.fraPoints.Controls.Add(Me.LabelDCS4)
        Me.fraPoints.Controls.Add(Me.lblBalance)
        Me.fraPoints.Controls.Add(Me.lblTargetPOints)
        Me.fraPoints.Controls.Add(Me.LabelDCS1)
        Me.fraPoints.Controls.Add(Me.lblCustomerPoints)
        Me.fraPoints.Controls.Add(Me.LabelDCS3)
        Me.fraPoints.Controls.Add(Me.txtSettledPOints)
        Me.fraPoints.Controls.Add(Me.lblPointsToSettle)
        Me.fraPoints.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fraPoints.Location = New System.Drawing.Point(3, 3)
        Me.fraPoints.Name = "fraPoints"
        Me.fraPoints.Size = New System.Drawing.Size(698, 362)
        Me.fraPoints.TabIndex = 10
        Me.fraPoints.TabStop = False
        Me.fraPoints.Text = "Customer Points"
        '
        'txtDiscount
        '
        Me.txtDiscount.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.TypeDecimal
        Me.txtDiscount.DecimalPlaces = 2
        Me.txtDiscount.Enabled = False
        Me.txtDiscount.FocusBackColor = System.Drawing.Color.White
        Me.txtDiscount.FocusForeColor = System.Drawing.Color.Black
        Me.txtDiscount.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Italic)
        Me.txtDiscount.ForeColor = System.Drawing.Color.Silver
        Me.txtDiscount.InlineText = Nothing
        Me.txtDiscount.IsNegativeAllowed = False
        Me.txtDiscount.Location = New System.Drawing.Point(337, 251)
        Me.txtDiscount.MaxLines = 0R
        Me.txtDiscount.MaxValue = 0R
        Me.txtDiscount.MinValue = 0R
        Me.txtDiscount.MyFont = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiscount.Name = "txtDiscount"
        Me.txtDiscount.ShowSearchButton = False
        Me.txtDiscount.Size = New System.Drawing.Size(150, 29)
        Me.txtDiscount.SuppressNavigation = False
        Me.txtDiscount.TabIndex = 21
        Me.txtDiscount.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.AllDecimal
        '
        'chkRedeemPoints
        '
        Me.chkRedeemPoints.AutoSize = True
        Me.chkRedeemPoints.Checked = True
        Me.chkRedeemPoints.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRedeemPoints.Location = New System.Drawing.Point(518, 204)
        Me.chkRedeemPoints.Name = "chkRedeemPoints"
        Me.chkRedeemPoints.Size = New System.Drawing.Size(132, 25)
        Me.chkRedeemPoints.TabIndex = 20
        Me.chkRedeemPoints.Text = "Redeem Points"
        Me.chkRedeemPoints.UseVisualStyleBackColor = True
        '
        'lblDiscountProvided
        '
        Me.lblDiscountProvided.AutoSize = True
        Me.lblDiscountProvided.BackColor = System.Drawing.Color.Transparent
        Me.lblDiscountProvided.DisableRightButtonSwap = False
        Me.lblDiscountProvided.Location = New System.Drawing.Point(136, 259)
        Me.lblDiscountProvided.Name = "lblDiscountProvided"
        Me.lblDiscountProvided.SecondaryText = Nothing
        Me.lblDiscountProvided.Size = New System.Drawing.Size(137, 21)
        Me.lblDiscountProvided.TabIndex = 19
        Me.lblDiscountProvided.Text = "Discount Provided"
        '
        'LabelDCS4
        '
        Me.LabelDCS4.AutoSize = True
        Me.LabelDCS4.BackColor = System.Drawing.Color.Transparent
        Me.LabelDCS4.DisableRightButtonSwap = False
        Me.LabelDCS4.Location = New System.Drawing.Point(136, 310)
        Me.LabelDCS4.Name = "LabelDCS4"
        Me.LabelDCS4.SecondaryText = Nothing
        Me.LabelDCS4.Size = New System.Drawing.Size(91, 21)
        Me.LabelDCS4.TabIndex = 17
        Me.LabelDCS4.Text = "Bill Amount"
        '
        'lblBalance
        '
        Me.lblBalance.BackColor = System.Drawing.Color.Black
        Me.lblBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBalance.DisableRightButtonSwap = False
        Me.lblBalance.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalance.ForeColor = System.Drawing.Color.White
        Me.lblBalance.Location = New System.Drawing.Point(337, 298)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.SecondaryText = Nothing
        Me.lblBalance.Size = New System.Drawing.Size(221, 41)
        Me.lblBalance.TabIndex = 16
        Me.lblBalance.Text = "00.00"
        Me.lblBalance.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabMain
        '
        Me.TabMain.Controls.Add(Me.TabPage1)
        Me.TabMain.Controls.Add(Me.TabPage2)
        Me.TabMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabMain.Location = New System.Drawing.Point(0, 0)
        Me.TabMain.Name = "TabMain"
        Me.TabMain.SelectedIndex = 0
        Me.TabMain.Size = New System.Drawing.Size(712, 403)
        Me.TabMain.TabIndex = 11
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.fraPoints)
        Me.TabPage1.Location = New System.Drawing.Point(4, 31)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(704, 368)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.fraGiftVoucher)
        Me.TabPage2.Location = New System.Drawing.Point(4, 31)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(704, 368)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'frmcustomerpointsSettling
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(712, 477)
        Me.Controls.Add(Me.TabMain)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnclose)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmcustomerpointsSettling"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Customer Points Settliement"
        Me.fraGiftVoucher.ResumeLayout(False)
        Me.fraGiftVoucher.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.fraPoints.ResumeLayout(False)
        Me.fraPoints.PerformLayout()
        Me.TabMain.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LabelDCS1 As DCSCustomControls.LabelDCS
    Friend WithEvents lblCustomerPoints As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS3 As DCSCustomControls.LabelDCS
    Friend WithEvents lblTargetPOints As DCSCustomControls.LabelDCS
    Friend WithEvents lblPointsToSettle As DCSCustomControls.LabelDCS
    Friend WithEvents txtSettledPOints As DCSCustomControls.TextBoxDCS
    Friend WithEvents btnSave As Button
    Friend WithEvents btnclose As Button
    Friend WithEvents fraGiftVoucher As GroupBox
    Friend WithEvents txtGiftVchText As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS11 As DCSCustomControls.LabelDCS
    Friend WithEvents txtGiftVchhStartDate As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS9 As DCSCustomControls.LabelDCS
    Friend WithEvents txtgiftVchValue As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS7 As DCSCustomControls.LabelDCS
    Friend WithEvents txtGiftVchno As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS2 As DCSCustomControls.LabelDCS
    Friend WithEvents chkGiftVoucher As CheckBox
    Friend WithEvents fraPoints As GroupBox
    Friend WithEvents TabMain As TabControlWithoutHeader.Dotnetrix.Samples.VB.TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents txtMobileNo As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS6 As DCSCustomControls.LabelDCS
    Friend WithEvents Panel1 As Panel
    Friend WithEvents txtGiftVoucherNAme As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS4 As DCSCustomControls.LabelDCS
    Friend WithEvents lblBalance As DCSCustomControls.LabelDCS
    Friend WithEvents txtDiscount As DCSCustomControls.TextBoxDCS
    Friend WithEvents chkRedeemPoints As CheckBox
    Friend WithEvents lblDiscountProvided As DCSCustomControls.LabelDCS
End Class
