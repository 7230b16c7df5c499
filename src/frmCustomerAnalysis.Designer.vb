<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCustomerAnalysis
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.TableLayoutPanelDCS1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.TableLayoutPanelDCS2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LabelDCS1 = New DCSCustomControls.LabelDCS()
        Me.txtCustomer = New DCSCustomControls.TextBoxDCS()
        Me.lblWelcome = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelDCS5 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.SalesAmt = New DCSCustomControls.LabelDCS()
        Me.SalesNo = New DCSCustomControls.LabelDCS()
        Me.LabelDCS5 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS4 = New DCSCustomControls.LabelDCS()
        Me.lblSales = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelDCS4 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.ReceiptAmt = New DCSCustomControls.LabelDCS()
        Me.ReceiptNo = New DCSCustomControls.LabelDCS()
        Me.LabelDCS7 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS6 = New DCSCustomControls.LabelDCS()
        Me.lblReceipts = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelDCS3 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.ReturnsAmt = New DCSCustomControls.LabelDCS()
        Me.ReturnsNo = New DCSCustomControls.LabelDCS()
        Me.lblreturns = New DCSCustomControls.LabelDCS()
        Me.LabelDCS9 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS8 = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelDCS6 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.ProfitAmt = New DCSCustomControls.LabelDCS()
        Me.profitNo = New DCSCustomControls.LabelDCS()
        Me.LblProfit = New DCSCustomControls.LabelDCS()
        Me.LabelDCS3 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS2 = New DCSCustomControls.LabelDCS()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dvgAnalysis = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelDCS7 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.cboGraphStyle = New DCSCustomControls.ComboBoxDCS()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelDCS8 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.dvgFrequentItems = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanelDCS9 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.cboGraphStyle1 = New DCSCustomControls.ComboBoxDCS()
        Me.Chart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelDCS10 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.dgvTrans = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanelDCS11 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.cboChart3Style = New DCSCustomControls.ComboBoxDCS()
        Me.Chart3 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.dgvDetails = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        Me.TableLayoutPanelDCS2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelDCS5.SuspendLayout()
        Me.TableLayoutPanelDCS4.SuspendLayout()
        Me.TableLayoutPanelDCS3.SuspendLayout()
        Me.TableLayoutPanelDCS6.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dvgAnalysis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanelDCS7.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.TableLayoutPanelDCS8.SuspendLayout()
        CType(Me.dvgFrequentItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelDCS9.SuspendLayout()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.TableLayoutPanelDCS10.SuspendLayout()
        CType(Me.dgvTrans, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelDCS11.SuspendLayout()
        CType(Me.Chart3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.dgvDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.ColumnCount = 2
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.TableLayoutPanelDCS2, 0, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.TabControl1, 0, 1)
        Me.TableLayoutPanelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 3
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 19.2582!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 80.7418!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(1167, 574)
        Me.TableLayoutPanelDCS1.TabIndex = 0
        '
        'TableLayoutPanelDCS2
        '
        Me.TableLayoutPanelDCS2.ColumnCount = 6
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.TableLayoutPanelDCS2, 2)
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.13053!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.39211!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.4793!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.00246!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.96409!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.03151!))
        Me.TableLayoutPanelDCS2.Controls.Add(Me.PictureBox1, 5, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.LabelDCS1, 0, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtCustomer, 0, 1)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblWelcome, 2, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.TableLayoutPanelDCS5, 2, 1)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.TableLayoutPanelDCS4, 3, 1)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.TableLayoutPanelDCS3, 4, 1)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.TableLayoutPanelDCS6, 1, 1)
        Me.TableLayoutPanelDCS2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelDCS2.Name = "TableLayoutPanelDCS2"
        Me.TableLayoutPanelDCS2.RowCount = 4
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 38.54167!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 61.45833!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS2.Size = New System.Drawing.Size(1161, 100)
        Me.TableLayoutPanelDCS2.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(964, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.TableLayoutPanelDCS2.SetRowSpan(Me.PictureBox1, 4)
        Me.PictureBox1.Size = New System.Drawing.Size(194, 94)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'LabelDCS1
        '
        Me.LabelDCS1.AutoSize = True
        Me.LabelDCS1.DisableRightButtonSwap = False
        Me.LabelDCS1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS1.Location = New System.Drawing.Point(3, 0)
        Me.LabelDCS1.Name = "LabelDCS1"
        Me.LabelDCS1.SecondaryText = Nothing
        Me.LabelDCS1.Size = New System.Drawing.Size(181, 20)
        Me.LabelDCS1.TabIndex = 0
        Me.LabelDCS1.Text = "Search [F12]"
        '
        'txtCustomer
        '
        Me.txtCustomer.BackColor = System.Drawing.SystemColors.Window
        Me.txtCustomer.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.DateTypeNormal
        Me.txtCustomer.DecimalPlaces = 0
        Me.txtCustomer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCustomer.FocusBackColor = System.Drawing.Color.White
        Me.txtCustomer.FocusForeColor = System.Drawing.Color.Black
        Me.txtCustomer.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtCustomer.ForeColor = System.Drawing.Color.Silver
        Me.txtCustomer.InlineText = "Search Party"
        Me.txtCustomer.IsNegativeAllowed = False
        Me.txtCustomer.Location = New System.Drawing.Point(3, 23)
        Me.txtCustomer.MaxLines = 0R
        Me.txtCustomer.MaxValue = 0R
        Me.txtCustomer.MinValue = 0R
        Me.txtCustomer.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtCustomer.Name = "txtCustomer"
        Me.txtCustomer.ShowSearchButton = False
        Me.txtCustomer.Size = New System.Drawing.Size(181, 25)
        Me.txtCustomer.SuppressNavigation = False
        Me.txtCustomer.TabIndex = 2
        Me.txtCustomer.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.None
        '
        'lblWelcome
        '
        Me.lblWelcome.AutoSize = True
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.lblWelcome, 3)
        Me.lblWelcome.DisableRightButtonSwap = False
        Me.lblWelcome.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblWelcome.Location = New System.Drawing.Point(380, 0)
        Me.lblWelcome.Name = "lblWelcome"
        Me.lblWelcome.SecondaryText = Nothing
        Me.lblWelcome.Size = New System.Drawing.Size(578, 20)
        Me.lblWelcome.TabIndex = 3
        Me.lblWelcome.Text = "Welcome"
        '
        'TableLayoutPanelDCS5
        '
        Me.TableLayoutPanelDCS5.BackColor = System.Drawing.Color.MediumTurquoise
        Me.TableLayoutPanelDCS5.ColumnCount = 2
        Me.TableLayoutPanelDCS5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS5.Controls.Add(Me.SalesAmt, 0, 2)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.SalesNo, 0, 2)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.LabelDCS5, 1, 1)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.LabelDCS4, 0, 1)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.lblSales, 0, 0)
        Me.TableLayoutPanelDCS5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS5.Location = New System.Drawing.Point(380, 23)
        Me.TableLayoutPanelDCS5.Name = "TableLayoutPanelDCS5"
        Me.TableLayoutPanelDCS5.RowCount = 3
        Me.TableLayoutPanelDCS2.SetRowSpan(Me.TableLayoutPanelDCS5, 3)
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS5.Size = New System.Drawing.Size(185, 74)
        Me.TableLayoutPanelDCS5.TabIndex = 18
        '
        'SalesAmt
        '
        Me.SalesAmt.AutoSize = True
        Me.SalesAmt.BackColor = System.Drawing.Color.MediumTurquoise
        Me.SalesAmt.DisableRightButtonSwap = False
        Me.SalesAmt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SalesAmt.Location = New System.Drawing.Point(3, 54)
        Me.SalesAmt.Name = "SalesAmt"
        Me.SalesAmt.SecondaryText = Nothing
        Me.SalesAmt.Size = New System.Drawing.Size(86, 20)
        Me.SalesAmt.TabIndex = 13
        Me.SalesAmt.Text = "0"
        Me.SalesAmt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SalesNo
        '
        Me.SalesNo.AutoSize = True
        Me.SalesNo.BackColor = System.Drawing.Color.MediumTurquoise
        Me.SalesNo.DisableRightButtonSwap = False
        Me.SalesNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SalesNo.Location = New System.Drawing.Point(95, 54)
        Me.SalesNo.Name = "SalesNo"
        Me.SalesNo.SecondaryText = Nothing
        Me.SalesNo.Size = New System.Drawing.Size(87, 20)
        Me.SalesNo.TabIndex = 12
        Me.SalesNo.Text = "0"
        Me.SalesNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDCS5
        '
        Me.LabelDCS5.AutoSize = True
        Me.LabelDCS5.BackColor = System.Drawing.Color.MediumTurquoise
        Me.LabelDCS5.DisableRightButtonSwap = False
        Me.LabelDCS5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS5.Location = New System.Drawing.Point(95, 27)
        Me.LabelDCS5.Name = "LabelDCS5"
        Me.LabelDCS5.SecondaryText = Nothing
        Me.LabelDCS5.Size = New System.Drawing.Size(87, 27)
        Me.LabelDCS5.TabIndex = 11
        Me.LabelDCS5.Text = "No of Bills"
        Me.LabelDCS5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDCS4
        '
        Me.LabelDCS4.AutoSize = True
        Me.LabelDCS4.BackColor = System.Drawing.Color.MediumTurquoise
        Me.LabelDCS4.DisableRightButtonSwap = False
        Me.LabelDCS4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS4.Location = New System.Drawing.Point(3, 27)
        Me.LabelDCS4.Name = "LabelDCS4"
        Me.LabelDCS4.SecondaryText = Nothing
        Me.LabelDCS4.Size = New System.Drawing.Size(86, 27)
        Me.LabelDCS4.TabIndex = 10
        Me.LabelDCS4.Text = "Amount"
        Me.LabelDCS4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSales
        '
        Me.lblSales.AutoSize = True
        Me.lblSales.BackColor = System.Drawing.Color.MediumTurquoise
        Me.TableLayoutPanelDCS5.SetColumnSpan(Me.lblSales, 2)
        Me.lblSales.DisableRightButtonSwap = False
        Me.lblSales.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSales.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSales.Location = New System.Drawing.Point(3, 0)
        Me.lblSales.Name = "lblSales"
        Me.lblSales.SecondaryText = Nothing
        Me.lblSales.Size = New System.Drawing.Size(179, 27)
        Me.lblSales.TabIndex = 4
        Me.lblSales.Text = "Sales"
        Me.lblSales.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanelDCS4
        '
        Me.TableLayoutPanelDCS4.BackColor = System.Drawing.Color.Sienna
        Me.TableLayoutPanelDCS4.ColumnCount = 2
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 46.56085!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 53.43915!))
        Me.TableLayoutPanelDCS4.Controls.Add(Me.ReceiptAmt, 0, 2)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.ReceiptNo, 0, 2)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LabelDCS7, 0, 1)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LabelDCS6, 1, 1)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.lblReceipts, 0, 0)
        Me.TableLayoutPanelDCS4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS4.Location = New System.Drawing.Point(571, 23)
        Me.TableLayoutPanelDCS4.Name = "TableLayoutPanelDCS4"
        Me.TableLayoutPanelDCS4.RowCount = 3
        Me.TableLayoutPanelDCS2.SetRowSpan(Me.TableLayoutPanelDCS4, 3)
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS4.Size = New System.Drawing.Size(191, 74)
        Me.TableLayoutPanelDCS4.TabIndex = 17
        '
        'ReceiptAmt
        '
        Me.ReceiptAmt.AutoSize = True
        Me.ReceiptAmt.BackColor = System.Drawing.Color.Sienna
        Me.ReceiptAmt.DisableRightButtonSwap = False
        Me.ReceiptAmt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReceiptAmt.Location = New System.Drawing.Point(3, 54)
        Me.ReceiptAmt.Name = "ReceiptAmt"
        Me.ReceiptAmt.SecondaryText = Nothing
        Me.ReceiptAmt.Size = New System.Drawing.Size(82, 20)
        Me.ReceiptAmt.TabIndex = 15
        Me.ReceiptAmt.Text = "0"
        Me.ReceiptAmt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ReceiptNo
        '
        Me.ReceiptNo.AutoSize = True
        Me.ReceiptNo.BackColor = System.Drawing.Color.Sienna
        Me.ReceiptNo.DisableRightButtonSwap = False
        Me.ReceiptNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReceiptNo.Location = New System.Drawing.Point(91, 54)
        Me.ReceiptNo.Name = "ReceiptNo"
        Me.ReceiptNo.SecondaryText = Nothing
        Me.ReceiptNo.Size = New System.Drawing.Size(97, 20)
        Me.ReceiptNo.TabIndex = 14
        Me.ReceiptNo.Text = "0"
        Me.ReceiptNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDCS7
        '
        Me.LabelDCS7.AutoSize = True
        Me.LabelDCS7.BackColor = System.Drawing.Color.Sienna
        Me.LabelDCS7.DisableRightButtonSwap = False
        Me.LabelDCS7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS7.Location = New System.Drawing.Point(3, 27)
        Me.LabelDCS7.Name = "LabelDCS7"
        Me.LabelDCS7.SecondaryText = Nothing
        Me.LabelDCS7.Size = New System.Drawing.Size(82, 27)
        Me.LabelDCS7.TabIndex = 13
        Me.LabelDCS7.Text = "Amount"
        Me.LabelDCS7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDCS6
        '
        Me.LabelDCS6.AutoSize = True
        Me.LabelDCS6.BackColor = System.Drawing.Color.Sienna
        Me.LabelDCS6.DisableRightButtonSwap = False
        Me.LabelDCS6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS6.Location = New System.Drawing.Point(91, 27)
        Me.LabelDCS6.Name = "LabelDCS6"
        Me.LabelDCS6.SecondaryText = Nothing
        Me.LabelDCS6.Size = New System.Drawing.Size(97, 27)
        Me.LabelDCS6.TabIndex = 12
        Me.LabelDCS6.Text = "No of Recpt"
        Me.LabelDCS6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblReceipts
        '
        Me.lblReceipts.AutoSize = True
        Me.lblReceipts.BackColor = System.Drawing.Color.Sienna
        Me.TableLayoutPanelDCS4.SetColumnSpan(Me.lblReceipts, 2)
        Me.lblReceipts.DisableRightButtonSwap = False
        Me.lblReceipts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblReceipts.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReceipts.Location = New System.Drawing.Point(3, 0)
        Me.lblReceipts.Name = "lblReceipts"
        Me.lblReceipts.SecondaryText = Nothing
        Me.lblReceipts.Size = New System.Drawing.Size(185, 27)
        Me.lblReceipts.TabIndex = 5
        Me.lblReceipts.Text = "Receipts"
        Me.lblReceipts.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanelDCS3
        '
        Me.TableLayoutPanelDCS3.BackColor = System.Drawing.Color.Gold
        Me.TableLayoutPanelDCS3.ColumnCount = 2
        Me.TableLayoutPanelDCS3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 47.68518!))
        Me.TableLayoutPanelDCS3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 52.31482!))
        Me.TableLayoutPanelDCS3.Controls.Add(Me.ReturnsAmt, 0, 2)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.ReturnsNo, 0, 2)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.lblreturns, 0, 0)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.LabelDCS9, 1, 1)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.LabelDCS8, 0, 1)
        Me.TableLayoutPanelDCS3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS3.Location = New System.Drawing.Point(768, 23)
        Me.TableLayoutPanelDCS3.Name = "TableLayoutPanelDCS3"
        Me.TableLayoutPanelDCS3.RowCount = 3
        Me.TableLayoutPanelDCS2.SetRowSpan(Me.TableLayoutPanelDCS3, 3)
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS3.Size = New System.Drawing.Size(190, 74)
        Me.TableLayoutPanelDCS3.TabIndex = 16
        '
        'ReturnsAmt
        '
        Me.ReturnsAmt.AutoSize = True
        Me.ReturnsAmt.BackColor = System.Drawing.Color.Gold
        Me.ReturnsAmt.DisableRightButtonSwap = False
        Me.ReturnsAmt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReturnsAmt.Location = New System.Drawing.Point(3, 54)
        Me.ReturnsAmt.Name = "ReturnsAmt"
        Me.ReturnsAmt.SecondaryText = Nothing
        Me.ReturnsAmt.Size = New System.Drawing.Size(84, 20)
        Me.ReturnsAmt.TabIndex = 17
        Me.ReturnsAmt.Text = "0"
        Me.ReturnsAmt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ReturnsNo
        '
        Me.ReturnsNo.AutoSize = True
        Me.ReturnsNo.BackColor = System.Drawing.Color.Gold
        Me.ReturnsNo.DisableRightButtonSwap = False
        Me.ReturnsNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReturnsNo.Location = New System.Drawing.Point(93, 54)
        Me.ReturnsNo.Name = "ReturnsNo"
        Me.ReturnsNo.SecondaryText = Nothing
        Me.ReturnsNo.Size = New System.Drawing.Size(94, 20)
        Me.ReturnsNo.TabIndex = 16
        Me.ReturnsNo.Text = "0"
        Me.ReturnsNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblreturns
        '
        Me.lblreturns.AutoSize = True
        Me.lblreturns.BackColor = System.Drawing.Color.Gold
        Me.TableLayoutPanelDCS3.SetColumnSpan(Me.lblreturns, 2)
        Me.lblreturns.DisableRightButtonSwap = False
        Me.lblreturns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblreturns.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblreturns.Location = New System.Drawing.Point(3, 0)
        Me.lblreturns.Name = "lblreturns"
        Me.lblreturns.SecondaryText = Nothing
        Me.lblreturns.Size = New System.Drawing.Size(184, 27)
        Me.lblreturns.TabIndex = 6
        Me.lblreturns.Text = "Returns"
        Me.lblreturns.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDCS9
        '
        Me.LabelDCS9.AutoSize = True
        Me.LabelDCS9.BackColor = System.Drawing.Color.Gold
        Me.LabelDCS9.DisableRightButtonSwap = False
        Me.LabelDCS9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS9.Location = New System.Drawing.Point(93, 27)
        Me.LabelDCS9.Name = "LabelDCS9"
        Me.LabelDCS9.SecondaryText = Nothing
        Me.LabelDCS9.Size = New System.Drawing.Size(94, 27)
        Me.LabelDCS9.TabIndex = 15
        Me.LabelDCS9.Text = "No of  Return"
        Me.LabelDCS9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelDCS8
        '
        Me.LabelDCS8.AutoSize = True
        Me.LabelDCS8.BackColor = System.Drawing.Color.Gold
        Me.LabelDCS8.DisableRightButtonSwap = False
        Me.LabelDCS8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS8.Location = New System.Drawing.Point(3, 27)
        Me.LabelDCS8.Name = "LabelDCS8"
        Me.LabelDCS8.SecondaryText = Nothing
        Me.LabelDCS8.Size = New System.Drawing.Size(84, 27)
        Me.LabelDCS8.TabIndex = 14
        Me.LabelDCS8.Text = "Amount"
        Me.LabelDCS8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanelDCS6
        '
        Me.TableLayoutPanelDCS6.BackColor = System.Drawing.Color.DodgerBlue
        Me.TableLayoutPanelDCS6.ColumnCount = 2
        Me.TableLayoutPanelDCS6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS6.Controls.Add(Me.ProfitAmt, 0, 2)
        Me.TableLayoutPanelDCS6.Controls.Add(Me.profitNo, 0, 2)
        Me.TableLayoutPanelDCS6.Controls.Add(Me.LblProfit, 0, 0)
        Me.TableLayoutPanelDCS6.Controls.Add(Me.LabelDCS3, 1, 1)
        Me.TableLayoutPanelDCS6.Controls.Add(Me.LabelDCS2, 0, 1)
        Me.TableLayoutPanelDCS6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS6.Location = New System.Drawing.Point(190, 23)
        Me.TableLayoutPanelDCS6.Name = "TableLayoutPanelDCS6"
        Me.TableLayoutPanelDCS6.RowCount = 3
        Me.TableLayoutPanelDCS2.SetRowSpan(Me.TableLayoutPanelDCS6, 3)
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS6.Size = New System.Drawing.Size(184, 74)
        Me.TableLayoutPanelDCS6.TabIndex = 19
        '
        'ProfitAmt
        '
        Me.ProfitAmt.AutoSize = True
        Me.ProfitAmt.BackColor = System.Drawing.Color.DodgerBlue
        Me.ProfitAmt.DisableRightButtonSwap = False
        Me.ProfitAmt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProfitAmt.Location = New System.Drawing.Point(3, 54)
        Me.ProfitAmt.Name = "ProfitAmt"
        Me.ProfitAmt.SecondaryText = Nothing
        Me.ProfitAmt.Size = New System.Drawing.Size(86, 20)
        Me.ProfitAmt.TabIndex = 9
        Me.ProfitAmt.Text = "0"
        Me.ProfitAmt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'profitNo
        '
        Me.profitNo.AutoSize = True
        Me.profitNo.BackColor = System.Drawing.Color.DodgerBlue
        Me.profitNo.DisableRightButtonSwap = False
        Me.profitNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.profitNo.Location = New System.Drawing.Point(95, 54)
        Me.profitNo.Name = "profitNo"
        Me.profitNo.SecondaryText = Nothing
        Me.profitNo.Size = New System.Drawing.Size(86, 20)
        Me.profitNo.TabIndex = 8
        Me.profitNo.Text = "0"
        Me.profitNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblProfit
        '
        Me.LblProfit.AutoSize = True
        Me.LblProfit.BackColor = System.Drawing.Color.DodgerBlue
        Me.TableLayoutPanelDCS6.SetColumnSpan(Me.LblProfit, 2)
        Me.LblProfit.DisableRightButtonSwap = False
        Me.LblProfit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblProfit.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblProfit.Location = New System.Drawing.Point(3, 0)
        Me.LblProfit.Name = "LblProfit"
        Me.LblProfit.SecondaryText = Nothing
        Me.LblProfit.Size = New System.Drawing.Size(178, 27)
        Me.LblProfit.TabIndex = 5
        Me.LblProfit.Text = "Profit"
        Me.LblProfit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDCS3
        '
        Me.LabelDCS3.AutoSize = True
        Me.LabelDCS3.BackColor = System.Drawing.Color.DodgerBlue
        Me.LabelDCS3.DisableRightButtonSwap = False
        Me.LabelDCS3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS3.Location = New System.Drawing.Point(95, 27)
        Me.LabelDCS3.Name = "LabelDCS3"
        Me.LabelDCS3.SecondaryText = Nothing
        Me.LabelDCS3.Size = New System.Drawing.Size(86, 27)
        Me.LabelDCS3.TabIndex = 7
        Me.LabelDCS3.Text = "No of Bills"
        Me.LabelDCS3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDCS2
        '
        Me.LabelDCS2.AutoSize = True
        Me.LabelDCS2.BackColor = System.Drawing.Color.DodgerBlue
        Me.LabelDCS2.DisableRightButtonSwap = False
        Me.LabelDCS2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS2.Location = New System.Drawing.Point(3, 27)
        Me.LabelDCS2.Name = "LabelDCS2"
        Me.LabelDCS2.SecondaryText = Nothing
        Me.LabelDCS2.Size = New System.Drawing.Size(86, 27)
        Me.LabelDCS2.TabIndex = 6
        Me.LabelDCS2.Text = "Amount"
        Me.LabelDCS2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabControl1
        '
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.TabControl1, 2)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 109)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1161, 441)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dvgAnalysis)
        Me.TabPage1.Location = New System.Drawing.Point(4, 30)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1153, 407)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Analysis"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dvgAnalysis
        '
        Me.dvgAnalysis.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dvgAnalysis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dvgAnalysis.Location = New System.Drawing.Point(3, 3)
        Me.dvgAnalysis.Name = "dvgAnalysis"
        Me.dvgAnalysis.Size = New System.Drawing.Size(1147, 401)
        Me.dvgAnalysis.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanelDCS7)
        Me.TabPage2.Location = New System.Drawing.Point(4, 30)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1153, 407)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Chart Analysis"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelDCS7
        '
        Me.TableLayoutPanelDCS7.ColumnCount = 2
        Me.TableLayoutPanelDCS7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 87.04663!))
        Me.TableLayoutPanelDCS7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.95337!))
        Me.TableLayoutPanelDCS7.Controls.Add(Me.Chart1, 0, 1)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.cboGraphStyle, 1, 0)
        Me.TableLayoutPanelDCS7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS7.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelDCS7.Name = "TableLayoutPanelDCS7"
        Me.TableLayoutPanelDCS7.RowCount = 2
        Me.TableLayoutPanelDCS7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.72818!))
        Me.TableLayoutPanelDCS7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 91.27182!))
        Me.TableLayoutPanelDCS7.Size = New System.Drawing.Size(1147, 401)
        Me.TableLayoutPanelDCS7.TabIndex = 26
        '
        'Chart1
        '
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Me.TableLayoutPanelDCS7.SetColumnSpan(Me.Chart1, 2)
        Me.Chart1.Dock = System.Windows.Forms.DockStyle.Fill
        Legend1.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(3, 38)
        Me.Chart1.Name = "Chart1"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Size = New System.Drawing.Size(1141, 360)
        Me.Chart1.TabIndex = 1
        Me.Chart1.Text = "Chart1"
        '
        'cboGraphStyle
        '
        Me.cboGraphStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGraphStyle.FocusBackColor = System.Drawing.Color.White
        Me.cboGraphStyle.FocusForeColor = System.Drawing.Color.Black
        Me.cboGraphStyle.FormattingEnabled = True
        Me.cboGraphStyle.Items.AddRange(New Object() {"Point", "FastPoint", "Bubble", "Line", "Spline", "StepLine", "FastLine", "Bar", "StackedBar", "StackedBar100", "Column", "StackedColumn", "StackedColumn100", "Area", "SplineArea", "StackedArea", "StackedArea100", "Pie", "Doughnut", "Stock", "Candlestick", "Range", "SplineRange", "RangeBar", "RangeColumn", "Radar", "Polar", "ErrorBar", "BoxPlot", "Renko", "ThreeLineBreak", "Kagi", "PointAndFigure", "Funnel", "Pyramid"})
        Me.cboGraphStyle.Location = New System.Drawing.Point(1001, 3)
        Me.cboGraphStyle.Name = "cboGraphStyle"
        Me.cboGraphStyle.Size = New System.Drawing.Size(143, 29)
        Me.cboGraphStyle.StrictItemSelect = False
        Me.cboGraphStyle.SuppressNavigation = False
        Me.cboGraphStyle.TabIndex = 25
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TableLayoutPanelDCS8)
        Me.TabPage3.Location = New System.Drawing.Point(4, 30)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1153, 407)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Frequently Purchased Items"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelDCS8
        '
        Me.TableLayoutPanelDCS8.ColumnCount = 2
        Me.TableLayoutPanelDCS8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS8.Controls.Add(Me.dvgFrequentItems, 0, 1)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.TableLayoutPanelDCS9, 1, 0)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.Chart2, 1, 1)
        Me.TableLayoutPanelDCS8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS8.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS8.Name = "TableLayoutPanelDCS8"
        Me.TableLayoutPanelDCS8.RowCount = 3
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.88083!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 89.11917!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS8.Size = New System.Drawing.Size(1153, 407)
        Me.TableLayoutPanelDCS8.TabIndex = 0
        '
        'dvgFrequentItems
        '
        Me.dvgFrequentItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dvgFrequentItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dvgFrequentItems.Location = New System.Drawing.Point(3, 45)
        Me.dvgFrequentItems.Name = "dvgFrequentItems"
        Me.dvgFrequentItems.Size = New System.Drawing.Size(570, 338)
        Me.dvgFrequentItems.TabIndex = 0
        '
        'TableLayoutPanelDCS9
        '
        Me.TableLayoutPanelDCS9.ColumnCount = 5
        Me.TableLayoutPanelDCS9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS9.Controls.Add(Me.cboGraphStyle1, 4, 0)
        Me.TableLayoutPanelDCS9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS9.Location = New System.Drawing.Point(579, 3)
        Me.TableLayoutPanelDCS9.Name = "TableLayoutPanelDCS9"
        Me.TableLayoutPanelDCS9.RowCount = 1
        Me.TableLayoutPanelDCS9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS9.Size = New System.Drawing.Size(571, 36)
        Me.TableLayoutPanelDCS9.TabIndex = 2
        '
        'cboGraphStyle1
        '
        Me.cboGraphStyle1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGraphStyle1.FocusBackColor = System.Drawing.Color.White
        Me.cboGraphStyle1.FocusForeColor = System.Drawing.Color.Black
        Me.cboGraphStyle1.FormattingEnabled = True
        Me.cboGraphStyle1.Items.AddRange(New Object() {"Point", "FastPoint", "Bubble", "Line", "Spline", "StepLine", "FastLine", "Bar", "StackedBar", "StackedBar100", "Column", "StackedColumn", "StackedColumn100", "Area", "SplineArea", "StackedArea", "StackedArea100", "Pie", "Doughnut", "Stock", "Candlestick", "Range", "SplineRange", "RangeBar", "RangeColumn", "Radar", "Polar", "ErrorBar", "BoxPlot", "Renko", "ThreeLineBreak", "Kagi", "PointAndFigure", "Funnel", "Pyramid"})
        Me.cboGraphStyle1.Location = New System.Drawing.Point(459, 3)
        Me.cboGraphStyle1.Name = "cboGraphStyle1"
        Me.cboGraphStyle1.Size = New System.Drawing.Size(109, 29)
        Me.cboGraphStyle1.StrictItemSelect = False
        Me.cboGraphStyle1.SuppressNavigation = False
        Me.cboGraphStyle1.TabIndex = 26
        '
        'Chart2
        '
        ChartArea2.Name = "ChartArea1"
        Me.Chart2.ChartAreas.Add(ChartArea2)
        Legend2.Name = "Legend1"
        Me.Chart2.Legends.Add(Legend2)
        Me.Chart2.Location = New System.Drawing.Point(579, 45)
        Me.Chart2.Name = "Chart2"
        Series2.ChartArea = "ChartArea1"
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Me.Chart2.Series.Add(Series2)
        Me.Chart2.Size = New System.Drawing.Size(571, 338)
        Me.Chart2.TabIndex = 3
        Me.Chart2.Text = "Chart2"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TableLayoutPanelDCS10)
        Me.TabPage4.Location = New System.Drawing.Point(4, 30)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1153, 407)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Transaction Frequency"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelDCS10
        '
        Me.TableLayoutPanelDCS10.ColumnCount = 2
        Me.TableLayoutPanelDCS10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS10.Controls.Add(Me.dgvTrans, 0, 1)
        Me.TableLayoutPanelDCS10.Controls.Add(Me.TableLayoutPanelDCS11, 1, 0)
        Me.TableLayoutPanelDCS10.Controls.Add(Me.Chart3, 1, 1)
        Me.TableLayoutPanelDCS10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS10.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS10.Name = "TableLayoutPanelDCS10"
        Me.TableLayoutPanelDCS10.RowCount = 3
        Me.TableLayoutPanelDCS10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.62176!))
        Me.TableLayoutPanelDCS10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 89.37823!))
        Me.TableLayoutPanelDCS10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS10.Size = New System.Drawing.Size(1153, 407)
        Me.TableLayoutPanelDCS10.TabIndex = 1
        '
        'dgvTrans
        '
        Me.dgvTrans.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTrans.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTrans.Location = New System.Drawing.Point(3, 44)
        Me.dgvTrans.Name = "dgvTrans"
        Me.dgvTrans.Size = New System.Drawing.Size(570, 339)
        Me.dgvTrans.TabIndex = 0
        '
        'TableLayoutPanelDCS11
        '
        Me.TableLayoutPanelDCS11.ColumnCount = 5
        Me.TableLayoutPanelDCS11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS11.Controls.Add(Me.cboChart3Style, 4, 0)
        Me.TableLayoutPanelDCS11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS11.Location = New System.Drawing.Point(579, 3)
        Me.TableLayoutPanelDCS11.Name = "TableLayoutPanelDCS11"
        Me.TableLayoutPanelDCS11.RowCount = 1
        Me.TableLayoutPanelDCS11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS11.Size = New System.Drawing.Size(571, 35)
        Me.TableLayoutPanelDCS11.TabIndex = 2
        '
        'cboChart3Style
        '
        Me.cboChart3Style.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboChart3Style.FocusBackColor = System.Drawing.Color.White
        Me.cboChart3Style.FocusForeColor = System.Drawing.Color.Black
        Me.cboChart3Style.FormattingEnabled = True
        Me.cboChart3Style.Items.AddRange(New Object() {"Point", "FastPoint", "Bubble", "Line", "Spline", "StepLine", "FastLine", "Bar", "StackedBar", "StackedBar100", "Column", "StackedColumn", "StackedColumn100", "Area", "SplineArea", "StackedArea", "StackedArea100", "Pie", "Doughnut", "Stock", "Candlestick", "Range", "SplineRange", "RangeBar", "RangeColumn", "Radar", "Polar", "ErrorBar", "BoxPlot", "Renko", "ThreeLineBreak", "Kagi", "PointAndFigure", "Funnel", "Pyramid"})
        Me.cboChart3Style.Location = New System.Drawing.Point(459, 3)
        Me.cboChart3Style.Name = "cboChart3Style"
        Me.cboChart3Style.Size = New System.Drawing.Size(109, 29)
        Me.cboChart3Style.StrictItemSelect = False
        Me.cboChart3Style.SuppressNavigation = False
        Me.cboChart3Style.TabIndex = 26
        '
        'Chart3
        '
        ChartArea3.Name = "ChartArea1"
        Me.Chart3.ChartAreas.Add(ChartArea3)
        Legend3.Name = "Legend1"
        Me.Chart3.Legends.Add(Legend3)
        Me.Chart3.Location = New System.Drawing.Point(579, 44)
        Me.Chart3.Name = "Chart3"
        Series3.ChartArea = "ChartArea1"
        Series3.Legend = "Legend1"
        Series3.Name = "Series1"
        Me.Chart3.Series.Add(Series3)
        Me.Chart3.Size = New System.Drawing.Size(571, 339)
        Me.Chart3.TabIndex = 3
        Me.Chart3.Text = "Chart3"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.dgvDetails)
        Me.TabPage5.Location = New System.Drawing.Point(4, 30)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(1153, 407)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Ledger Statement"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'dgvDetails
        '
        Me.dgvDetails.AllowUserToAddRows = False
        Me.dgvDetails.AllowUserToDeleteRows = False
        Me.dgvDetails.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvDetails.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgvDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDetails.Location = New System.Drawing.Point(3, 3)
        Me.dgvDetails.MultiSelect = False
        Me.dgvDetails.Name = "dgvDetails"
        Me.dgvDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDetails.Size = New System.Drawing.Size(1147, 401)
        Me.dgvDetails.TabIndex = 5
        '
        'frmCustomerAnalysis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1167, 574)
        Me.Controls.Add(Me.TableLayoutPanelDCS1)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmCustomerAnalysis"
        Me.Text = "Customer Analysis"
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelDCS5.ResumeLayout(False)
        Me.TableLayoutPanelDCS5.PerformLayout()
        Me.TableLayoutPanelDCS4.ResumeLayout(False)
        Me.TableLayoutPanelDCS4.PerformLayout()
        Me.TableLayoutPanelDCS3.ResumeLayout(False)
        Me.TableLayoutPanelDCS3.PerformLayout()
        Me.TableLayoutPanelDCS6.ResumeLayout(False)
        Me.TableLayoutPanelDCS6.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dvgAnalysis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanelDCS7.ResumeLayout(False)
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TableLayoutPanelDCS8.ResumeLayout(False)
        CType(Me.dvgFrequentItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelDCS9.ResumeLayout(False)
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TableLayoutPanelDCS10.ResumeLayout(False)
        CType(Me.dgvTrans, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelDCS11.ResumeLayout(False)
        CType(Me.Chart3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.dgvDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanelDCS1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents TableLayoutPanelDCS2 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents LabelDCS1 As DCSCustomControls.LabelDCS
    Friend WithEvents txtCustomer As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblWelcome As DCSCustomControls.LabelDCS
    Friend WithEvents lblreturns As DCSCustomControls.LabelDCS
    Friend WithEvents lblReceipts As DCSCustomControls.LabelDCS
    Friend WithEvents lblSales As DCSCustomControls.LabelDCS
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents dvgAnalysis As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanelDCS5 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents LabelDCS5 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS4 As DCSCustomControls.LabelDCS
    Friend WithEvents TableLayoutPanelDCS4 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents LabelDCS7 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS6 As DCSCustomControls.LabelDCS
    Friend WithEvents TableLayoutPanelDCS3 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents LabelDCS9 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS8 As DCSCustomControls.LabelDCS
    Friend WithEvents TableLayoutPanelDCS6 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents ProfitAmt As DCSCustomControls.LabelDCS
    Friend WithEvents profitNo As DCSCustomControls.LabelDCS
    Friend WithEvents LblProfit As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS3 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS2 As DCSCustomControls.LabelDCS
    Friend WithEvents SalesAmt As DCSCustomControls.LabelDCS
    Friend WithEvents SalesNo As DCSCustomControls.LabelDCS
    Friend WithEvents ReceiptAmt As DCSCustomControls.LabelDCS
    Friend WithEvents ReceiptNo As DCSCustomControls.LabelDCS
    Friend WithEvents ReturnsAmt As DCSCustomControls.LabelDCS
    Friend WithEvents ReturnsNo As DCSCustomControls.LabelDCS
    Friend WithEvents cboGraphStyle As DCSCustomControls.ComboBoxDCS
    Friend WithEvents TableLayoutPanelDCS7 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents TableLayoutPanelDCS8 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents dvgFrequentItems As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanelDCS9 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents cboGraphStyle1 As DCSCustomControls.ComboBoxDCS
    Friend WithEvents Chart2 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents TableLayoutPanelDCS10 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents dgvTrans As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanelDCS11 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents cboChart3Style As DCSCustomControls.ComboBoxDCS
    Friend WithEvents Chart3 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents dgvDetails As System.Windows.Forms.DataGridView
End Class
