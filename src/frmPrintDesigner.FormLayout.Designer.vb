Partial Class frmPrintDesigner
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintDesigner))
        Me.TableLayoutPanelDCS1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnSave = New System.Windows.Forms.ToolStripButton()
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.btnPreview = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.btnprint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tabSettings = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.trvPrint = New System.Windows.Forms.TreeView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelDCS2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtForwardFeed = New DCSCustomControls.TextBoxDCS()
        Me.txtReverseFeed = New DCSCustomControls.TextBoxDCS()
        Me.txtFooterLInes = New DCSCustomControls.TextBoxDCS()
        Me.txtItemLines = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS4 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS3 = New DCSCustomControls.LabelDCS()
        Me.txtColumnWidth = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS2 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS1 = New DCSCustomControls.LabelDCS()
        Me.txtleftMargin = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS5 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS6 = New DCSCustomControls.LabelDCS()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboFontName = New DCSCustomControls.ComboBoxDCS()
        Me.cbofontSize = New DCSCustomControls.ComboBoxDCS()
        Me.cbocondensednormal = New DCSCustomControls.ComboBoxDCS()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboprintType = New DCSCustomControls.ComboBoxDCS()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboActivePrinter = New DCSCustomControls.ComboBoxDCS()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtprintCopies = New DCSCustomControls.TextBoxDCS()
        Me.txtCharwidth = New DCSCustomControls.TextBoxDCS()
        Me.chkShowDescription = New System.Windows.Forms.CheckBox()
        Me.chkShowSerialNo = New System.Windows.Forms.CheckBox()
        Me.lblRuler = New System.Windows.Forms.Label()
        Me.tabPreview = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.txtDesign = New System.Windows.Forms.TextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.txtPrintPreview = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.tabSettings.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanelDCS2.SuspendLayout()
        Me.tabPreview.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.ColumnCount = 2
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.64467!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.35533!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.tabSettings, 0, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblRuler, 1, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.tabPreview, 1, 2)
        Me.TableLayoutPanelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 3
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 61.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 3.738318!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 96.26168!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(788, 557)
        Me.TableLayoutPanelDCS1.TabIndex = 71
        '
        'ToolStrip1
        '
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.ToolStrip1, 2)
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSave, Me.btnRefresh, Me.btnPreview, Me.ToolStripButton1, Me.btnprint, Me.ToolStripSeparator1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(788, 61)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 73
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnSave
        '
        Me.btnSave.Image = My.Resources.Resources.save211
        Me.btnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(67, 58)
        Me.btnSave.Text = "Save"
        '
        'btnRefresh
        '
        Me.btnRefresh.Image = My.Resources.Resources.refresh1
        Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(82, 58)
        Me.btnRefresh.Text = "Refresh"
        '
        'btnPreview
        '
        Me.btnPreview.Image = My.Resources.Resources.ledger3030
        Me.btnPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(84, 58)
        Me.btnPreview.Text = "Preview"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.Reload_WF
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(138, 58)
        Me.ToolStripButton1.Text = "ResetPrintScheme"
        '
        'btnprint
        '
        Me.btnprint.Image = My.Resources.Resources.printer
        Me.btnprint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnprint.Name = "btnprint"
        Me.btnprint.Size = New System.Drawing.Size(91, 58)
        Me.btnprint.Text = "Print [F6]"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 61)
        '
        'tabSettings
        '
        Me.tabSettings.Controls.Add(Me.TabPage1)
        Me.tabSettings.Controls.Add(Me.TabPage2)
        Me.tabSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabSettings.Location = New System.Drawing.Point(3, 65)
        Me.tabSettings.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tabSettings.Name = "tabSettings"
        Me.TableLayoutPanelDCS1.SetRowSpan(Me.tabSettings, 2)
        Me.tabSettings.SelectedIndex = 0
        Me.tabSettings.Size = New System.Drawing.Size(266, 488)
        Me.tabSettings.TabIndex = 72
        Me.tabSettings.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.trvPrint)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage1.Size = New System.Drawing.Size(258, 458)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Tags"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'trvPrint
        '
        Me.trvPrint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvPrint.Location = New System.Drawing.Point(3, 4)
        Me.trvPrint.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.trvPrint.Name = "trvPrint"
        Me.trvPrint.Size = New System.Drawing.Size(252, 450)
        Me.trvPrint.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanelDCS2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage2.Size = New System.Drawing.Size(258, 458)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Settings"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelDCS2
        '
        Me.TableLayoutPanelDCS2.ColumnCount = 2
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.19305!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.80695!))
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtForwardFeed, 1, 5)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtReverseFeed, 0, 5)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtFooterLInes, 1, 3)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtItemLines, 0, 3)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.LabelDCS4, 1, 2)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.LabelDCS3, 0, 2)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtColumnWidth, 1, 1)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.LabelDCS2, 1, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.LabelDCS1, 0, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtleftMargin, 0, 1)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.LabelDCS5, 0, 4)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.LabelDCS6, 1, 4)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.Label1, 0, 10)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.Label2, 1, 10)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.cboFontName, 0, 11)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.cbofontSize, 1, 11)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.cbocondensednormal, 0, 13)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.Label3, 0, 12)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.Label4, 1, 12)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.cboprintType, 1, 13)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.Label5, 0, 14)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.cboActivePrinter, 0, 15)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.Label6, 0, 6)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.Label7, 1, 6)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtprintCopies, 0, 7)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtCharwidth, 1, 7)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.chkShowDescription, 0, 9)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.chkShowSerialNo, 0, 8)
        Me.TableLayoutPanelDCS2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS2.Location = New System.Drawing.Point(3, 4)
        Me.TableLayoutPanelDCS2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanelDCS2.Name = "TableLayoutPanelDCS2"
        Me.TableLayoutPanelDCS2.RowCount = 16
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS2.Size = New System.Drawing.Size(252, 450)
        Me.TableLayoutPanelDCS2.TabIndex = 0
        '
        'txtForwardFeed
        '
        Me.txtForwardFeed.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.NUMBER
        Me.txtForwardFeed.DecimalPlaces = 0
        Me.txtForwardFeed.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtForwardFeed.FocusBackColor = System.Drawing.Color.White
        Me.txtForwardFeed.FocusForeColor = System.Drawing.Color.Black
        Me.txtForwardFeed.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtForwardFeed.ForeColor = System.Drawing.Color.Silver
        Me.txtForwardFeed.InlineText = Nothing
        Me.txtForwardFeed.IsNegativeAllowed = False
        Me.txtForwardFeed.Location = New System.Drawing.Point(129, 139)
        Me.txtForwardFeed.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtForwardFeed.MaxLines = 0R
        Me.txtForwardFeed.MaxValue = 0R
        Me.txtForwardFeed.MinValue = 0R
        Me.txtForwardFeed.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtForwardFeed.Name = "txtForwardFeed"
        Me.txtForwardFeed.ShowSearchButton = False
        Me.txtForwardFeed.Size = New System.Drawing.Size(120, 25)
        Me.txtForwardFeed.SuppressNavigation = False
        Me.txtForwardFeed.TabIndex = 11
        Me.txtForwardFeed.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.None
        '
        'txtReverseFeed
        '
        Me.txtReverseFeed.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.NUMBER
        Me.txtReverseFeed.DecimalPlaces = 0
        Me.txtReverseFeed.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtReverseFeed.FocusBackColor = System.Drawing.Color.White
        Me.txtReverseFeed.FocusForeColor = System.Drawing.Color.Black
        Me.txtReverseFeed.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtReverseFeed.ForeColor = System.Drawing.Color.Silver
        Me.txtReverseFeed.InlineText = Nothing
        Me.txtReverseFeed.IsNegativeAllowed = False
        Me.txtReverseFeed.Location = New System.Drawing.Point(3, 139)
        Me.txtReverseFeed.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtReverseFeed.MaxLines = 0R
        Me.txtReverseFeed.MaxValue = 0R
        Me.txtReverseFeed.MinValue = 0R
        Me.txtReverseFeed.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtReverseFeed.Name = "txtReverseFeed"
        Me.txtReverseFeed.ShowSearchButton = False
        Me.txtReverseFeed.Size = New System.Drawing.Size(120, 25)
        Me.txtReverseFeed.SuppressNavigation = False
        Me.txtReverseFeed.TabIndex = 10
        Me.txtReverseFeed.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.None
        '
        'txtFooterLInes
        '
        Me.txtFooterLInes.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.NUMBER
        Me.txtFooterLInes.DecimalPlaces = 0
        Me.txtFooterLInes.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtFooterLInes.FocusBackColor = System.Drawing.Color.White
        Me.txtFooterLInes.FocusForeColor = System.Drawing.Color.Black
        Me.txtFooterLInes.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtFooterLInes.ForeColor = System.Drawing.Color.Silver
        Me.txtFooterLInes.InlineText = Nothing
        Me.txtFooterLInes.IsNegativeAllowed = False
        Me.txtFooterLInes.Location = New System.Drawing.Point(129, 85)
        Me.txtFooterLInes.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtFooterLInes.MaxLines = 0R
        Me.txtFooterLInes.MaxValue = 0R
        Me.txtFooterLInes.MinValue = 0R
        Me.txtFooterLInes.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtFooterLInes.Name = "txtFooterLInes"
        Me.txtFooterLInes.ShowSearchButton = False
        Me.txtFooterLInes.Size = New System.Drawing.Size(120, 25)
        Me.txtFooterLInes.SuppressNavigation = False
        Me.txtFooterLInes.TabIndex = 9
        Me.txtFooterLInes.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.None
        '
        'txtItemLines
        '
        Me.txtItemLines.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.NUMBER
        Me.txtItemLines.DecimalPlaces = 0
        Me.txtItemLines.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtItemLines.FocusBackColor = System.Drawing.Color.White
        Me.txtItemLines.FocusForeColor = System.Drawing.Color.Black
        Me.txtItemLines.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtItemLines.ForeColor = System.Drawing.Color.Silver
        Me.txtItemLines.InlineText = Nothing
        Me.txtItemLines.IsNegativeAllowed = False
        Me.txtItemLines.Location = New System.Drawing.Point(3, 85)
        Me.txtItemLines.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtItemLines.MaxLines = 0R
        Me.txtItemLines.MaxValue = 0R
        Me.txtItemLines.MinValue = 0R
        Me.txtItemLines.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtItemLines.Name = "txtItemLines"
        Me.txtItemLines.ShowSearchButton = False
        Me.txtItemLines.Size = New System.Drawing.Size(120, 25)
        Me.txtItemLines.SuppressNavigation = False
        Me.txtItemLines.TabIndex = 8
        Me.txtItemLines.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.None
        '
        'LabelDCS4
        '
        Me.LabelDCS4.AutoSize = True
        Me.LabelDCS4.DisableRightButtonSwap = False
        Me.LabelDCS4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS4.Location = New System.Drawing.Point(129, 64)
        Me.LabelDCS4.Name = "LabelDCS4"
        Me.LabelDCS4.SecondaryText = Nothing
        Me.LabelDCS4.Size = New System.Drawing.Size(120, 17)
        Me.LabelDCS4.TabIndex = 5
        Me.LabelDCS4.Text = "Footer Lines"
        '
        'LabelDCS3
        '
        Me.LabelDCS3.AutoSize = True
        Me.LabelDCS3.DisableRightButtonSwap = False
        Me.LabelDCS3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS3.Location = New System.Drawing.Point(3, 64)
        Me.LabelDCS3.Name = "LabelDCS3"
        Me.LabelDCS3.SecondaryText = Nothing
        Me.LabelDCS3.Size = New System.Drawing.Size(120, 17)
        Me.LabelDCS3.TabIndex = 4
        Me.LabelDCS3.Text = "Item Lines"
        '
        'txtColumnWidth
        '
        Me.txtColumnWidth.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.NUMBER
        Me.txtColumnWidth.DecimalPlaces = 0
        Me.txtColumnWidth.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtColumnWidth.FocusBackColor = System.Drawing.Color.White
        Me.txtColumnWidth.FocusForeColor = System.Drawing.Color.Black
        Me.txtColumnWidth.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtColumnWidth.ForeColor = System.Drawing.Color.Silver
        Me.txtColumnWidth.InlineText = Nothing
        Me.txtColumnWidth.IsNegativeAllowed = False
        Me.txtColumnWidth.Location = New System.Drawing.Point(129, 31)
        Me.txtColumnWidth.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtColumnWidth.MaxLines = 0R
        Me.txtColumnWidth.MaxValue = 0R
        Me.txtColumnWidth.MinValue = 0R
        Me.txtColumnWidth.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtColumnWidth.Name = "txtColumnWidth"
        Me.txtColumnWidth.ShowSearchButton = False
        Me.txtColumnWidth.Size = New System.Drawing.Size(120, 25)
        Me.txtColumnWidth.SuppressNavigation = False
        Me.txtColumnWidth.TabIndex = 3
        Me.txtColumnWidth.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.None
        '
        'LabelDCS2
        '
        Me.LabelDCS2.AutoSize = True
        Me.LabelDCS2.DisableRightButtonSwap = False
        Me.LabelDCS2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS2.Location = New System.Drawing.Point(129, 10)
        Me.LabelDCS2.Name = "LabelDCS2"
        Me.LabelDCS2.SecondaryText = Nothing
        Me.LabelDCS2.Size = New System.Drawing.Size(120, 17)
        Me.LabelDCS2.TabIndex = 2
        Me.LabelDCS2.Text = "Column Width "
        '
        'LabelDCS1
        '
        Me.LabelDCS1.AutoSize = True
        Me.LabelDCS1.DisableRightButtonSwap = False
        Me.LabelDCS1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS1.Location = New System.Drawing.Point(3, 10)
        Me.LabelDCS1.Name = "LabelDCS1"
        Me.LabelDCS1.SecondaryText = Nothing
        Me.LabelDCS1.Size = New System.Drawing.Size(120, 17)
        Me.LabelDCS1.TabIndex = 0
        Me.LabelDCS1.Text = "Left Margin"
        '
        'txtleftMargin
        '
        Me.txtleftMargin.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.NUMBER
        Me.txtleftMargin.DecimalPlaces = 0
        Me.txtleftMargin.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtleftMargin.FocusBackColor = System.Drawing.Color.White
        Me.txtleftMargin.FocusForeColor = System.Drawing.Color.Black
        Me.txtleftMargin.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtleftMargin.ForeColor = System.Drawing.Color.Silver
        Me.txtleftMargin.InlineText = Nothing
        Me.txtleftMargin.IsNegativeAllowed = False
        Me.txtleftMargin.Location = New System.Drawing.Point(3, 31)
        Me.txtleftMargin.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtleftMargin.MaxLines = 0R
        Me.txtleftMargin.MaxValue = 0R
        Me.txtleftMargin.MinValue = 0R
        Me.txtleftMargin.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtleftMargin.Name = "txtleftMargin"
        Me.txtleftMargin.ShowSearchButton = False
        Me.txtleftMargin.Size = New System.Drawing.Size(120, 25)
        Me.txtleftMargin.SuppressNavigation = False
        Me.txtleftMargin.TabIndex = 1
        Me.txtleftMargin.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.None
        '
        'LabelDCS5
        '
        Me.LabelDCS5.AutoSize = True
        Me.LabelDCS5.DisableRightButtonSwap = False
        Me.LabelDCS5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS5.Location = New System.Drawing.Point(3, 118)
        Me.LabelDCS5.Name = "LabelDCS5"
        Me.LabelDCS5.SecondaryText = Nothing
        Me.LabelDCS5.Size = New System.Drawing.Size(120, 17)
        Me.LabelDCS5.TabIndex = 6
        Me.LabelDCS5.Text = "Reverse Feed"
        '
        'LabelDCS6
        '
        Me.LabelDCS6.AutoSize = True
        Me.LabelDCS6.DisableRightButtonSwap = False
        Me.LabelDCS6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS6.Location = New System.Drawing.Point(129, 118)
        Me.LabelDCS6.Name = "LabelDCS6"
        Me.LabelDCS6.SecondaryText = Nothing
        Me.LabelDCS6.Size = New System.Drawing.Size(120, 17)
        Me.LabelDCS6.TabIndex = 7
        Me.LabelDCS6.Text = "Forward Feed"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label1.Location = New System.Drawing.Point(3, 292)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 17)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Font Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label2.Location = New System.Drawing.Point(129, 292)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 17)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Font Size"
        '
        'cboFontName
        '
        Me.cboFontName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboFontName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFontName.FocusBackColor = System.Drawing.Color.White
        Me.cboFontName.FocusForeColor = System.Drawing.Color.Black
        Me.cboFontName.FormattingEnabled = True
        Me.cboFontName.Items.AddRange(New Object() {"DRAFT", "SANS SERIEF", "ROMAN", "<DEFAULT>"})
        Me.cboFontName.Location = New System.Drawing.Point(3, 312)
        Me.cboFontName.Name = "cboFontName"
        Me.cboFontName.Size = New System.Drawing.Size(120, 25)
        Me.cboFontName.StrictItemSelect = False
        Me.cboFontName.SuppressNavigation = False
        Me.cboFontName.TabIndex = 14
        '
        'cbofontSize
        '
        Me.cbofontSize.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbofontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbofontSize.FocusBackColor = System.Drawing.Color.White
        Me.cbofontSize.FocusForeColor = System.Drawing.Color.Black
        Me.cbofontSize.FormattingEnabled = True
        Me.cbofontSize.Items.AddRange(New Object() {"8", "10", "12"})
        Me.cbofontSize.Location = New System.Drawing.Point(129, 312)
        Me.cbofontSize.Name = "cbofontSize"
        Me.cbofontSize.Size = New System.Drawing.Size(120, 25)
        Me.cbofontSize.StrictItemSelect = False
        Me.cbofontSize.SuppressNavigation = False
        Me.cbofontSize.TabIndex = 15
        '
        'cbocondensednormal
        '
        Me.cbocondensednormal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbocondensednormal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbocondensednormal.FocusBackColor = System.Drawing.Color.White
        Me.cbocondensednormal.FocusForeColor = System.Drawing.Color.Black
        Me.cbocondensednormal.FormattingEnabled = True
        Me.cbocondensednormal.Items.AddRange(New Object() {"CONDENSED", "NORMAL"})
        Me.cbocondensednormal.Location = New System.Drawing.Point(3, 366)
        Me.cbocondensednormal.Name = "cbocondensednormal"
        Me.cbocondensednormal.Size = New System.Drawing.Size(120, 25)
        Me.cbocondensednormal.StrictItemSelect = False
        Me.cbocondensednormal.SuppressNavigation = False
        Me.cbocondensednormal.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label3.Location = New System.Drawing.Point(3, 336)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 27)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Condensed / Normal"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label4.Location = New System.Drawing.Point(129, 346)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 17)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Printer Type"
        '
        'cboprintType
        '
        Me.cboprintType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboprintType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboprintType.FocusBackColor = System.Drawing.Color.White
        Me.cboprintType.FocusForeColor = System.Drawing.Color.Black
        Me.cboprintType.FormattingEnabled = True
        Me.cboprintType.Items.AddRange(New Object() {"THERMAL", "DOTMATRIX"})
        Me.cboprintType.Location = New System.Drawing.Point(129, 366)
        Me.cboprintType.Name = "cboprintType"
        Me.cboprintType.Size = New System.Drawing.Size(120, 25)
        Me.cboprintType.StrictItemSelect = False
        Me.cboprintType.SuppressNavigation = False
        Me.cboprintType.TabIndex = 19
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label5.Location = New System.Drawing.Point(3, 400)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 17)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Active Printer"
        '
        'cboActivePrinter
        '
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.cboActivePrinter, 2)
        Me.cboActivePrinter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboActivePrinter.FocusBackColor = System.Drawing.Color.White
        Me.cboActivePrinter.FocusForeColor = System.Drawing.Color.Black
        Me.cboActivePrinter.FormattingEnabled = True
        Me.cboActivePrinter.Location = New System.Drawing.Point(3, 420)
        Me.cboActivePrinter.Name = "cboActivePrinter"
        Me.cboActivePrinter.Size = New System.Drawing.Size(246, 25)
        Me.cboActivePrinter.StrictItemSelect = False
        Me.cboActivePrinter.SuppressNavigation = False
        Me.cboActivePrinter.TabIndex = 21
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label6.Location = New System.Drawing.Point(3, 172)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 17)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Print Copies"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label7.Location = New System.Drawing.Point(129, 162)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 27)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Charactor Width of ItemName"
        '
        'txtprintCopies
        '
        Me.txtprintCopies.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.NUMBER
        Me.txtprintCopies.DecimalPlaces = 0
        Me.txtprintCopies.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtprintCopies.FocusBackColor = System.Drawing.Color.White
        Me.txtprintCopies.FocusForeColor = System.Drawing.Color.Black
        Me.txtprintCopies.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtprintCopies.ForeColor = System.Drawing.Color.Silver
        Me.txtprintCopies.InlineText = Nothing
        Me.txtprintCopies.IsNegativeAllowed = False
        Me.txtprintCopies.Location = New System.Drawing.Point(3, 192)
        Me.txtprintCopies.MaxLines = 0R
        Me.txtprintCopies.MaxValue = 0R
        Me.txtprintCopies.MinValue = 0R
        Me.txtprintCopies.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtprintCopies.Name = "txtprintCopies"
        Me.txtprintCopies.ShowSearchButton = False
        Me.txtprintCopies.Size = New System.Drawing.Size(120, 25)
        Me.txtprintCopies.SuppressNavigation = False
        Me.txtprintCopies.TabIndex = 24
        Me.txtprintCopies.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.None
        '
        'txtCharwidth
        '
        Me.txtCharwidth.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.NUMBER
        Me.txtCharwidth.DecimalPlaces = 0
        Me.txtCharwidth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCharwidth.FocusBackColor = System.Drawing.Color.White
        Me.txtCharwidth.FocusForeColor = System.Drawing.Color.Black
        Me.txtCharwidth.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtCharwidth.ForeColor = System.Drawing.Color.Silver
        Me.txtCharwidth.InlineText = Nothing
        Me.txtCharwidth.IsNegativeAllowed = False
        Me.txtCharwidth.Location = New System.Drawing.Point(129, 192)
        Me.txtCharwidth.MaxLines = 0R
        Me.txtCharwidth.MaxValue = 0R
        Me.txtCharwidth.MinValue = 0R
        Me.txtCharwidth.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtCharwidth.Name = "txtCharwidth"
        Me.txtCharwidth.ShowSearchButton = False
        Me.txtCharwidth.Size = New System.Drawing.Size(120, 25)
        Me.txtCharwidth.SuppressNavigation = False
        Me.txtCharwidth.TabIndex = 25
        Me.txtCharwidth.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.None
        '
        'chkShowDescription
        '
        Me.chkShowDescription.AutoSize = True
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.chkShowDescription, 2)
        Me.chkShowDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkShowDescription.Location = New System.Drawing.Point(3, 258)
        Me.chkShowDescription.Name = "chkShowDescription"
        Me.chkShowDescription.Size = New System.Drawing.Size(246, 21)
        Me.chkShowDescription.TabIndex = 26
        Me.chkShowDescription.Text = "Description Under Itemname"
        Me.chkShowDescription.UseVisualStyleBackColor = True
        '
        'chkShowSerialNo
        '
        Me.chkShowSerialNo.AutoSize = True
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.chkShowSerialNo, 2)
        Me.chkShowSerialNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkShowSerialNo.Location = New System.Drawing.Point(3, 219)
        Me.chkShowSerialNo.Name = "chkShowSerialNo"
        Me.chkShowSerialNo.Size = New System.Drawing.Size(246, 33)
        Me.chkShowSerialNo.TabIndex = 27
        Me.chkShowSerialNo.Text = "Show Serial number under itemName"
        Me.chkShowSerialNo.UseVisualStyleBackColor = True
        '
        'lblRuler
        '
        Me.lblRuler.AutoSize = True
        Me.lblRuler.Location = New System.Drawing.Point(275, 61)
        Me.lblRuler.Name = "lblRuler"
        Me.lblRuler.Size = New System.Drawing.Size(510, 18)
        Me.lblRuler.TabIndex = 75
        Me.lblRuler.Text = resources.GetString("lblRuler.Text")
        '
        'tabPreview
        '
        Me.tabPreview.Controls.Add(Me.TabPage3)
        Me.tabPreview.Controls.Add(Me.TabPage4)
        Me.tabPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabPreview.Location = New System.Drawing.Point(275, 82)
        Me.tabPreview.Name = "tabPreview"
        Me.tabPreview.SelectedIndex = 0
        Me.tabPreview.Size = New System.Drawing.Size(510, 472)
        Me.tabPreview.TabIndex = 76
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.txtDesign)
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(502, 442)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "Design"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'txtDesign
        '
        Me.txtDesign.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDesign.Location = New System.Drawing.Point(3, 3)
        Me.txtDesign.Multiline = True
        Me.txtDesign.Name = "txtDesign"
        Me.txtDesign.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDesign.Size = New System.Drawing.Size(496, 436)
        Me.txtDesign.TabIndex = 0
        Me.txtDesign.WordWrap = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.txtPrintPreview)
        Me.TabPage4.Location = New System.Drawing.Point(4, 26)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(502, 442)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "Preview"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'txtPrintPreview
        '
        Me.txtPrintPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPrintPreview.Location = New System.Drawing.Point(3, 3)
        Me.txtPrintPreview.Multiline = True
        Me.txtPrintPreview.Name = "txtPrintPreview"
        Me.txtPrintPreview.ReadOnly = True
        Me.txtPrintPreview.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtPrintPreview.Size = New System.Drawing.Size(496, 436)
        Me.txtPrintPreview.TabIndex = 0
        Me.txtPrintPreview.WordWrap = False
        '
        'frmPrintDesigner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(788, 557)
        Me.Controls.Add(Me.TableLayoutPanelDCS1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintDesigner"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "PrintDesigner"
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.tabSettings.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.PerformLayout()
        Me.tabPreview.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
