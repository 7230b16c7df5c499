<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAgent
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
        Me.components = New System.ComponentModel.Container()
        Me.lblName = New DCSCustomControls.LabelDCS()
        Me.lblAddress = New DCSCustomControls.LabelDCS()
        Me.lblPhone = New DCSCustomControls.LabelDCS()
        Me.lblEmail = New DCSCustomControls.LabelDCS()
        Me.lblWebsite = New DCSCustomControls.LabelDCS()
        Me.txtAddress = New DCSCustomControls.TextBoxDCS()
        Me.txtPhone = New DCSCustomControls.TextBoxDCS()
        Me.txtName = New DCSCustomControls.TextBoxDCS()
        Me.lblLocation = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelCust1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtLocation = New DCSCustomControls.TextBoxDCS()
        Me.txtEmail = New DCSCustomControls.TextBoxDCS()
        Me.TableLayoutPanelDCS1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblAgentDiscount = New DCSCustomControls.LabelDCS()
        Me.txtAgentDiscount = New DCSCustomControls.TextBoxDCS()
        Me.cboAgentLedgerName = New DCSCustomControls.ComboBoxDCS()
        Me.lblAgentCommission = New DCSCustomControls.LabelDCS()
        Me.txtAgentCommsion = New DCSCustomControls.TextBoxDCS()
        Me.tgsActive = New JCS.ToggleSwitch()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanelCust1.SuspendLayout()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.DisableRightButtonSwap = False
        Me.lblName.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblName.Location = New System.Drawing.Point(3, 12)
        Me.lblName.Name = "lblName"
        Me.lblName.SecondaryText = Nothing
        Me.lblName.Size = New System.Drawing.Size(229, 17)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name"
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.DisableRightButtonSwap = False
        Me.lblAddress.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblAddress.Location = New System.Drawing.Point(3, 82)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.SecondaryText = Nothing
        Me.lblAddress.Size = New System.Drawing.Size(229, 17)
        Me.lblAddress.TabIndex = 2
        Me.lblAddress.Text = "Address"
        '
        'lblPhone
        '
        Me.lblPhone.AutoSize = True
        Me.lblPhone.DisableRightButtonSwap = False
        Me.lblPhone.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblPhone.Location = New System.Drawing.Point(238, 161)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.SecondaryText = Nothing
        Me.lblPhone.Size = New System.Drawing.Size(163, 17)
        Me.lblPhone.TabIndex = 6
        Me.lblPhone.Text = "Phone"
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.DisableRightButtonSwap = False
        Me.lblEmail.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblEmail.Location = New System.Drawing.Point(3, 231)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.SecondaryText = Nothing
        Me.lblEmail.Size = New System.Drawing.Size(229, 17)
        Me.lblEmail.TabIndex = 8
        Me.lblEmail.Text = "Email"
        '
        'lblWebsite
        '
        Me.lblWebsite.AutoSize = True
        Me.lblWebsite.DisableRightButtonSwap = False
        Me.lblWebsite.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblWebsite.Location = New System.Drawing.Point(238, 231)
        Me.lblWebsite.Name = "lblWebsite"
        Me.lblWebsite.SecondaryText = Nothing
        Me.lblWebsite.Size = New System.Drawing.Size(163, 17)
        Me.lblWebsite.TabIndex = 10
        Me.lblWebsite.Text = "Agent LedgerName"
        '
        'txtAddress
        '
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.txtAddress, 3)
        Me.txtAddress.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.AlphaNumeric
        Me.txtAddress.DecimalPlaces = 0
        Me.txtAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAddress.FocusBackColor = System.Drawing.Color.White
        Me.txtAddress.FocusForeColor = System.Drawing.Color.Black
        Me.txtAddress.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtAddress.ForeColor = System.Drawing.Color.Silver
        Me.txtAddress.InlineText = "Enter Agent Address"
        Me.txtAddress.IsNegativeAllowed = False
        Me.txtAddress.Location = New System.Drawing.Point(3, 103)
        Me.txtAddress.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtAddress.MaxLength = 500
        Me.txtAddress.MaxLines = 0.0R
        Me.txtAddress.MaxValue = 0.0R
        Me.txtAddress.MinValue = 0.0R
        Me.txtAddress.Multiline = True
        Me.txtAddress.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.ShowSearchButton = False
        Me.txtAddress.Size = New System.Drawing.Size(476, 42)
        Me.txtAddress.SuppressNavigation = False
        Me.txtAddress.TabIndex = 3
        Me.txtAddress.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.CapitalFirstLetter
        '
        'txtPhone
        '
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.txtPhone, 2)
        Me.txtPhone.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Phone
        Me.txtPhone.DecimalPlaces = 0
        Me.txtPhone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPhone.FocusBackColor = System.Drawing.Color.White
        Me.txtPhone.FocusForeColor = System.Drawing.Color.Black
        Me.txtPhone.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtPhone.ForeColor = System.Drawing.Color.Silver
        Me.txtPhone.InlineText = "Enter Agent Phone"
        Me.txtPhone.IsNegativeAllowed = False
        Me.txtPhone.Location = New System.Drawing.Point(238, 182)
        Me.txtPhone.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPhone.MaxLength = 500
        Me.txtPhone.MaxLines = 0.0R
        Me.txtPhone.MaxValue = 0.0R
        Me.txtPhone.MinValue = 0.0R
        Me.txtPhone.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.ShowSearchButton = False
        Me.txtPhone.Size = New System.Drawing.Size(241, 25)
        Me.txtPhone.SuppressNavigation = False
        Me.txtPhone.TabIndex = 7
        Me.txtPhone.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.CapitalFirstLetter
        '
        'txtName
        '
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.txtName, 3)
        Me.txtName.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.AlphaNumeric
        Me.txtName.DecimalPlaces = 0
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtName.FocusBackColor = System.Drawing.Color.White
        Me.txtName.FocusForeColor = System.Drawing.Color.Black
        Me.txtName.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtName.ForeColor = System.Drawing.Color.Silver
        Me.txtName.InlineText = "Enter Agent Name ( applicable while making sales)"
        Me.txtName.IsNegativeAllowed = False
        Me.txtName.Location = New System.Drawing.Point(3, 33)
        Me.txtName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtName.MaxLength = 50
        Me.txtName.MaxLines = 0.0R
        Me.txtName.MaxValue = 0.0R
        Me.txtName.MinValue = 0.0R
        Me.txtName.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtName.Name = "txtName"
        Me.txtName.ShowSearchButton = False
        Me.txtName.Size = New System.Drawing.Size(476, 25)
        Me.txtName.SuppressNavigation = False
        Me.txtName.TabIndex = 1
        Me.txtName.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.CapitalFirstLetter
        '
        'lblLocation
        '
        Me.lblLocation.AutoSize = True
        Me.lblLocation.DisableRightButtonSwap = False
        Me.lblLocation.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblLocation.Location = New System.Drawing.Point(3, 161)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.SecondaryText = Nothing
        Me.lblLocation.Size = New System.Drawing.Size(229, 17)
        Me.lblLocation.TabIndex = 4
        Me.lblLocation.Text = "Location"
        '
        'TableLayoutPanelCust1
        '
        Me.TableLayoutPanelCust1.ColumnCount = 3
        Me.TableLayoutPanelCust1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 58.21256!))
        Me.TableLayoutPanelCust1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 41.78744!))
        Me.TableLayoutPanelCust1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 77.0!))
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblName, 0, 0)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblAddress, 0, 2)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtAddress, 0, 3)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtName, 0, 1)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblLocation, 0, 4)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtLocation, 0, 5)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblPhone, 1, 4)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtPhone, 1, 5)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblEmail, 0, 6)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtEmail, 0, 7)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblWebsite, 1, 6)
        Me.TableLayoutPanelCust1.Controls.Add(Me.TableLayoutPanelDCS1, 0, 10)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblAgentDiscount, 0, 8)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtAgentDiscount, 0, 9)
        Me.TableLayoutPanelCust1.Controls.Add(Me.cboAgentLedgerName, 1, 7)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblAgentCommission, 1, 8)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtAgentCommsion, 2, 9)
        Me.TableLayoutPanelCust1.Controls.Add(Me.tgsActive, 1, 9)
        Me.TableLayoutPanelCust1.Controls.Add(Me.btnSearch, 2, 0)
        Me.TableLayoutPanelCust1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanelCust1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelCust1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanelCust1.Name = "TableLayoutPanelCust1"
        Me.TableLayoutPanelCust1.RowCount = 11
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.333331!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.33334!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.333331!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.333331!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.33334!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.333331!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.33334!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.333331!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.33334!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanelCust1.Size = New System.Drawing.Size(482, 408)
        Me.TableLayoutPanelCust1.TabIndex = 2
        '
        'txtLocation
        '
        Me.txtLocation.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.AlphaNumeric
        Me.txtLocation.DecimalPlaces = 0
        Me.txtLocation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLocation.FocusBackColor = System.Drawing.Color.White
        Me.txtLocation.FocusForeColor = System.Drawing.Color.Black
        Me.txtLocation.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtLocation.ForeColor = System.Drawing.Color.Silver
        Me.txtLocation.InlineText = "Enter Agent Location"
        Me.txtLocation.IsNegativeAllowed = False
        Me.txtLocation.Location = New System.Drawing.Point(3, 182)
        Me.txtLocation.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtLocation.MaxLength = 500
        Me.txtLocation.MaxLines = 0.0R
        Me.txtLocation.MaxValue = 0.0R
        Me.txtLocation.MinValue = 0.0R
        Me.txtLocation.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.ShowSearchButton = False
        Me.txtLocation.Size = New System.Drawing.Size(229, 25)
        Me.txtLocation.SuppressNavigation = False
        Me.txtLocation.TabIndex = 5
        Me.txtLocation.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.CapitalFirstLetter
        '
        'txtEmail
        '
        Me.txtEmail.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Email
        Me.txtEmail.DecimalPlaces = 0
        Me.txtEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtEmail.FocusBackColor = System.Drawing.Color.White
        Me.txtEmail.FocusForeColor = System.Drawing.Color.Black
        Me.txtEmail.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtEmail.ForeColor = System.Drawing.Color.Silver
        Me.txtEmail.InlineText = "Enter Agents Email"
        Me.txtEmail.IsNegativeAllowed = False
        Me.txtEmail.Location = New System.Drawing.Point(3, 252)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtEmail.MaxLength = 500
        Me.txtEmail.MaxLines = 0.0R
        Me.txtEmail.MaxValue = 0.0R
        Me.txtEmail.MinValue = 0.0R
        Me.txtEmail.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.ShowSearchButton = False
        Me.txtEmail.Size = New System.Drawing.Size(229, 25)
        Me.txtEmail.SuppressNavigation = False
        Me.txtEmail.TabIndex = 9
        Me.txtEmail.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.CapitalFirstLetter
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.ColumnCount = 2
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.TableLayoutPanelDCS1, 2)
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.btnSave, 0, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.btnClose, 1, 0)
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(3, 362)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 1
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 43.0!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(287, 43)
        Me.TableLayoutPanelDCS1.TabIndex = 19
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSave.FlatAppearance.BorderSize = 0
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = My.Resources.Resources.save211
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(3, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(137, 37)
        Me.btnSave.TabIndex = 16
        Me.btnSave.Text = "Save[F5]"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = My.Resources.Resources.close21
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(146, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(138, 37)
        Me.btnClose.TabIndex = 17
        Me.btnClose.Text = "Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'lblAgentDiscount
        '
        Me.lblAgentDiscount.AutoSize = True
        Me.lblAgentDiscount.DisableRightButtonSwap = False
        Me.lblAgentDiscount.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblAgentDiscount.Location = New System.Drawing.Point(3, 301)
        Me.lblAgentDiscount.Name = "lblAgentDiscount"
        Me.lblAgentDiscount.SecondaryText = Nothing
        Me.lblAgentDiscount.Size = New System.Drawing.Size(229, 17)
        Me.lblAgentDiscount.TabIndex = 12
        Me.lblAgentDiscount.Text = "Agent Discount %"
        '
        'txtAgentDiscount
        '
        Me.txtAgentDiscount.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Phone
        Me.txtAgentDiscount.DecimalPlaces = 2
        Me.txtAgentDiscount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAgentDiscount.FocusBackColor = System.Drawing.Color.White
        Me.txtAgentDiscount.FocusForeColor = System.Drawing.Color.Black
        Me.txtAgentDiscount.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtAgentDiscount.ForeColor = System.Drawing.Color.Silver
        Me.txtAgentDiscount.InlineText = Nothing
        Me.txtAgentDiscount.IsNegativeAllowed = False
        Me.txtAgentDiscount.Location = New System.Drawing.Point(3, 321)
        Me.txtAgentDiscount.MaxLines = 0.0R
        Me.txtAgentDiscount.MaxValue = 0.0R
        Me.txtAgentDiscount.MinValue = 0.0R
        Me.txtAgentDiscount.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtAgentDiscount.Name = "txtAgentDiscount"
        Me.txtAgentDiscount.ShowSearchButton = False
        Me.txtAgentDiscount.Size = New System.Drawing.Size(229, 25)
        Me.txtAgentDiscount.SuppressNavigation = False
        Me.txtAgentDiscount.TabIndex = 13
        Me.txtAgentDiscount.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.CapitalFirstLetter
        '
        'cboAgentLedgerName
        '
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.cboAgentLedgerName, 2)
        Me.cboAgentLedgerName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboAgentLedgerName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAgentLedgerName.FocusBackColor = System.Drawing.Color.White
        Me.cboAgentLedgerName.FocusForeColor = System.Drawing.Color.Black
        Me.cboAgentLedgerName.FormattingEnabled = True
        Me.cboAgentLedgerName.Location = New System.Drawing.Point(238, 251)
        Me.cboAgentLedgerName.Name = "cboAgentLedgerName"
        Me.cboAgentLedgerName.Size = New System.Drawing.Size(241, 25)
        Me.cboAgentLedgerName.StrictItemSelect = False
        Me.cboAgentLedgerName.SuppressNavigation = False
        Me.cboAgentLedgerName.TabIndex = 11
        '
        'lblAgentCommission
        '
        Me.lblAgentCommission.AutoSize = True
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.lblAgentCommission, 2)
        Me.lblAgentCommission.DisableRightButtonSwap = False
        Me.lblAgentCommission.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblAgentCommission.Location = New System.Drawing.Point(238, 301)
        Me.lblAgentCommission.Name = "lblAgentCommission"
        Me.lblAgentCommission.SecondaryText = Nothing
        Me.lblAgentCommission.Size = New System.Drawing.Size(241, 17)
        Me.lblAgentCommission.TabIndex = 14
        Me.lblAgentCommission.Text = "Agent Commission  % (Bill Wise Only)"
        '
        'txtAgentCommsion
        '
        Me.txtAgentCommsion.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Phone
        Me.txtAgentCommsion.DecimalPlaces = 2
        Me.txtAgentCommsion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAgentCommsion.FocusBackColor = System.Drawing.Color.White
        Me.txtAgentCommsion.FocusForeColor = System.Drawing.Color.Black
        Me.txtAgentCommsion.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtAgentCommsion.InlineText = Nothing
        Me.txtAgentCommsion.IsNegativeAllowed = False
        Me.txtAgentCommsion.Location = New System.Drawing.Point(407, 321)
        Me.txtAgentCommsion.MaxLines = 0.0R
        Me.txtAgentCommsion.MaxValue = 0.0R
        Me.txtAgentCommsion.MinValue = 0.0R
        Me.txtAgentCommsion.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtAgentCommsion.Name = "txtAgentCommsion"
        Me.txtAgentCommsion.ShowSearchButton = False
        Me.txtAgentCommsion.Size = New System.Drawing.Size(72, 25)
        Me.txtAgentCommsion.SuppressNavigation = False
        Me.txtAgentCommsion.TabIndex = 15
        Me.txtAgentCommsion.Text = " "
        Me.txtAgentCommsion.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.CapitalFirstLetter
        '
        'tgsActive
        '
        Me.tgsActive.Dock = System.Windows.Forms.DockStyle.Top
        Me.tgsActive.Location = New System.Drawing.Point(238, 321)
        Me.tgsActive.Name = "tgsActive"
        Me.tgsActive.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsActive.OffText = "ItemWise Commission "
        Me.tgsActive.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsActive.OnText = "ItemWise Commission"
        Me.tgsActive.Size = New System.Drawing.Size(163, 25)
        Me.tgsActive.TabIndex = 30
        '
        'btnSearch
        '
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSearch.FlatAppearance.BorderSize = 0
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.Image = My.Resources.Resources.search21
        Me.btnSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSearch.Location = New System.Drawing.Point(442, 3)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(37, 23)
        Me.btnSearch.TabIndex = 32
        Me.btnSearch.TabStop = False
        Me.btnSearch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'frmAgent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(482, 408)
        Me.Controls.Add(Me.TableLayoutPanelCust1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmAgent"
        Me.Text = "Agent"
        Me.TableLayoutPanelCust1.ResumeLayout(False)
        Me.TableLayoutPanelCust1.PerformLayout()
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtAddress As DCSCustomControls.TextBoxDCS
    Friend WithEvents TableLayoutPanelCust1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents txtPhone As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtName As DCSCustomControls.TextBoxDCS
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtLocation As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtEmail As DCSCustomControls.TextBoxDCS
    Friend WithEvents TableLayoutPanelDCS1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents lblAgentCommission As DCSCustomControls.LabelDCS
    Friend WithEvents lblAgentDiscount As DCSCustomControls.LabelDCS
    Friend WithEvents txtAgentDiscount As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblName As DCSCustomControls.LabelDCS
    Friend WithEvents lblAddress As DCSCustomControls.LabelDCS
    Friend WithEvents lblPhone As DCSCustomControls.LabelDCS
    Friend WithEvents lblEmail As DCSCustomControls.LabelDCS
    Friend WithEvents lblWebsite As DCSCustomControls.LabelDCS
    Friend WithEvents lblLocation As DCSCustomControls.LabelDCS
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents cboAgentLedgerName As DCSCustomControls.ComboBoxDCS
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tgsActive As JCS.ToggleSwitch
    Friend WithEvents txtAgentCommsion As DCSCustomControls.TextBoxDCS
End Class
