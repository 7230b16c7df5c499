<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmcashDesk
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblParty = New DCSCustomControls.LabelDCS()
        Me.lblBillCaption = New DCSCustomControls.LabelDCS()
        Me.lblBillAmount = New DCSCustomControls.LabelDCS()
        Me.lblCash = New DCSCustomControls.LabelDCS()
        Me.txtCash = New DCSCustomControls.TextBoxDCS()
        Me.lblCard = New DCSCustomControls.LabelDCS()
        Me.cboCardLedger = New DCSCustomControls.ComboBoxDCS()
        Me.txtCardAmount = New DCSCustomControls.TextBoxDCS()
        Me.txtCardNotes = New DCSCustomControls.TextBoxDCS()
        Me.lblWallet = New DCSCustomControls.LabelDCS()
        Me.cboWalletLedger = New DCSCustomControls.ComboBoxDCS()
        Me.txtWalletAmount = New DCSCustomControls.TextBoxDCS()
        Me.txtWalletNotes = New DCSCustomControls.TextBoxDCS()
        Me.lblCheque = New DCSCustomControls.LabelDCS()
        Me.cboChequeLedger = New DCSCustomControls.ComboBoxDCS()
        Me.txtChequeAmount = New DCSCustomControls.TextBoxDCS()
        Me.txtChequeNo = New DCSCustomControls.TextBoxDCS()
        Me.dtpChequeDate = New System.Windows.Forms.DateTimePicker()
        Me.lblCredit = New DCSCustomControls.LabelDCS()
        Me.txtCreditAmount = New DCSCustomControls.TextBoxDCS()
        Me.lblTenderedCaption = New DCSCustomControls.LabelDCS()
        Me.lblTendered = New DCSCustomControls.LabelDCS()
        Me.lblBalanceCaption = New DCSCustomControls.LabelDCS()
        Me.lblBalance = New DCSCustomControls.LabelDCS()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblParty
        '
        Me.lblParty.DisableRightButtonSwap = False
        Me.lblParty.Location = New System.Drawing.Point(12, 10)
        Me.lblParty.Name = "lblParty"
        Me.lblParty.SecondaryText = Nothing
        Me.lblParty.Size = New System.Drawing.Size(590, 25)
        Me.lblParty.TabIndex = 1
        Me.lblParty.Text = "Customer"
        Me.lblParty.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'lblBillCaption
        '
        Me.lblBillCaption.DisableRightButtonSwap = False
        Me.lblBillCaption.Location = New System.Drawing.Point(12, 45)
        Me.lblBillCaption.Name = "lblBillCaption"
        Me.lblBillCaption.SecondaryText = Nothing
        Me.lblBillCaption.Size = New System.Drawing.Size(120, 35)
        Me.lblBillCaption.TabIndex = 2
        Me.lblBillCaption.Text = "Bill Amount"
        Me.lblBillCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBillAmount
        '
        Me.lblBillAmount.DisableRightButtonSwap = False
        Me.lblBillAmount.Location = New System.Drawing.Point(270, 45)
        Me.lblBillAmount.Name = "lblBillAmount"
        Me.lblBillAmount.SecondaryText = Nothing
        Me.lblBillAmount.Size = New System.Drawing.Size(330, 35)
        Me.lblBillAmount.TabIndex = 3
        Me.lblBillAmount.Text = "0.00"
        Me.lblBillAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCash
        '
        Me.lblCash.DisableRightButtonSwap = False
        Me.lblCash.Location = New System.Drawing.Point(12, 95)
        Me.lblCash.Name = "lblCash"
        Me.lblCash.SecondaryText = Nothing
        Me.lblCash.Size = New System.Drawing.Size(80, 30)
        Me.lblCash.TabIndex = 4
        Me.lblCash.Text = "Cash"
        '
        'txtCash
        '
        Me.txtCash.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtCash.DecimalPlaces = 2
        Me.txtCash.FocusBackColor = System.Drawing.Color.White
        Me.txtCash.FocusForeColor = System.Drawing.Color.Black
        Me.txtCash.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCash.InlineText = Nothing
        Me.txtCash.IsNegativeAllowed = False
        Me.txtCash.Location = New System.Drawing.Point(270, 92)
        Me.txtCash.MaxLines = 0R
        Me.txtCash.MaxValue = 0R
        Me.txtCash.MinValue = 0R
        Me.txtCash.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtCash.Name = "txtCash"
        Me.txtCash.ShowSearchButton = False
        Me.txtCash.Size = New System.Drawing.Size(110, 32)
        Me.txtCash.SuppressNavigation = False
        Me.txtCash.TabIndex = 5
        Me.txtCash.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        Me.txtCash.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCard
        '
        Me.lblCard.DisableRightButtonSwap = False
        Me.lblCard.Location = New System.Drawing.Point(12, 138)
        Me.lblCard.Name = "lblCard"
        Me.lblCard.SecondaryText = Nothing
        Me.lblCard.Size = New System.Drawing.Size(80, 25)
        Me.lblCard.TabIndex = 6
        Me.lblCard.Text = "Card"
        '
        'cboCardLedger
        '
        Me.cboCardLedger.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCardLedger.FocusBackColor = System.Drawing.Color.White
        Me.cboCardLedger.FocusForeColor = System.Drawing.Color.Black
        Me.cboCardLedger.FormattingEnabled = True
        Me.cboCardLedger.Location = New System.Drawing.Point(95, 135)
        Me.cboCardLedger.Name = "cboCardLedger"
        Me.cboCardLedger.Size = New System.Drawing.Size(170, 25)
        Me.cboCardLedger.StrictItemSelect = False
        Me.cboCardLedger.SuppressNavigation = False
        Me.cboCardLedger.TabIndex = 7
        '
        'txtCardAmount
        '
        Me.txtCardAmount.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtCardAmount.DecimalPlaces = 2
        Me.txtCardAmount.FocusBackColor = System.Drawing.Color.White
        Me.txtCardAmount.FocusForeColor = System.Drawing.Color.Black
        Me.txtCardAmount.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCardAmount.InlineText = Nothing
        Me.txtCardAmount.IsNegativeAllowed = False
        Me.txtCardAmount.Location = New System.Drawing.Point(270, 135)
        Me.txtCardAmount.MaxLines = 0R
        Me.txtCardAmount.MaxValue = 0R
        Me.txtCardAmount.MinValue = 0R
        Me.txtCardAmount.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtCardAmount.Name = "txtCardAmount"
        Me.txtCardAmount.ShowSearchButton = False
        Me.txtCardAmount.Size = New System.Drawing.Size(110, 25)
        Me.txtCardAmount.SuppressNavigation = False
        Me.txtCardAmount.TabIndex = 8
        Me.txtCardAmount.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        Me.txtCardAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCardNotes
        '
        Me.txtCardNotes.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.AlphaNumeric
        Me.txtCardNotes.DecimalPlaces = 0
        Me.txtCardNotes.FocusBackColor = System.Drawing.Color.White
        Me.txtCardNotes.FocusForeColor = System.Drawing.Color.Black
        Me.txtCardNotes.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCardNotes.InlineText = "Card No"
        Me.txtCardNotes.IsNegativeAllowed = False
        Me.txtCardNotes.Location = New System.Drawing.Point(385, 135)
        Me.txtCardNotes.MaxLines = 0R
        Me.txtCardNotes.MaxValue = 0R
        Me.txtCardNotes.MinValue = 0R
        Me.txtCardNotes.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtCardNotes.Name = "txtCardNotes"
        Me.txtCardNotes.ShowSearchButton = False
        Me.txtCardNotes.Size = New System.Drawing.Size(110, 25)
        Me.txtCardNotes.SuppressNavigation = False
        Me.txtCardNotes.TabIndex = 9
        Me.txtCardNotes.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'lblWallet
        '
        Me.lblWallet.DisableRightButtonSwap = False
        Me.lblWallet.Location = New System.Drawing.Point(12, 173)
        Me.lblWallet.Name = "lblWallet"
        Me.lblWallet.SecondaryText = Nothing
        Me.lblWallet.Size = New System.Drawing.Size(80, 25)
        Me.lblWallet.TabIndex = 10
        Me.lblWallet.Text = "Wallet"
        '
        'cboWalletLedger
        '
        Me.cboWalletLedger.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWalletLedger.FocusBackColor = System.Drawing.Color.White
        Me.cboWalletLedger.FocusForeColor = System.Drawing.Color.Black
        Me.cboWalletLedger.FormattingEnabled = True
        Me.cboWalletLedger.Location = New System.Drawing.Point(95, 170)
        Me.cboWalletLedger.Name = "cboWalletLedger"
        Me.cboWalletLedger.Size = New System.Drawing.Size(170, 25)
        Me.cboWalletLedger.StrictItemSelect = False
        Me.cboWalletLedger.SuppressNavigation = False
        Me.cboWalletLedger.TabIndex = 11
        '
        'txtWalletAmount
        '
        Me.txtWalletAmount.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtWalletAmount.DecimalPlaces = 2
        Me.txtWalletAmount.FocusBackColor = System.Drawing.Color.White
        Me.txtWalletAmount.FocusForeColor = System.Drawing.Color.Black
        Me.txtWalletAmount.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWalletAmount.InlineText = Nothing
        Me.txtWalletAmount.IsNegativeAllowed = False
        Me.txtWalletAmount.Location = New System.Drawing.Point(270, 170)
        Me.txtWalletAmount.MaxLines = 0R
        Me.txtWalletAmount.MaxValue = 0R
        Me.txtWalletAmount.MinValue = 0R
        Me.txtWalletAmount.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtWalletAmount.Name = "txtWalletAmount"
        Me.txtWalletAmount.ShowSearchButton = False
        Me.txtWalletAmount.Size = New System.Drawing.Size(110, 25)
        Me.txtWalletAmount.SuppressNavigation = False
        Me.txtWalletAmount.TabIndex = 12
        Me.txtWalletAmount.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        Me.txtWalletAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtWalletNotes
        '
        Me.txtWalletNotes.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.AlphaNumeric
        Me.txtWalletNotes.DecimalPlaces = 0
        Me.txtWalletNotes.FocusBackColor = System.Drawing.Color.White
        Me.txtWalletNotes.FocusForeColor = System.Drawing.Color.Black
        Me.txtWalletNotes.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWalletNotes.InlineText = "Reference"
        Me.txtWalletNotes.IsNegativeAllowed = False
        Me.txtWalletNotes.Location = New System.Drawing.Point(385, 170)
        Me.txtWalletNotes.MaxLines = 0R
        Me.txtWalletNotes.MaxValue = 0R
        Me.txtWalletNotes.MinValue = 0R
        Me.txtWalletNotes.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtWalletNotes.Name = "txtWalletNotes"
        Me.txtWalletNotes.ShowSearchButton = False
        Me.txtWalletNotes.Size = New System.Drawing.Size(110, 25)
        Me.txtWalletNotes.SuppressNavigation = False
        Me.txtWalletNotes.TabIndex = 13
        Me.txtWalletNotes.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'lblCheque
        '
        Me.lblCheque.DisableRightButtonSwap = False
        Me.lblCheque.Location = New System.Drawing.Point(12, 208)
        Me.lblCheque.Name = "lblCheque"
        Me.lblCheque.SecondaryText = Nothing
        Me.lblCheque.Size = New System.Drawing.Size(80, 25)
        Me.lblCheque.TabIndex = 14
        Me.lblCheque.Text = "Cheque"
        '
        'cboChequeLedger
        '
        Me.cboChequeLedger.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboChequeLedger.FocusBackColor = System.Drawing.Color.White
        Me.cboChequeLedger.FocusForeColor = System.Drawing.Color.Black
        Me.cboChequeLedger.FormattingEnabled = True
        Me.cboChequeLedger.Location = New System.Drawing.Point(95, 205)
        Me.cboChequeLedger.Name = "cboChequeLedger"
        Me.cboChequeLedger.Size = New System.Drawing.Size(170, 25)
        Me.cboChequeLedger.StrictItemSelect = False
        Me.cboChequeLedger.SuppressNavigation = False
        Me.cboChequeLedger.TabIndex = 15
        '
        'txtChequeAmount
        '
        Me.txtChequeAmount.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtChequeAmount.DecimalPlaces = 2
        Me.txtChequeAmount.FocusBackColor = System.Drawing.Color.White
        Me.txtChequeAmount.FocusForeColor = System.Drawing.Color.Black
        Me.txtChequeAmount.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChequeAmount.InlineText = Nothing
        Me.txtChequeAmount.IsNegativeAllowed = False
        Me.txtChequeAmount.Location = New System.Drawing.Point(270, 205)
        Me.txtChequeAmount.MaxLines = 0R
        Me.txtChequeAmount.MaxValue = 0R
        Me.txtChequeAmount.MinValue = 0R
        Me.txtChequeAmount.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtChequeAmount.Name = "txtChequeAmount"
        Me.txtChequeAmount.ShowSearchButton = False
        Me.txtChequeAmount.Size = New System.Drawing.Size(110, 25)
        Me.txtChequeAmount.SuppressNavigation = False
        Me.txtChequeAmount.TabIndex = 16
        Me.txtChequeAmount.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        Me.txtChequeAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtChequeNo
        '
        Me.txtChequeNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.AlphaNumeric
        Me.txtChequeNo.DecimalPlaces = 0
        Me.txtChequeNo.FocusBackColor = System.Drawing.Color.White
        Me.txtChequeNo.FocusForeColor = System.Drawing.Color.Black
        Me.txtChequeNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChequeNo.InlineText = "Cheque No"
        Me.txtChequeNo.IsNegativeAllowed = False
        Me.txtChequeNo.Location = New System.Drawing.Point(385, 205)
        Me.txtChequeNo.MaxLines = 0R
        Me.txtChequeNo.MaxValue = 0R
        Me.txtChequeNo.MinValue = 0R
        Me.txtChequeNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtChequeNo.Name = "txtChequeNo"
        Me.txtChequeNo.ShowSearchButton = False
        Me.txtChequeNo.Size = New System.Drawing.Size(110, 25)
        Me.txtChequeNo.SuppressNavigation = False
        Me.txtChequeNo.TabIndex = 17
        Me.txtChequeNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'dtpChequeDate
        '
        Me.dtpChequeDate.CustomFormat = "dd/MMM/yyyy"
        Me.dtpChequeDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpChequeDate.Location = New System.Drawing.Point(500, 205)
        Me.dtpChequeDate.Name = "dtpChequeDate"
        Me.dtpChequeDate.Size = New System.Drawing.Size(105, 25)
        Me.dtpChequeDate.TabIndex = 18
        '
        'lblCredit
        '
        Me.lblCredit.DisableRightButtonSwap = False
        Me.lblCredit.Location = New System.Drawing.Point(12, 243)
        Me.lblCredit.Name = "lblCredit"
        Me.lblCredit.SecondaryText = Nothing
        Me.lblCredit.Size = New System.Drawing.Size(250, 25)
        Me.lblCredit.TabIndex = 19
        Me.lblCredit.Text = "Credit (on party account)"
        '
        'txtCreditAmount
        '
        Me.txtCreditAmount.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtCreditAmount.DecimalPlaces = 2
        Me.txtCreditAmount.FocusBackColor = System.Drawing.Color.White
        Me.txtCreditAmount.FocusForeColor = System.Drawing.Color.Black
        Me.txtCreditAmount.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCreditAmount.InlineText = Nothing
        Me.txtCreditAmount.IsNegativeAllowed = False
        Me.txtCreditAmount.Location = New System.Drawing.Point(270, 240)
        Me.txtCreditAmount.MaxLines = 0R
        Me.txtCreditAmount.MaxValue = 0R
        Me.txtCreditAmount.MinValue = 0R
        Me.txtCreditAmount.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtCreditAmount.Name = "txtCreditAmount"
        Me.txtCreditAmount.ShowSearchButton = False
        Me.txtCreditAmount.Size = New System.Drawing.Size(110, 25)
        Me.txtCreditAmount.SuppressNavigation = False
        Me.txtCreditAmount.TabIndex = 20
        Me.txtCreditAmount.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        Me.txtCreditAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTenderedCaption
        '
        Me.lblTenderedCaption.DisableRightButtonSwap = False
        Me.lblTenderedCaption.Location = New System.Drawing.Point(12, 285)
        Me.lblTenderedCaption.Name = "lblTenderedCaption"
        Me.lblTenderedCaption.SecondaryText = Nothing
        Me.lblTenderedCaption.Size = New System.Drawing.Size(120, 25)
        Me.lblTenderedCaption.TabIndex = 21
        Me.lblTenderedCaption.Text = "Tendered"
        '
        'lblTendered
        '
        Me.lblTendered.DisableRightButtonSwap = False
        Me.lblTendered.Location = New System.Drawing.Point(270, 285)
        Me.lblTendered.Name = "lblTendered"
        Me.lblTendered.SecondaryText = Nothing
        Me.lblTendered.Size = New System.Drawing.Size(110, 25)
        Me.lblTendered.TabIndex = 22
        Me.lblTendered.Text = "0.00"
        Me.lblTendered.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBalanceCaption
        '
        Me.lblBalanceCaption.DisableRightButtonSwap = False
        Me.lblBalanceCaption.Location = New System.Drawing.Point(385, 285)
        Me.lblBalanceCaption.Name = "lblBalanceCaption"
        Me.lblBalanceCaption.SecondaryText = Nothing
        Me.lblBalanceCaption.Size = New System.Drawing.Size(110, 25)
        Me.lblBalanceCaption.TabIndex = 23
        Me.lblBalanceCaption.Text = "Change"
        '
        'lblBalance
        '
        Me.lblBalance.DisableRightButtonSwap = False
        Me.lblBalance.Location = New System.Drawing.Point(385, 310)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.SecondaryText = Nothing
        Me.lblBalance.Size = New System.Drawing.Size(220, 35)
        Me.lblBalance.TabIndex = 24
        Me.lblBalance.Text = "0.00"
        Me.lblBalance.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSave
        '
        Me.btnSave.FlatAppearance.BorderSize = 0
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSave.Location = New System.Drawing.Point(12, 340)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(110, 52)
        Me.btnSave.TabIndex = 25
        Me.btnSave.Text = "Save [Enter]"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSave.UseVisualStyleBackColor = True
        Me.btnSave.Image = My.Resources.Resources.save211
        '
        'btnCancel
        '
        Me.btnCancel.FlatAppearance.BorderSize = 0
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCancel.Location = New System.Drawing.Point(130, 340)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(110, 52)
        Me.btnCancel.TabIndex = 26
        Me.btnCancel.Text = "Cancel [Esc]"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Image = My.Resources.Resources.close_NW
        '
        'frmcashDesk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(615, 400)
        Me.Controls.Add(Me.lblParty)
        Me.Controls.Add(Me.lblBillCaption)
        Me.Controls.Add(Me.lblBillAmount)
        Me.Controls.Add(Me.lblCash)
        Me.Controls.Add(Me.txtCash)
        Me.Controls.Add(Me.lblCard)
        Me.Controls.Add(Me.cboCardLedger)
        Me.Controls.Add(Me.txtCardAmount)
        Me.Controls.Add(Me.txtCardNotes)
        Me.Controls.Add(Me.lblWallet)
        Me.Controls.Add(Me.cboWalletLedger)
        Me.Controls.Add(Me.txtWalletAmount)
        Me.Controls.Add(Me.txtWalletNotes)
        Me.Controls.Add(Me.lblCheque)
        Me.Controls.Add(Me.cboChequeLedger)
        Me.Controls.Add(Me.txtChequeAmount)
        Me.Controls.Add(Me.txtChequeNo)
        Me.Controls.Add(Me.dtpChequeDate)
        Me.Controls.Add(Me.lblCredit)
        Me.Controls.Add(Me.txtCreditAmount)
        Me.Controls.Add(Me.lblTenderedCaption)
        Me.Controls.Add(Me.lblTendered)
        Me.Controls.Add(Me.lblBalanceCaption)
        Me.Controls.Add(Me.lblBalance)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCancel)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AcceptButton = Me.btnSave
        Me.CancelButton = Me.btnCancel
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmcashDesk"
        Me.Text = "Cash Desk"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblParty As DCSCustomControls.LabelDCS
    Friend WithEvents lblBillCaption As DCSCustomControls.LabelDCS
    Friend WithEvents lblBillAmount As DCSCustomControls.LabelDCS
    Friend WithEvents lblCash As DCSCustomControls.LabelDCS
    Friend WithEvents txtCash As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblCard As DCSCustomControls.LabelDCS
    Friend WithEvents cboCardLedger As DCSCustomControls.ComboBoxDCS
    Friend WithEvents txtCardAmount As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtCardNotes As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblWallet As DCSCustomControls.LabelDCS
    Friend WithEvents cboWalletLedger As DCSCustomControls.ComboBoxDCS
    Friend WithEvents txtWalletAmount As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtWalletNotes As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblCheque As DCSCustomControls.LabelDCS
    Friend WithEvents cboChequeLedger As DCSCustomControls.ComboBoxDCS
    Friend WithEvents txtChequeAmount As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtChequeNo As DCSCustomControls.TextBoxDCS
    Friend WithEvents dtpChequeDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblCredit As DCSCustomControls.LabelDCS
    Friend WithEvents txtCreditAmount As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblTenderedCaption As DCSCustomControls.LabelDCS
    Friend WithEvents lblTendered As DCSCustomControls.LabelDCS
    Friend WithEvents lblBalanceCaption As DCSCustomControls.LabelDCS
    Friend WithEvents lblBalance As DCSCustomControls.LabelDCS
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
