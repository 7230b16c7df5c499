<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTaxClass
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
        Me.TableLayoutPanelCust1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtFloodCess = New DCSCustomControls.TextBoxDCS()
        Me.txtCGSTTaxPer = New DCSCustomControls.TextBoxDCS()
        Me.lblCGSTPer = New DCSCustomControls.LabelDCS()
        Me.txtCompCessQty = New DCSCustomControls.TextBoxDCS()
        Me.txtCess = New DCSCustomControls.TextBoxDCS()
        Me.txtVatPer = New DCSCustomControls.TextBoxDCS()
        Me.txtIGSTTaxPer = New DCSCustomControls.TextBoxDCS()
        Me.txtSGSTTaxPer = New DCSCustomControls.TextBoxDCS()
        Me.lblIGSTPer = New DCSCustomControls.LabelDCS()
        Me.lblSGSTPer = New DCSCustomControls.LabelDCS()
        Me.lblVat = New DCSCustomControls.LabelDCS()
        Me.lblCess = New DCSCustomControls.LabelDCS()
        Me.lblCompCess = New DCSCustomControls.LabelDCS()
        Me.lblFloodCess = New DCSCustomControls.LabelDCS()
        Me.tlptax = New DCSCustomControls.TableLayoutPanelDCS()
        Me.chkRateInclusiveOfTax = New System.Windows.Forms.CheckBox()
        Me.chkRateInclusiveOfTaxPurchase = New System.Windows.Forms.CheckBox()
        Me.chkCessOnTax = New System.Windows.Forms.CheckBox()
        Me.lblRateIncl = New DCSCustomControls.LabelDCS()
        Me.txtTaxName = New DCSCustomControls.TextBoxDCS()
        Me.lbltaxclass = New DCSCustomControls.LabelDCS()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.TableLayoutPanelDCS2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.chkDeactivate = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanelCust1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.tlptax.SuspendLayout()
        Me.TableLayoutPanelDCS2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanelCust1
        '
        Me.TableLayoutPanelCust1.ColumnCount = 3
        Me.TableLayoutPanelCust1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 52.24913!))
        Me.TableLayoutPanelCust1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 47.75087!))
        Me.TableLayoutPanelCust1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 212.0!))
        Me.TableLayoutPanelCust1.Controls.Add(Me.TableLayoutPanel3, 1, 1)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtTaxName, 0, 1)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lbltaxclass, 0, 0)
        Me.TableLayoutPanelCust1.Controls.Add(Me.btnSearch, 2, 0)
        Me.TableLayoutPanelCust1.Controls.Add(Me.TableLayoutPanelDCS2, 0, 3)
        Me.TableLayoutPanelCust1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelCust1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelCust1.Margin = New System.Windows.Forms.Padding(10)
        Me.TableLayoutPanelCust1.Name = "TableLayoutPanelCust1"
        Me.TableLayoutPanelCust1.RowCount = 4
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.TableLayoutPanelCust1.Size = New System.Drawing.Size(483, 302)
        Me.TableLayoutPanelCust1.TabIndex = 12
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.TableLayoutPanel3, 3)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.Controls.Add(Me.txtFloodCess, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.txtCGSTTaxPer, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblCGSTPer, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtCompCessQty, 2, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.txtCess, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.txtVatPer, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.txtIGSTTaxPer, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.txtSGSTTaxPer, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblIGSTPer, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblSGSTPer, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblVat, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.lblCess, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.lblCompCess, 2, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.lblFloodCess, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.tlptax, 1, 4)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 63)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 6
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(477, 190)
        Me.TableLayoutPanel3.TabIndex = 16
        '
        'txtFloodCess
        '
        Me.txtFloodCess.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Number_Both
        Me.txtFloodCess.DecimalPlaces = 0
        Me.txtFloodCess.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFloodCess.FocusBackColor = System.Drawing.Color.White
        Me.txtFloodCess.FocusForeColor = System.Drawing.Color.Black
        Me.txtFloodCess.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtFloodCess.ForeColor = System.Drawing.Color.Silver
        Me.txtFloodCess.InlineText = "Enter COmpensation Cess/Qty%"
        Me.txtFloodCess.IsNegativeAllowed = False
        Me.txtFloodCess.Location = New System.Drawing.Point(3, 154)
        Me.txtFloodCess.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtFloodCess.MaxLength = 5
        Me.txtFloodCess.MaxLines = 0.0R
        Me.txtFloodCess.MaxValue = 0.0R
        Me.txtFloodCess.MinValue = 0.0R
        Me.txtFloodCess.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtFloodCess.Name = "txtFloodCess"
        Me.txtFloodCess.ShowSearchButton = False
        Me.txtFloodCess.Size = New System.Drawing.Size(153, 25)
        Me.txtFloodCess.SuppressNavigation = False
        Me.txtFloodCess.TabIndex = 15
        Me.txtFloodCess.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Standard
        '
        'txtCGSTTaxPer
        '
        Me.txtCGSTTaxPer.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Number_Both
        Me.txtCGSTTaxPer.DecimalPlaces = 2
        Me.txtCGSTTaxPer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCGSTTaxPer.FocusBackColor = System.Drawing.Color.White
        Me.txtCGSTTaxPer.FocusForeColor = System.Drawing.Color.Black
        Me.txtCGSTTaxPer.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtCGSTTaxPer.ForeColor = System.Drawing.Color.Silver
        Me.txtCGSTTaxPer.InlineText = "Enter CGST %"
        Me.txtCGSTTaxPer.IsNegativeAllowed = False
        Me.txtCGSTTaxPer.Location = New System.Drawing.Point(162, 34)
        Me.txtCGSTTaxPer.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCGSTTaxPer.MaxLength = 5
        Me.txtCGSTTaxPer.MaxLines = 0.0R
        Me.txtCGSTTaxPer.MaxValue = 0.0R
        Me.txtCGSTTaxPer.MinValue = 0.0R
        Me.txtCGSTTaxPer.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtCGSTTaxPer.Name = "txtCGSTTaxPer"
        Me.txtCGSTTaxPer.ReadOnly = True
        Me.txtCGSTTaxPer.ShowSearchButton = False
        Me.txtCGSTTaxPer.Size = New System.Drawing.Size(153, 25)
        Me.txtCGSTTaxPer.SuppressNavigation = False
        Me.txtCGSTTaxPer.TabIndex = 3
        Me.txtCGSTTaxPer.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Standard
        '
        'lblCGSTPer
        '
        Me.lblCGSTPer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCGSTPer.AutoSize = True
        Me.lblCGSTPer.DisableRightButtonSwap = False
        Me.lblCGSTPer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCGSTPer.Location = New System.Drawing.Point(162, 13)
        Me.lblCGSTPer.Name = "lblCGSTPer"
        Me.lblCGSTPer.SecondaryText = Nothing
        Me.lblCGSTPer.Size = New System.Drawing.Size(53, 17)
        Me.lblCGSTPer.TabIndex = 4
        Me.lblCGSTPer.Text = "&CGST%:"
        '
        'txtCompCessQty
        '
        Me.txtCompCessQty.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Number_Both
        Me.txtCompCessQty.DecimalPlaces = 0
        Me.txtCompCessQty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCompCessQty.FocusBackColor = System.Drawing.Color.White
        Me.txtCompCessQty.FocusForeColor = System.Drawing.Color.Black
        Me.txtCompCessQty.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtCompCessQty.ForeColor = System.Drawing.Color.Silver
        Me.txtCompCessQty.InlineText = "Enter COmpensation Cess/Qty%"
        Me.txtCompCessQty.IsNegativeAllowed = False
        Me.txtCompCessQty.Location = New System.Drawing.Point(321, 94)
        Me.txtCompCessQty.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCompCessQty.MaxLength = 5
        Me.txtCompCessQty.MaxLines = 0.0R
        Me.txtCompCessQty.MaxValue = 0.0R
        Me.txtCompCessQty.MinValue = 0.0R
        Me.txtCompCessQty.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtCompCessQty.Name = "txtCompCessQty"
        Me.txtCompCessQty.ShowSearchButton = False
        Me.txtCompCessQty.Size = New System.Drawing.Size(153, 25)
        Me.txtCompCessQty.SuppressNavigation = False
        Me.txtCompCessQty.TabIndex = 7
        Me.txtCompCessQty.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Standard
        '
        'txtCess
        '
        Me.txtCess.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Number_Both
        Me.txtCess.DecimalPlaces = 0
        Me.txtCess.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCess.FocusBackColor = System.Drawing.Color.White
        Me.txtCess.FocusForeColor = System.Drawing.Color.Black
        Me.txtCess.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtCess.ForeColor = System.Drawing.Color.Silver
        Me.txtCess.InlineText = "Enter Cess %"
        Me.txtCess.IsNegativeAllowed = False
        Me.txtCess.Location = New System.Drawing.Point(162, 94)
        Me.txtCess.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCess.MaxLength = 5
        Me.txtCess.MaxLines = 0.0R
        Me.txtCess.MaxValue = 0.0R
        Me.txtCess.MinValue = 0.0R
        Me.txtCess.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtCess.Name = "txtCess"
        Me.txtCess.ShowSearchButton = False
        Me.txtCess.Size = New System.Drawing.Size(153, 25)
        Me.txtCess.SuppressNavigation = False
        Me.txtCess.TabIndex = 6
        Me.txtCess.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Standard
        '
        'txtVatPer
        '
        Me.txtVatPer.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Number_Both
        Me.txtVatPer.DecimalPlaces = 0
        Me.txtVatPer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtVatPer.FocusBackColor = System.Drawing.Color.White
        Me.txtVatPer.FocusForeColor = System.Drawing.Color.Black
        Me.txtVatPer.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtVatPer.ForeColor = System.Drawing.Color.Silver
        Me.txtVatPer.InlineText = "Enter VAT %"
        Me.txtVatPer.IsNegativeAllowed = False
        Me.txtVatPer.Location = New System.Drawing.Point(3, 94)
        Me.txtVatPer.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtVatPer.MaxLength = 5
        Me.txtVatPer.MaxLines = 0.0R
        Me.txtVatPer.MaxValue = 0.0R
        Me.txtVatPer.MinValue = 0.0R
        Me.txtVatPer.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtVatPer.Name = "txtVatPer"
        Me.txtVatPer.ShowSearchButton = False
        Me.txtVatPer.Size = New System.Drawing.Size(153, 25)
        Me.txtVatPer.SuppressNavigation = False
        Me.txtVatPer.TabIndex = 5
        Me.txtVatPer.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Standard
        '
        'txtIGSTTaxPer
        '
        Me.txtIGSTTaxPer.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Number_Both
        Me.txtIGSTTaxPer.DecimalPlaces = 0
        Me.txtIGSTTaxPer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtIGSTTaxPer.FocusBackColor = System.Drawing.Color.White
        Me.txtIGSTTaxPer.FocusForeColor = System.Drawing.Color.Black
        Me.txtIGSTTaxPer.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtIGSTTaxPer.ForeColor = System.Drawing.Color.Silver
        Me.txtIGSTTaxPer.InlineText = "Enter IGST %"
        Me.txtIGSTTaxPer.IsNegativeAllowed = False
        Me.txtIGSTTaxPer.Location = New System.Drawing.Point(3, 34)
        Me.txtIGSTTaxPer.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtIGSTTaxPer.MaxLength = 5
        Me.txtIGSTTaxPer.MaxLines = 0.0R
        Me.txtIGSTTaxPer.MaxValue = 0.0R
        Me.txtIGSTTaxPer.MinValue = 0.0R
        Me.txtIGSTTaxPer.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtIGSTTaxPer.Name = "txtIGSTTaxPer"
        Me.txtIGSTTaxPer.ShowSearchButton = False
        Me.txtIGSTTaxPer.Size = New System.Drawing.Size(153, 25)
        Me.txtIGSTTaxPer.SuppressNavigation = False
        Me.txtIGSTTaxPer.TabIndex = 2
        Me.txtIGSTTaxPer.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Standard
        '
        'txtSGSTTaxPer
        '
        Me.txtSGSTTaxPer.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Number_Both
        Me.txtSGSTTaxPer.DecimalPlaces = 2
        Me.txtSGSTTaxPer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSGSTTaxPer.FocusBackColor = System.Drawing.Color.White
        Me.txtSGSTTaxPer.FocusForeColor = System.Drawing.Color.Black
        Me.txtSGSTTaxPer.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSGSTTaxPer.ForeColor = System.Drawing.Color.Silver
        Me.txtSGSTTaxPer.InlineText = "Enter SGST %"
        Me.txtSGSTTaxPer.IsNegativeAllowed = False
        Me.txtSGSTTaxPer.Location = New System.Drawing.Point(321, 34)
        Me.txtSGSTTaxPer.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSGSTTaxPer.MaxLength = 5
        Me.txtSGSTTaxPer.MaxLines = 0.0R
        Me.txtSGSTTaxPer.MaxValue = 0.0R
        Me.txtSGSTTaxPer.MinValue = 0.0R
        Me.txtSGSTTaxPer.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSGSTTaxPer.Name = "txtSGSTTaxPer"
        Me.txtSGSTTaxPer.ReadOnly = True
        Me.txtSGSTTaxPer.ShowSearchButton = False
        Me.txtSGSTTaxPer.Size = New System.Drawing.Size(153, 25)
        Me.txtSGSTTaxPer.SuppressNavigation = False
        Me.txtSGSTTaxPer.TabIndex = 4
        Me.txtSGSTTaxPer.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Standard
        '
        'lblIGSTPer
        '
        Me.lblIGSTPer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblIGSTPer.AutoSize = True
        Me.lblIGSTPer.DisableRightButtonSwap = False
        Me.lblIGSTPer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIGSTPer.Location = New System.Drawing.Point(3, 13)
        Me.lblIGSTPer.Name = "lblIGSTPer"
        Me.lblIGSTPer.SecondaryText = Nothing
        Me.lblIGSTPer.Size = New System.Drawing.Size(48, 17)
        Me.lblIGSTPer.TabIndex = 3
        Me.lblIGSTPer.Text = "&IGST%:"
        '
        'lblSGSTPer
        '
        Me.lblSGSTPer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSGSTPer.AutoSize = True
        Me.lblSGSTPer.DisableRightButtonSwap = False
        Me.lblSGSTPer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSGSTPer.Location = New System.Drawing.Point(321, 13)
        Me.lblSGSTPer.Name = "lblSGSTPer"
        Me.lblSGSTPer.SecondaryText = Nothing
        Me.lblSGSTPer.Size = New System.Drawing.Size(52, 17)
        Me.lblSGSTPer.TabIndex = 1
        Me.lblSGSTPer.Text = "&SGST%:"
        '
        'lblVat
        '
        Me.lblVat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblVat.AutoSize = True
        Me.lblVat.DisableRightButtonSwap = False
        Me.lblVat.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVat.Location = New System.Drawing.Point(3, 73)
        Me.lblVat.Name = "lblVat"
        Me.lblVat.SecondaryText = Nothing
        Me.lblVat.Size = New System.Drawing.Size(40, 17)
        Me.lblVat.TabIndex = 14
        Me.lblVat.Text = "&Vat%:"
        '
        'lblCess
        '
        Me.lblCess.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCess.AutoSize = True
        Me.lblCess.DisableRightButtonSwap = False
        Me.lblCess.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCess.Location = New System.Drawing.Point(162, 73)
        Me.lblCess.Name = "lblCess"
        Me.lblCess.SecondaryText = Nothing
        Me.lblCess.Size = New System.Drawing.Size(49, 17)
        Me.lblCess.TabIndex = 2
        Me.lblCess.Text = "&Cess%:"
        '
        'lblCompCess
        '
        Me.lblCompCess.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCompCess.AutoSize = True
        Me.lblCompCess.DisableRightButtonSwap = False
        Me.lblCompCess.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompCess.Location = New System.Drawing.Point(321, 73)
        Me.lblCompCess.Name = "lblCompCess"
        Me.lblCompCess.SecondaryText = Nothing
        Me.lblCompCess.Size = New System.Drawing.Size(138, 17)
        Me.lblCompCess.TabIndex = 5
        Me.lblCompCess.Text = "&Compensation Cess %"
        '
        'lblFloodCess
        '
        Me.lblFloodCess.AutoSize = True
        Me.lblFloodCess.DisableRightButtonSwap = False
        Me.lblFloodCess.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblFloodCess.Location = New System.Drawing.Point(3, 133)
        Me.lblFloodCess.Name = "lblFloodCess"
        Me.lblFloodCess.SecondaryText = Nothing
        Me.lblFloodCess.Size = New System.Drawing.Size(153, 17)
        Me.lblFloodCess.TabIndex = 16
        Me.lblFloodCess.Text = "Flood Cess %"
        '
        'tlptax
        '
        Me.tlptax.ColumnCount = 3
        Me.TableLayoutPanel3.SetColumnSpan(Me.tlptax, 2)
        Me.tlptax.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlptax.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlptax.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.tlptax.Controls.Add(Me.chkRateInclusiveOfTax, 0, 1)
        Me.tlptax.Controls.Add(Me.chkRateInclusiveOfTaxPurchase, 1, 1)
        Me.tlptax.Controls.Add(Me.chkCessOnTax, 2, 1)
        Me.tlptax.Controls.Add(Me.lblRateIncl, 0, 0)
        Me.tlptax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlptax.Location = New System.Drawing.Point(162, 123)
        Me.tlptax.Name = "tlptax"
        Me.tlptax.RowCount = 2
        Me.TableLayoutPanel3.SetRowSpan(Me.tlptax, 2)
        Me.tlptax.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tlptax.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlptax.Size = New System.Drawing.Size(312, 64)
        Me.tlptax.TabIndex = 9
        '
        'chkRateInclusiveOfTax
        '
        Me.chkRateInclusiveOfTax.AutoSize = True
        Me.chkRateInclusiveOfTax.Checked = True
        Me.chkRateInclusiveOfTax.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRateInclusiveOfTax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkRateInclusiveOfTax.Location = New System.Drawing.Point(3, 25)
        Me.chkRateInclusiveOfTax.Name = "chkRateInclusiveOfTax"
        Me.chkRateInclusiveOfTax.Size = New System.Drawing.Size(85, 36)
        Me.chkRateInclusiveOfTax.TabIndex = 8
        Me.chkRateInclusiveOfTax.Text = "&Sales"
        Me.chkRateInclusiveOfTax.UseVisualStyleBackColor = True
        '
        'chkRateInclusiveOfTaxPurchase
        '
        Me.chkRateInclusiveOfTaxPurchase.AutoSize = True
        Me.chkRateInclusiveOfTaxPurchase.Checked = True
        Me.chkRateInclusiveOfTaxPurchase.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRateInclusiveOfTaxPurchase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkRateInclusiveOfTaxPurchase.Location = New System.Drawing.Point(94, 25)
        Me.chkRateInclusiveOfTaxPurchase.Name = "chkRateInclusiveOfTaxPurchase"
        Me.chkRateInclusiveOfTaxPurchase.Size = New System.Drawing.Size(85, 36)
        Me.chkRateInclusiveOfTaxPurchase.TabIndex = 9
        Me.chkRateInclusiveOfTaxPurchase.Text = "&Purchase"
        Me.chkRateInclusiveOfTaxPurchase.UseVisualStyleBackColor = True
        '
        'chkCessOnTax
        '
        Me.chkCessOnTax.AutoSize = True
        Me.chkCessOnTax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkCessOnTax.Location = New System.Drawing.Point(185, 25)
        Me.chkCessOnTax.Name = "chkCessOnTax"
        Me.chkCessOnTax.Size = New System.Drawing.Size(124, 36)
        Me.chkCessOnTax.TabIndex = 10
        Me.chkCessOnTax.Text = "Cess On Tax"
        Me.chkCessOnTax.UseVisualStyleBackColor = True
        '
        'lblRateIncl
        '
        Me.lblRateIncl.AutoSize = True
        Me.tlptax.SetColumnSpan(Me.lblRateIncl, 2)
        Me.lblRateIncl.DisableRightButtonSwap = False
        Me.lblRateIncl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRateIncl.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRateIncl.Location = New System.Drawing.Point(3, 0)
        Me.lblRateIncl.Name = "lblRateIncl"
        Me.lblRateIncl.SecondaryText = Nothing
        Me.lblRateIncl.Size = New System.Drawing.Size(176, 22)
        Me.lblRateIncl.TabIndex = 6
        Me.lblRateIncl.Text = "&Rate Inclusive:"
        '
        'txtTaxName
        '
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.txtTaxName, 3)
        Me.txtTaxName.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Characters_Unsigned
        Me.txtTaxName.DecimalPlaces = 0
        Me.txtTaxName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTaxName.FocusBackColor = System.Drawing.Color.White
        Me.txtTaxName.FocusForeColor = System.Drawing.Color.Black
        Me.txtTaxName.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtTaxName.ForeColor = System.Drawing.Color.Silver
        Me.txtTaxName.InlineText = "Enter The TaxClassName"
        Me.txtTaxName.IsNegativeAllowed = False
        Me.txtTaxName.Location = New System.Drawing.Point(3, 34)
        Me.txtTaxName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtTaxName.MaxLength = 50
        Me.txtTaxName.MaxLines = 0.0R
        Me.txtTaxName.MaxValue = 0.0R
        Me.txtTaxName.MinValue = 0.0R
        Me.txtTaxName.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtTaxName.Name = "txtTaxName"
        Me.txtTaxName.ShowSearchButton = False
        Me.txtTaxName.Size = New System.Drawing.Size(477, 25)
        Me.txtTaxName.SuppressNavigation = False
        Me.txtTaxName.TabIndex = 1
        Me.txtTaxName.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Standard
        '
        'lbltaxclass
        '
        Me.lbltaxclass.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbltaxclass.AutoSize = True
        Me.lbltaxclass.DisableRightButtonSwap = False
        Me.lbltaxclass.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltaxclass.Location = New System.Drawing.Point(3, 13)
        Me.lbltaxclass.Name = "lbltaxclass"
        Me.lbltaxclass.SecondaryText = Nothing
        Me.lbltaxclass.Size = New System.Drawing.Size(64, 17)
        Me.lbltaxclass.TabIndex = 0
        Me.lbltaxclass.Text = "&Tax Class:"
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.FlatAppearance.BorderSize = 0
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.Image = My.Resources.Resources.search21
        Me.btnSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSearch.Location = New System.Drawing.Point(443, 3)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(37, 19)
        Me.btnSearch.TabIndex = 12
        Me.btnSearch.TabStop = False
        Me.btnSearch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelDCS2
        '
        Me.TableLayoutPanelDCS2.ColumnCount = 3
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.TableLayoutPanelDCS2, 3)
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS2.Controls.Add(Me.cmdSave, 0, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.btnClose, 1, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.chkDeactivate, 2, 0)
        Me.TableLayoutPanelDCS2.Location = New System.Drawing.Point(3, 259)
        Me.TableLayoutPanelDCS2.Name = "TableLayoutPanelDCS2"
        Me.TableLayoutPanelDCS2.RowCount = 1
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanelDCS2.Size = New System.Drawing.Size(383, 40)
        Me.TableLayoutPanelDCS2.TabIndex = 19
        '
        'cmdSave
        '
        Me.cmdSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdSave.FlatAppearance.BorderSize = 0
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSave.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Image = My.Resources.Resources.save211
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(3, 4)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(121, 32)
        Me.cmdSave.TabIndex = 11
        Me.cmdSave.Text = "&Save [F5]"
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Image = My.Resources.Resources.close
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(130, 4)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(121, 32)
        Me.btnClose.TabIndex = 12
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'chkDeactivate
        '
        Me.chkDeactivate.AutoSize = True
        Me.chkDeactivate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkDeactivate.Location = New System.Drawing.Point(257, 3)
        Me.chkDeactivate.Name = "chkDeactivate"
        Me.chkDeactivate.Size = New System.Drawing.Size(123, 34)
        Me.chkDeactivate.TabIndex = 13
        Me.chkDeactivate.Text = "De&activate"
        Me.chkDeactivate.UseVisualStyleBackColor = True
        '
        'frmTaxClass
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(483, 302)
        Me.Controls.Add(Me.TableLayoutPanelCust1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTaxClass"
        Me.Text = "Tax Class"
        Me.TableLayoutPanelCust1.ResumeLayout(False)
        Me.TableLayoutPanelCust1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.tlptax.ResumeLayout(False)
        Me.tlptax.PerformLayout()
        Me.TableLayoutPanelDCS2.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanelCust1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents txtTaxName As DCSCustomControls.TextBoxDCS
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanelDCS2 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents chkDeactivate As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtCGSTTaxPer As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSGSTTaxPer As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtIGSTTaxPer As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtCompCessQty As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtCess As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtVatPer As DCSCustomControls.TextBoxDCS
    Friend WithEvents chkCessOnTax As System.Windows.Forms.CheckBox
    Friend WithEvents tlptax As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents chkRateInclusiveOfTax As System.Windows.Forms.CheckBox
    Friend WithEvents chkRateInclusiveOfTaxPurchase As System.Windows.Forms.CheckBox
    Friend WithEvents lbltaxclass As DCSCustomControls.LabelDCS
    Friend WithEvents lblSGSTPer As DCSCustomControls.LabelDCS
    Friend WithEvents lblCGSTPer As DCSCustomControls.LabelDCS
    Friend WithEvents lblIGSTPer As DCSCustomControls.LabelDCS
    Friend WithEvents lblCompCess As DCSCustomControls.LabelDCS
    Friend WithEvents lblCess As DCSCustomControls.LabelDCS
    Friend WithEvents lblVat As DCSCustomControls.LabelDCS
    Friend WithEvents lblRateIncl As DCSCustomControls.LabelDCS
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtFloodCess As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblFloodCess As DCSCustomControls.LabelDCS
End Class
