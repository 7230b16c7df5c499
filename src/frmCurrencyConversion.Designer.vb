<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCurrencyConversion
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
        Me.TableLayoutPanelDCS1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtOMRCurrencyValue = New DCSCustomControls.TextBoxDCS()
        Me.txtKWDCurrencyValue = New DCSCustomControls.TextBoxDCS()
        Me.txtAEDCurrencyValue = New DCSCustomControls.TextBoxDCS()
        Me.txtBHDCurrencyValue = New DCSCustomControls.TextBoxDCS()
        Me.txtSARCurrencyValue = New DCSCustomControls.TextBoxDCS()
        Me.txtUSDCurrencyValue = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS1 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS2 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS3 = New DCSCustomControls.LabelDCS()
        Me.lblUSD = New DCSCustomControls.LabelDCS()
        Me.txtUSDExchangeRates = New DCSCustomControls.TextBoxDCS()
        Me.txtSARExchangeRates = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS5 = New DCSCustomControls.LabelDCS()
        Me.txtBHDExchangeRates = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS6 = New DCSCustomControls.LabelDCS()
        Me.txtAEDExchangeRates = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS7 = New DCSCustomControls.LabelDCS()
        Me.txtKWDExchangeRates = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS8 = New DCSCustomControls.LabelDCS()
        Me.txtOMRExchangeRate = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS9 = New DCSCustomControls.LabelDCS()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.ColumnCount = 3
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 222.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 193.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 176.0!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtOMRCurrencyValue, 2, 6)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtKWDCurrencyValue, 2, 5)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtAEDCurrencyValue, 2, 4)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtBHDCurrencyValue, 2, 3)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtSARCurrencyValue, 2, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtUSDCurrencyValue, 2, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS1, 0, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS2, 1, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS3, 2, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblUSD, 0, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtUSDExchangeRates, 1, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtSARExchangeRates, 1, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS5, 0, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtBHDExchangeRates, 1, 3)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS6, 0, 3)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtAEDExchangeRates, 1, 4)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS7, 0, 4)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtKWDExchangeRates, 1, 5)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS8, 0, 5)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtOMRExchangeRate, 1, 6)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS9, 0, 6)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.FlowLayoutPanel1, 1, 7)
        Me.TableLayoutPanelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 8
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(591, 261)
        Me.TableLayoutPanelDCS1.TabIndex = 0
        '
        'txtOMRCurrencyValue
        '
        Me.txtOMRCurrencyValue.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.IntegerValue
        Me.txtOMRCurrencyValue.DecimalPlaces = 0
        Me.txtOMRCurrencyValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOMRCurrencyValue.FocusBackColor = System.Drawing.Color.White
        Me.txtOMRCurrencyValue.FocusForeColor = System.Drawing.Color.Black
        Me.txtOMRCurrencyValue.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtOMRCurrencyValue.ForeColor = System.Drawing.Color.Silver
        Me.txtOMRCurrencyValue.InlineText = Nothing
        Me.txtOMRCurrencyValue.IsNegativeAllowed = False
        Me.txtOMRCurrencyValue.Location = New System.Drawing.Point(418, 183)
        Me.txtOMRCurrencyValue.MaxLines = 0R
        Me.txtOMRCurrencyValue.MaxValue = 0R
        Me.txtOMRCurrencyValue.MinValue = 0R
        Me.txtOMRCurrencyValue.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtOMRCurrencyValue.Name = "txtOMRCurrencyValue"
        Me.txtOMRCurrencyValue.ShowSearchButton = False
        Me.txtOMRCurrencyValue.Size = New System.Drawing.Size(170, 25)
        Me.txtOMRCurrencyValue.SuppressNavigation = False
        Me.txtOMRCurrencyValue.TabIndex = 19
        Me.txtOMRCurrencyValue.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'txtKWDCurrencyValue
        '
        Me.txtKWDCurrencyValue.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.IntegerValue
        Me.txtKWDCurrencyValue.DecimalPlaces = 0
        Me.txtKWDCurrencyValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtKWDCurrencyValue.FocusBackColor = System.Drawing.Color.White
        Me.txtKWDCurrencyValue.FocusForeColor = System.Drawing.Color.Black
        Me.txtKWDCurrencyValue.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtKWDCurrencyValue.ForeColor = System.Drawing.Color.Silver
        Me.txtKWDCurrencyValue.InlineText = Nothing
        Me.txtKWDCurrencyValue.IsNegativeAllowed = False
        Me.txtKWDCurrencyValue.Location = New System.Drawing.Point(418, 153)
        Me.txtKWDCurrencyValue.MaxLines = 0R
        Me.txtKWDCurrencyValue.MaxValue = 0R
        Me.txtKWDCurrencyValue.MinValue = 0R
        Me.txtKWDCurrencyValue.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtKWDCurrencyValue.Name = "txtKWDCurrencyValue"
        Me.txtKWDCurrencyValue.ShowSearchButton = False
        Me.txtKWDCurrencyValue.Size = New System.Drawing.Size(170, 25)
        Me.txtKWDCurrencyValue.SuppressNavigation = False
        Me.txtKWDCurrencyValue.TabIndex = 16
        Me.txtKWDCurrencyValue.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'txtAEDCurrencyValue
        '
        Me.txtAEDCurrencyValue.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.IntegerValue
        Me.txtAEDCurrencyValue.DecimalPlaces = 0
        Me.txtAEDCurrencyValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAEDCurrencyValue.FocusBackColor = System.Drawing.Color.White
        Me.txtAEDCurrencyValue.FocusForeColor = System.Drawing.Color.Black
        Me.txtAEDCurrencyValue.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtAEDCurrencyValue.ForeColor = System.Drawing.Color.Silver
        Me.txtAEDCurrencyValue.InlineText = Nothing
        Me.txtAEDCurrencyValue.IsNegativeAllowed = False
        Me.txtAEDCurrencyValue.Location = New System.Drawing.Point(418, 123)
        Me.txtAEDCurrencyValue.MaxLines = 0R
        Me.txtAEDCurrencyValue.MaxValue = 0R
        Me.txtAEDCurrencyValue.MinValue = 0R
        Me.txtAEDCurrencyValue.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtAEDCurrencyValue.Name = "txtAEDCurrencyValue"
        Me.txtAEDCurrencyValue.ShowSearchButton = False
        Me.txtAEDCurrencyValue.Size = New System.Drawing.Size(170, 25)
        Me.txtAEDCurrencyValue.SuppressNavigation = False
        Me.txtAEDCurrencyValue.TabIndex = 13
        Me.txtAEDCurrencyValue.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'txtBHDCurrencyValue
        '
        Me.txtBHDCurrencyValue.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.IntegerValue
        Me.txtBHDCurrencyValue.DecimalPlaces = 0
        Me.txtBHDCurrencyValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBHDCurrencyValue.FocusBackColor = System.Drawing.Color.White
        Me.txtBHDCurrencyValue.FocusForeColor = System.Drawing.Color.Black
        Me.txtBHDCurrencyValue.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtBHDCurrencyValue.ForeColor = System.Drawing.Color.Silver
        Me.txtBHDCurrencyValue.InlineText = Nothing
        Me.txtBHDCurrencyValue.IsNegativeAllowed = False
        Me.txtBHDCurrencyValue.Location = New System.Drawing.Point(418, 93)
        Me.txtBHDCurrencyValue.MaxLines = 0R
        Me.txtBHDCurrencyValue.MaxValue = 0R
        Me.txtBHDCurrencyValue.MinValue = 0R
        Me.txtBHDCurrencyValue.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtBHDCurrencyValue.Name = "txtBHDCurrencyValue"
        Me.txtBHDCurrencyValue.ShowSearchButton = False
        Me.txtBHDCurrencyValue.Size = New System.Drawing.Size(170, 25)
        Me.txtBHDCurrencyValue.SuppressNavigation = False
        Me.txtBHDCurrencyValue.TabIndex = 10
        Me.txtBHDCurrencyValue.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'txtSARCurrencyValue
        '
        Me.txtSARCurrencyValue.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.IntegerValue
        Me.txtSARCurrencyValue.DecimalPlaces = 0
        Me.txtSARCurrencyValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSARCurrencyValue.FocusBackColor = System.Drawing.Color.White
        Me.txtSARCurrencyValue.FocusForeColor = System.Drawing.Color.Black
        Me.txtSARCurrencyValue.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSARCurrencyValue.ForeColor = System.Drawing.Color.Silver
        Me.txtSARCurrencyValue.InlineText = Nothing
        Me.txtSARCurrencyValue.IsNegativeAllowed = False
        Me.txtSARCurrencyValue.Location = New System.Drawing.Point(418, 63)
        Me.txtSARCurrencyValue.MaxLines = 0R
        Me.txtSARCurrencyValue.MaxValue = 0R
        Me.txtSARCurrencyValue.MinValue = 0R
        Me.txtSARCurrencyValue.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSARCurrencyValue.Name = "txtSARCurrencyValue"
        Me.txtSARCurrencyValue.ShowSearchButton = False
        Me.txtSARCurrencyValue.Size = New System.Drawing.Size(170, 25)
        Me.txtSARCurrencyValue.SuppressNavigation = False
        Me.txtSARCurrencyValue.TabIndex = 7
        Me.txtSARCurrencyValue.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'txtUSDCurrencyValue
        '
        Me.txtUSDCurrencyValue.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.IntegerValue
        Me.txtUSDCurrencyValue.DecimalPlaces = 0
        Me.txtUSDCurrencyValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUSDCurrencyValue.FocusBackColor = System.Drawing.Color.White
        Me.txtUSDCurrencyValue.FocusForeColor = System.Drawing.Color.Black
        Me.txtUSDCurrencyValue.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtUSDCurrencyValue.ForeColor = System.Drawing.Color.Silver
        Me.txtUSDCurrencyValue.InlineText = Nothing
        Me.txtUSDCurrencyValue.IsNegativeAllowed = False
        Me.txtUSDCurrencyValue.Location = New System.Drawing.Point(418, 33)
        Me.txtUSDCurrencyValue.MaxLines = 0R
        Me.txtUSDCurrencyValue.MaxValue = 0R
        Me.txtUSDCurrencyValue.MinValue = 0R
        Me.txtUSDCurrencyValue.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtUSDCurrencyValue.Name = "txtUSDCurrencyValue"
        Me.txtUSDCurrencyValue.ShowSearchButton = False
        Me.txtUSDCurrencyValue.Size = New System.Drawing.Size(170, 25)
        Me.txtUSDCurrencyValue.SuppressNavigation = False
        Me.txtUSDCurrencyValue.TabIndex = 5
        Me.txtUSDCurrencyValue.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'LabelDCS1
        '
        Me.LabelDCS1.AutoSize = True
        Me.LabelDCS1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelDCS1.DisableRightButtonSwap = False
        Me.LabelDCS1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS1.Location = New System.Drawing.Point(0, 11)
        Me.LabelDCS1.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelDCS1.Name = "LabelDCS1"
        Me.LabelDCS1.SecondaryText = Nothing
        Me.LabelDCS1.Size = New System.Drawing.Size(222, 19)
        Me.LabelDCS1.TabIndex = 0
        Me.LabelDCS1.Text = "Currency Name"
        '
        'LabelDCS2
        '
        Me.LabelDCS2.AutoSize = True
        Me.LabelDCS2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelDCS2.DisableRightButtonSwap = False
        Me.LabelDCS2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS2.Location = New System.Drawing.Point(222, 11)
        Me.LabelDCS2.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelDCS2.Name = "LabelDCS2"
        Me.LabelDCS2.SecondaryText = Nothing
        Me.LabelDCS2.Size = New System.Drawing.Size(193, 19)
        Me.LabelDCS2.TabIndex = 1
        Me.LabelDCS2.Text = "Exchange Rates"
        '
        'LabelDCS3
        '
        Me.LabelDCS3.AutoSize = True
        Me.LabelDCS3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelDCS3.DisableRightButtonSwap = False
        Me.LabelDCS3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS3.Location = New System.Drawing.Point(415, 11)
        Me.LabelDCS3.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelDCS3.Name = "LabelDCS3"
        Me.LabelDCS3.SecondaryText = Nothing
        Me.LabelDCS3.Size = New System.Drawing.Size(176, 19)
        Me.LabelDCS3.TabIndex = 2
        Me.LabelDCS3.Text = "Currency Value"
        '
        'lblUSD
        '
        Me.lblUSD.AutoSize = True
        Me.lblUSD.DisableRightButtonSwap = False
        Me.lblUSD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblUSD.Location = New System.Drawing.Point(3, 30)
        Me.lblUSD.Name = "lblUSD"
        Me.lblUSD.SecondaryText = Nothing
        Me.lblUSD.Size = New System.Drawing.Size(216, 30)
        Me.lblUSD.TabIndex = 3
        Me.lblUSD.Text = "United States Dollar (USD)"
        '
        'txtUSDExchangeRates
        '
        Me.txtUSDExchangeRates.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.IntegerValue
        Me.txtUSDExchangeRates.DecimalPlaces = 0
        Me.txtUSDExchangeRates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUSDExchangeRates.FocusBackColor = System.Drawing.Color.White
        Me.txtUSDExchangeRates.FocusForeColor = System.Drawing.Color.Black
        Me.txtUSDExchangeRates.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtUSDExchangeRates.ForeColor = System.Drawing.Color.Silver
        Me.txtUSDExchangeRates.InlineText = Nothing
        Me.txtUSDExchangeRates.IsNegativeAllowed = False
        Me.txtUSDExchangeRates.Location = New System.Drawing.Point(225, 33)
        Me.txtUSDExchangeRates.MaxLines = 0R
        Me.txtUSDExchangeRates.MaxValue = 0R
        Me.txtUSDExchangeRates.MinValue = 0R
        Me.txtUSDExchangeRates.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtUSDExchangeRates.Name = "txtUSDExchangeRates"
        Me.txtUSDExchangeRates.ShowSearchButton = False
        Me.txtUSDExchangeRates.Size = New System.Drawing.Size(187, 25)
        Me.txtUSDExchangeRates.SuppressNavigation = False
        Me.txtUSDExchangeRates.TabIndex = 4
        Me.txtUSDExchangeRates.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'txtSARExchangeRates
        '
        Me.txtSARExchangeRates.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.IntegerValue
        Me.txtSARExchangeRates.DecimalPlaces = 0
        Me.txtSARExchangeRates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSARExchangeRates.FocusBackColor = System.Drawing.Color.White
        Me.txtSARExchangeRates.FocusForeColor = System.Drawing.Color.Black
        Me.txtSARExchangeRates.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSARExchangeRates.ForeColor = System.Drawing.Color.Silver
        Me.txtSARExchangeRates.InlineText = Nothing
        Me.txtSARExchangeRates.IsNegativeAllowed = False
        Me.txtSARExchangeRates.Location = New System.Drawing.Point(225, 63)
        Me.txtSARExchangeRates.MaxLines = 0R
        Me.txtSARExchangeRates.MaxValue = 0R
        Me.txtSARExchangeRates.MinValue = 0R
        Me.txtSARExchangeRates.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSARExchangeRates.Name = "txtSARExchangeRates"
        Me.txtSARExchangeRates.ShowSearchButton = False
        Me.txtSARExchangeRates.Size = New System.Drawing.Size(187, 25)
        Me.txtSARExchangeRates.SuppressNavigation = False
        Me.txtSARExchangeRates.TabIndex = 8
        Me.txtSARExchangeRates.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'LabelDCS5
        '
        Me.LabelDCS5.AutoSize = True
        Me.LabelDCS5.DisableRightButtonSwap = False
        Me.LabelDCS5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS5.Location = New System.Drawing.Point(3, 60)
        Me.LabelDCS5.Name = "LabelDCS5"
        Me.LabelDCS5.SecondaryText = Nothing
        Me.LabelDCS5.Size = New System.Drawing.Size(216, 30)
        Me.LabelDCS5.TabIndex = 6
        Me.LabelDCS5.Text = "Saudi Riyal (SAR)"
        '
        'txtBHDExchangeRates
        '
        Me.txtBHDExchangeRates.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.IntegerValue
        Me.txtBHDExchangeRates.DecimalPlaces = 0
        Me.txtBHDExchangeRates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBHDExchangeRates.FocusBackColor = System.Drawing.Color.White
        Me.txtBHDExchangeRates.FocusForeColor = System.Drawing.Color.Black
        Me.txtBHDExchangeRates.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtBHDExchangeRates.ForeColor = System.Drawing.Color.Silver
        Me.txtBHDExchangeRates.InlineText = Nothing
        Me.txtBHDExchangeRates.IsNegativeAllowed = False
        Me.txtBHDExchangeRates.Location = New System.Drawing.Point(225, 93)
        Me.txtBHDExchangeRates.MaxLines = 0R
        Me.txtBHDExchangeRates.MaxValue = 0R
        Me.txtBHDExchangeRates.MinValue = 0R
        Me.txtBHDExchangeRates.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtBHDExchangeRates.Name = "txtBHDExchangeRates"
        Me.txtBHDExchangeRates.ShowSearchButton = False
        Me.txtBHDExchangeRates.Size = New System.Drawing.Size(187, 25)
        Me.txtBHDExchangeRates.SuppressNavigation = False
        Me.txtBHDExchangeRates.TabIndex = 11
        Me.txtBHDExchangeRates.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'LabelDCS6
        '
        Me.LabelDCS6.AutoSize = True
        Me.LabelDCS6.DisableRightButtonSwap = False
        Me.LabelDCS6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS6.Location = New System.Drawing.Point(3, 90)
        Me.LabelDCS6.Name = "LabelDCS6"
        Me.LabelDCS6.SecondaryText = Nothing
        Me.LabelDCS6.Size = New System.Drawing.Size(216, 30)
        Me.LabelDCS6.TabIndex = 9
        Me.LabelDCS6.Text = "Bahraini Dinar (BHD)"
        '
        'txtAEDExchangeRates
        '
        Me.txtAEDExchangeRates.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.IntegerValue
        Me.txtAEDExchangeRates.DecimalPlaces = 0
        Me.txtAEDExchangeRates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAEDExchangeRates.FocusBackColor = System.Drawing.Color.White
        Me.txtAEDExchangeRates.FocusForeColor = System.Drawing.Color.Black
        Me.txtAEDExchangeRates.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtAEDExchangeRates.ForeColor = System.Drawing.Color.Silver
        Me.txtAEDExchangeRates.InlineText = Nothing
        Me.txtAEDExchangeRates.IsNegativeAllowed = False
        Me.txtAEDExchangeRates.Location = New System.Drawing.Point(225, 123)
        Me.txtAEDExchangeRates.MaxLines = 0R
        Me.txtAEDExchangeRates.MaxValue = 0R
        Me.txtAEDExchangeRates.MinValue = 0R
        Me.txtAEDExchangeRates.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtAEDExchangeRates.Name = "txtAEDExchangeRates"
        Me.txtAEDExchangeRates.ShowSearchButton = False
        Me.txtAEDExchangeRates.Size = New System.Drawing.Size(187, 25)
        Me.txtAEDExchangeRates.SuppressNavigation = False
        Me.txtAEDExchangeRates.TabIndex = 14
        Me.txtAEDExchangeRates.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'LabelDCS7
        '
        Me.LabelDCS7.AutoSize = True
        Me.LabelDCS7.DisableRightButtonSwap = False
        Me.LabelDCS7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS7.Location = New System.Drawing.Point(3, 120)
        Me.LabelDCS7.Name = "LabelDCS7"
        Me.LabelDCS7.SecondaryText = Nothing
        Me.LabelDCS7.Size = New System.Drawing.Size(216, 30)
        Me.LabelDCS7.TabIndex = 12
        Me.LabelDCS7.Text = "Emirati Dirham (AED)"
        '
        'txtKWDExchangeRates
        '
        Me.txtKWDExchangeRates.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.IntegerValue
        Me.txtKWDExchangeRates.DecimalPlaces = 0
        Me.txtKWDExchangeRates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtKWDExchangeRates.FocusBackColor = System.Drawing.Color.White
        Me.txtKWDExchangeRates.FocusForeColor = System.Drawing.Color.Black
        Me.txtKWDExchangeRates.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtKWDExchangeRates.ForeColor = System.Drawing.Color.Silver
        Me.txtKWDExchangeRates.InlineText = Nothing
        Me.txtKWDExchangeRates.IsNegativeAllowed = False
        Me.txtKWDExchangeRates.Location = New System.Drawing.Point(225, 153)
        Me.txtKWDExchangeRates.MaxLines = 0R
        Me.txtKWDExchangeRates.MaxValue = 0R
        Me.txtKWDExchangeRates.MinValue = 0R
        Me.txtKWDExchangeRates.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtKWDExchangeRates.Name = "txtKWDExchangeRates"
        Me.txtKWDExchangeRates.ShowSearchButton = False
        Me.txtKWDExchangeRates.Size = New System.Drawing.Size(187, 25)
        Me.txtKWDExchangeRates.SuppressNavigation = False
        Me.txtKWDExchangeRates.TabIndex = 17
        Me.txtKWDExchangeRates.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'LabelDCS8
        '
        Me.LabelDCS8.AutoSize = True
        Me.LabelDCS8.DisableRightButtonSwap = False
        Me.LabelDCS8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS8.Location = New System.Drawing.Point(3, 150)
        Me.LabelDCS8.Name = "LabelDCS8"
        Me.LabelDCS8.SecondaryText = Nothing
        Me.LabelDCS8.Size = New System.Drawing.Size(216, 30)
        Me.LabelDCS8.TabIndex = 15
        Me.LabelDCS8.Text = "Kuwait - Kuwaiti Dinar (KWD)"
        '
        'txtOMRExchangeRate
        '
        Me.txtOMRExchangeRate.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.IntegerValue
        Me.txtOMRExchangeRate.DecimalPlaces = 0
        Me.txtOMRExchangeRate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOMRExchangeRate.FocusBackColor = System.Drawing.Color.White
        Me.txtOMRExchangeRate.FocusForeColor = System.Drawing.Color.Black
        Me.txtOMRExchangeRate.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtOMRExchangeRate.ForeColor = System.Drawing.Color.Silver
        Me.txtOMRExchangeRate.InlineText = Nothing
        Me.txtOMRExchangeRate.IsNegativeAllowed = False
        Me.txtOMRExchangeRate.Location = New System.Drawing.Point(225, 183)
        Me.txtOMRExchangeRate.MaxLines = 0R
        Me.txtOMRExchangeRate.MaxValue = 0R
        Me.txtOMRExchangeRate.MinValue = 0R
        Me.txtOMRExchangeRate.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtOMRExchangeRate.Name = "txtOMRExchangeRate"
        Me.txtOMRExchangeRate.ShowSearchButton = False
        Me.txtOMRExchangeRate.Size = New System.Drawing.Size(187, 25)
        Me.txtOMRExchangeRate.SuppressNavigation = False
        Me.txtOMRExchangeRate.TabIndex = 20
        Me.txtOMRExchangeRate.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'LabelDCS9
        '
        Me.LabelDCS9.AutoSize = True
        Me.LabelDCS9.DisableRightButtonSwap = False
        Me.LabelDCS9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS9.Location = New System.Drawing.Point(3, 180)
        Me.LabelDCS9.Name = "LabelDCS9"
        Me.LabelDCS9.SecondaryText = Nothing
        Me.LabelDCS9.Size = New System.Drawing.Size(216, 30)
        Me.LabelDCS9.TabIndex = 18
        Me.LabelDCS9.Text = "Oman - Omani Rial (OMR)"
        '
        'FlowLayoutPanel1
        '
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.FlowLayoutPanel1, 2)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnSave)
        Me.FlowLayoutPanel1.Controls.Add(Me.BtnClose)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(225, 213)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(363, 45)
        Me.FlowLayoutPanel1.TabIndex = 21
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = My.Resources.Resources.save211
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(3, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(102, 37)
        Me.btnSave.TabIndex = 61
        Me.btnSave.Text = "Save [F5]"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'BtnClose
        '
        Me.BtnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnClose.Image = My.Resources.Resources.close_NW
        Me.BtnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnClose.Location = New System.Drawing.Point(111, 3)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(102, 37)
        Me.BtnClose.TabIndex = 60
        Me.BtnClose.Text = "Close"
        Me.BtnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnClose.UseVisualStyleBackColor = True
        '
        'frmCurrencyConversion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(591, 261)
        Me.Controls.Add(Me.TableLayoutPanelDCS1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmCurrencyConversion"
        Me.Text = "CurrencyConversion"
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanelDCS1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents LabelDCS1 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS2 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS3 As DCSCustomControls.LabelDCS
    Friend WithEvents txtOMRCurrencyValue As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtKWDCurrencyValue As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtAEDCurrencyValue As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtBHDCurrencyValue As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSARCurrencyValue As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtUSDCurrencyValue As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblUSD As DCSCustomControls.LabelDCS
    Friend WithEvents txtUSDExchangeRates As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSARExchangeRates As DCSCustomControls.TextBoxDCS
    Friend WithEvents LabelDCS5 As DCSCustomControls.LabelDCS
    Friend WithEvents txtBHDExchangeRates As DCSCustomControls.TextBoxDCS
    Friend WithEvents LabelDCS6 As DCSCustomControls.LabelDCS
    Friend WithEvents txtAEDExchangeRates As DCSCustomControls.TextBoxDCS
    Friend WithEvents LabelDCS7 As DCSCustomControls.LabelDCS
    Friend WithEvents txtKWDExchangeRates As DCSCustomControls.TextBoxDCS
    Friend WithEvents LabelDCS8 As DCSCustomControls.LabelDCS
    Friend WithEvents txtOMRExchangeRate As DCSCustomControls.TextBoxDCS
    Friend WithEvents LabelDCS9 As DCSCustomControls.LabelDCS
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents BtnClose As System.Windows.Forms.Button
End Class
