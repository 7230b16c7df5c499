<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmuserActivity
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend4 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend5 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Me.TableLayoutPanelDCS1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.TableLayoutPanelDCS2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.chksystemName = New DCSCustomControls.CheckedListBoxDCS()
        Me.chkUsers = New DCSCustomControls.CheckedListBoxDCS()
        Me.chkAction = New DCSCustomControls.CheckedListBoxDCS()
        Me.TableLayoutPanelDCS3 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.dtpFrom = New DCSCustomControls.DateTimePickerDCS()
        Me.dtpTo = New DCSCustomControls.DateTimePickerDCS()
        Me.dtpFromTime = New DCSCustomControls.DateTimePickerDCS()
        Me.dtpToTime = New DCSCustomControls.DateTimePickerDCS()
        Me.lblFromDate = New DCSCustomControls.LabelDCS()
        Me.lblToDate = New DCSCustomControls.LabelDCS()
        Me.lblUsers = New DCSCustomControls.LabelDCS()
        Me.lblAction = New DCSCustomControls.LabelDCS()
        Me.lblVouchers = New DCSCustomControls.LabelDCS()
        Me.chkVouchers = New DCSCustomControls.CheckedListBoxDCS()
        Me.lblSystemName = New System.Windows.Forms.Label()
        Me.btnShow = New System.Windows.Forms.Button()
        Me.tabGraph = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelDCS4 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.ChartUsers = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.chartAction = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ChartDelete = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ChartInsert = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ChartUpdate = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.tblBottomPanel = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.lblcaption = New DCSCustomControls.LabelDCS()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnExportToExcel = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.DGVsearch = New System.Windows.Forms.DataGridView()
        Me.txtSearch = New DCSCustomControls.TextBoxDCS()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        Me.TableLayoutPanelDCS2.SuspendLayout()
        Me.TableLayoutPanelDCS3.SuspendLayout()
        Me.tabGraph.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanelDCS4.SuspendLayout()
        CType(Me.ChartUsers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chartAction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartInsert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.tblBottomPanel.SuspendLayout()
        CType(Me.DGVsearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.ColumnCount = 2
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.5906!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 71.40939!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.TableLayoutPanelDCS2, 0, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.tabGraph, 1, 0)
        Me.TableLayoutPanelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 3
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 42.55319!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 57.44681!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 236.0!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(1118, 693)
        Me.TableLayoutPanelDCS1.TabIndex = 0
        '
        'TableLayoutPanelDCS2
        '
        Me.TableLayoutPanelDCS2.ColumnCount = 1
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS2.Controls.Add(Me.chksystemName, 0, 7)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.chkUsers, 0, 1)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.chkAction, 0, 3)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.TableLayoutPanelDCS3, 0, 8)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblUsers, 0, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblAction, 0, 2)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblVouchers, 0, 4)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.chkVouchers, 0, 5)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblSystemName, 0, 6)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.btnShow, 0, 9)
        Me.TableLayoutPanelDCS2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS2.Location = New System.Drawing.Point(4, 5)
        Me.TableLayoutPanelDCS2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanelDCS2.Name = "TableLayoutPanelDCS2"
        Me.TableLayoutPanelDCS2.RowCount = 10
        Me.TableLayoutPanelDCS1.SetRowSpan(Me.TableLayoutPanelDCS2, 3)
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.000001!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 43.0!))
        Me.TableLayoutPanelDCS2.Size = New System.Drawing.Size(311, 683)
        Me.TableLayoutPanelDCS2.TabIndex = 0
        '
        'chksystemName
        '
        Me.chksystemName.CheckOnClick = True
        Me.chksystemName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chksystemName.FocusBackColor = System.Drawing.Color.White
        Me.chksystemName.FocusForeColor = System.Drawing.Color.Black
        Me.chksystemName.FormattingEnabled = True
        Me.chksystemName.Location = New System.Drawing.Point(4, 427)
        Me.chksystemName.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chksystemName.Name = "chksystemName"
        Me.chksystemName.Size = New System.Drawing.Size(303, 96)
        Me.chksystemName.StrictItemSelect = False
        Me.chksystemName.TabIndex = 9
        '
        'chkUsers
        '
        Me.chkUsers.CheckOnClick = True
        Me.chkUsers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkUsers.FocusBackColor = System.Drawing.Color.White
        Me.chkUsers.FocusForeColor = System.Drawing.Color.Black
        Me.chkUsers.FormattingEnabled = True
        Me.chkUsers.Location = New System.Drawing.Point(4, 31)
        Me.chkUsers.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkUsers.Name = "chkUsers"
        Me.chkUsers.Size = New System.Drawing.Size(303, 96)
        Me.chkUsers.StrictItemSelect = False
        Me.chkUsers.TabIndex = 0
        '
        'chkAction
        '
        Me.chkAction.CheckOnClick = True
        Me.chkAction.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkAction.FocusBackColor = System.Drawing.Color.White
        Me.chkAction.FocusForeColor = System.Drawing.Color.Black
        Me.chkAction.FormattingEnabled = True
        Me.chkAction.Location = New System.Drawing.Point(4, 163)
        Me.chkAction.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkAction.Name = "chkAction"
        Me.chkAction.Size = New System.Drawing.Size(303, 96)
        Me.chkAction.StrictItemSelect = False
        Me.chkAction.TabIndex = 1
        '
        'TableLayoutPanelDCS3
        '
        Me.TableLayoutPanelDCS3.ColumnCount = 2
        Me.TableLayoutPanelDCS3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS3.Controls.Add(Me.dtpFrom, 0, 1)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.dtpTo, 1, 1)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.dtpFromTime, 0, 2)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.dtpToTime, 1, 2)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.lblFromDate, 0, 0)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.lblToDate, 1, 0)
        Me.TableLayoutPanelDCS3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS3.Location = New System.Drawing.Point(4, 533)
        Me.TableLayoutPanelDCS3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanelDCS3.Name = "TableLayoutPanelDCS3"
        Me.TableLayoutPanelDCS3.RowCount = 3
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.66666!))
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanelDCS3.Size = New System.Drawing.Size(303, 100)
        Me.TableLayoutPanelDCS3.TabIndex = 3
        '
        'dtpFrom
        '
        Me.dtpFrom.CustomFormat = "dd-MMM-yyyy"
        Me.dtpFrom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpFrom.FocusBackColor = System.Drawing.Color.White
        Me.dtpFrom.FocusForeColor = System.Drawing.Color.Black
        Me.dtpFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFrom.Location = New System.Drawing.Point(4, 26)
        Me.dtpFrom.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dtpFrom.Name = "dtpFrom"
        Me.dtpFrom.Size = New System.Drawing.Size(143, 29)
        Me.dtpFrom.TabIndex = 0
        Me.dtpFrom.Value = New Date(2018, 12, 7, 0, 0, 0, 0)
        Me.dtpFrom.ValueFormatted = New Date(2018, 12, 7, 0, 0, 0, 0)
        '
        'dtpTo
        '
        Me.dtpTo.CustomFormat = "dd-MMM-yyyy"
        Me.dtpTo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpTo.FocusBackColor = System.Drawing.Color.White
        Me.dtpTo.FocusForeColor = System.Drawing.Color.Black
        Me.dtpTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTo.Location = New System.Drawing.Point(155, 26)
        Me.dtpTo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dtpTo.Name = "dtpTo"
        Me.dtpTo.Size = New System.Drawing.Size(144, 29)
        Me.dtpTo.TabIndex = 1
        Me.dtpTo.Value = New Date(2018, 12, 7, 0, 0, 0, 0)
        Me.dtpTo.ValueFormatted = New Date(2018, 12, 7, 0, 0, 0, 0)
        '
        'dtpFromTime
        '
        Me.dtpFromTime.CustomFormat = "HH:mm:ss tt"
        Me.dtpFromTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpFromTime.FocusBackColor = System.Drawing.Color.White
        Me.dtpFromTime.FocusForeColor = System.Drawing.Color.Black
        Me.dtpFromTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFromTime.Location = New System.Drawing.Point(4, 69)
        Me.dtpFromTime.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dtpFromTime.Name = "dtpFromTime"
        Me.dtpFromTime.Size = New System.Drawing.Size(143, 29)
        Me.dtpFromTime.TabIndex = 2
        Me.dtpFromTime.Value = New Date(2018, 12, 7, 0, 0, 0, 0)
        Me.dtpFromTime.ValueFormatted = New Date(2018, 12, 7, 0, 0, 0, 0)
        '
        'dtpToTime
        '
        Me.dtpToTime.CustomFormat = "HH:mm:ss tt"
        Me.dtpToTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpToTime.FocusBackColor = System.Drawing.Color.White
        Me.dtpToTime.FocusForeColor = System.Drawing.Color.Black
        Me.dtpToTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpToTime.Location = New System.Drawing.Point(155, 69)
        Me.dtpToTime.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dtpToTime.Name = "dtpToTime"
        Me.dtpToTime.Size = New System.Drawing.Size(144, 29)
        Me.dtpToTime.TabIndex = 3
        Me.dtpToTime.Value = New Date(2018, 12, 7, 0, 0, 0, 0)
        Me.dtpToTime.ValueFormatted = New Date(2018, 12, 7, 0, 0, 0, 0)
        '
        'lblFromDate
        '
        Me.lblFromDate.AutoSize = True
        Me.lblFromDate.DisableRightButtonSwap = False
        Me.lblFromDate.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblFromDate.Location = New System.Drawing.Point(4, 0)
        Me.lblFromDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFromDate.Name = "lblFromDate"
        Me.lblFromDate.SecondaryText = Nothing
        Me.lblFromDate.Size = New System.Drawing.Size(143, 21)
        Me.lblFromDate.TabIndex = 4
        Me.lblFromDate.Text = "From"
        '
        'lblToDate
        '
        Me.lblToDate.AutoSize = True
        Me.lblToDate.DisableRightButtonSwap = False
        Me.lblToDate.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblToDate.Location = New System.Drawing.Point(155, 0)
        Me.lblToDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblToDate.Name = "lblToDate"
        Me.lblToDate.SecondaryText = Nothing
        Me.lblToDate.Size = New System.Drawing.Size(144, 21)
        Me.lblToDate.TabIndex = 5
        Me.lblToDate.Text = "To"
        '
        'lblUsers
        '
        Me.lblUsers.AutoSize = True
        Me.lblUsers.DisableRightButtonSwap = False
        Me.lblUsers.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblUsers.Location = New System.Drawing.Point(4, 5)
        Me.lblUsers.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUsers.Name = "lblUsers"
        Me.lblUsers.SecondaryText = Nothing
        Me.lblUsers.Size = New System.Drawing.Size(303, 21)
        Me.lblUsers.TabIndex = 4
        Me.lblUsers.Text = "Users"
        '
        'lblAction
        '
        Me.lblAction.AutoSize = True
        Me.lblAction.DisableRightButtonSwap = False
        Me.lblAction.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblAction.Location = New System.Drawing.Point(4, 137)
        Me.lblAction.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAction.Name = "lblAction"
        Me.lblAction.SecondaryText = Nothing
        Me.lblAction.Size = New System.Drawing.Size(303, 21)
        Me.lblAction.TabIndex = 5
        Me.lblAction.Text = "Action"
        '
        'lblVouchers
        '
        Me.lblVouchers.AutoSize = True
        Me.lblVouchers.DisableRightButtonSwap = False
        Me.lblVouchers.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblVouchers.Location = New System.Drawing.Point(4, 269)
        Me.lblVouchers.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVouchers.Name = "lblVouchers"
        Me.lblVouchers.SecondaryText = Nothing
        Me.lblVouchers.Size = New System.Drawing.Size(303, 21)
        Me.lblVouchers.TabIndex = 6
        Me.lblVouchers.Text = "Vouchers"
        '
        'chkVouchers
        '
        Me.chkVouchers.CheckOnClick = True
        Me.chkVouchers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkVouchers.FocusBackColor = System.Drawing.Color.White
        Me.chkVouchers.FocusForeColor = System.Drawing.Color.Black
        Me.chkVouchers.FormattingEnabled = True
        Me.chkVouchers.Location = New System.Drawing.Point(4, 295)
        Me.chkVouchers.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkVouchers.Name = "chkVouchers"
        Me.chkVouchers.Size = New System.Drawing.Size(303, 96)
        Me.chkVouchers.StrictItemSelect = False
        Me.chkVouchers.TabIndex = 2
        '
        'lblSystemName
        '
        Me.lblSystemName.AutoSize = True
        Me.lblSystemName.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSystemName.Location = New System.Drawing.Point(3, 401)
        Me.lblSystemName.Name = "lblSystemName"
        Me.lblSystemName.Size = New System.Drawing.Size(305, 21)
        Me.lblSystemName.TabIndex = 8
        Me.lblSystemName.Text = "System Name"
        '
        'btnShow
        '
        Me.btnShow.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnShow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShow.Location = New System.Drawing.Point(160, 643)
        Me.btnShow.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnShow.Name = "btnShow"
        Me.btnShow.Size = New System.Drawing.Size(147, 35)
        Me.btnShow.TabIndex = 7
        Me.btnShow.Text = "Show"
        Me.btnShow.UseVisualStyleBackColor = True
        '
        'tabGraph
        '
        Me.tabGraph.Controls.Add(Me.TabPage1)
        Me.tabGraph.Controls.Add(Me.TabPage2)
        Me.tabGraph.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabGraph.Location = New System.Drawing.Point(323, 5)
        Me.tabGraph.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tabGraph.Name = "tabGraph"
        Me.TableLayoutPanelDCS1.SetRowSpan(Me.tabGraph, 3)
        Me.tabGraph.SelectedIndex = 0
        Me.tabGraph.Size = New System.Drawing.Size(791, 683)
        Me.tabGraph.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanelDCS4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 30)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage1.Size = New System.Drawing.Size(783, 649)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Graphical Representation"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelDCS4
        '
        Me.TableLayoutPanelDCS4.ColumnCount = 2
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS4.Controls.Add(Me.ChartUsers, 0, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.chartAction, 1, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.ChartDelete, 0, 2)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.ChartInsert, 0, 1)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.ChartUpdate, 1, 1)
        Me.TableLayoutPanelDCS4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS4.Location = New System.Drawing.Point(4, 5)
        Me.TableLayoutPanelDCS4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanelDCS4.Name = "TableLayoutPanelDCS4"
        Me.TableLayoutPanelDCS4.RowCount = 3
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanelDCS4.Size = New System.Drawing.Size(775, 639)
        Me.TableLayoutPanelDCS4.TabIndex = 0
        '
        'ChartUsers
        '
        ChartArea1.Name = "ChartArea1"
        Me.ChartUsers.ChartAreas.Add(ChartArea1)
        Me.ChartUsers.Dock = System.Windows.Forms.DockStyle.Fill
        Legend1.Name = "Legend1"
        Me.ChartUsers.Legends.Add(Legend1)
        Me.ChartUsers.Location = New System.Drawing.Point(4, 5)
        Me.ChartUsers.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ChartUsers.Name = "ChartUsers"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Pie
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.ChartUsers.Series.Add(Series1)
        Me.ChartUsers.Size = New System.Drawing.Size(379, 203)
        Me.ChartUsers.TabIndex = 0
        Me.ChartUsers.Text = "Chart1"
        '
        'chartAction
        '
        ChartArea2.Name = "ChartArea1"
        Me.chartAction.ChartAreas.Add(ChartArea2)
        Me.chartAction.Dock = System.Windows.Forms.DockStyle.Fill
        Legend2.Name = "Legend1"
        Me.chartAction.Legends.Add(Legend2)
        Me.chartAction.Location = New System.Drawing.Point(391, 5)
        Me.chartAction.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chartAction.Name = "chartAction"
        Me.chartAction.Size = New System.Drawing.Size(380, 203)
        Me.chartAction.TabIndex = 1
        Me.chartAction.Text = "Chart2"
        '
        'ChartDelete
        '
        ChartArea3.Name = "ChartArea1"
        Me.ChartDelete.ChartAreas.Add(ChartArea3)
        Me.ChartDelete.Dock = System.Windows.Forms.DockStyle.Fill
        Legend3.Name = "Legend1"
        Me.ChartDelete.Legends.Add(Legend3)
        Me.ChartDelete.Location = New System.Drawing.Point(3, 429)
        Me.ChartDelete.Name = "ChartDelete"
        Me.ChartDelete.Size = New System.Drawing.Size(381, 207)
        Me.ChartDelete.TabIndex = 3
        Me.ChartDelete.Text = "Chart1"
        '
        'ChartInsert
        '
        ChartArea4.Name = "ChartArea1"
        Me.ChartInsert.ChartAreas.Add(ChartArea4)
        Me.ChartInsert.Dock = System.Windows.Forms.DockStyle.Fill
        Legend4.Name = "Legend1"
        Me.ChartInsert.Legends.Add(Legend4)
        Me.ChartInsert.Location = New System.Drawing.Point(3, 216)
        Me.ChartInsert.Name = "ChartInsert"
        Me.ChartInsert.Size = New System.Drawing.Size(381, 207)
        Me.ChartInsert.TabIndex = 4
        Me.ChartInsert.Text = "Chart1"
        '
        'ChartUpdate
        '
        ChartArea5.Name = "ChartArea1"
        Me.ChartUpdate.ChartAreas.Add(ChartArea5)
        Me.ChartUpdate.Dock = System.Windows.Forms.DockStyle.Fill
        Legend5.Name = "Legend1"
        Me.ChartUpdate.Legends.Add(Legend5)
        Me.ChartUpdate.Location = New System.Drawing.Point(391, 218)
        Me.ChartUpdate.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ChartUpdate.Name = "ChartUpdate"
        Me.ChartUpdate.Size = New System.Drawing.Size(380, 203)
        Me.ChartUpdate.TabIndex = 2
        Me.ChartUpdate.Text = "Chart3"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.tblBottomPanel)
        Me.TabPage2.Location = New System.Drawing.Point(4, 30)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage2.Size = New System.Drawing.Size(783, 649)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Search UserActivity"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'tblBottomPanel
        '
        Me.tblBottomPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tblBottomPanel.ColumnCount = 9
        Me.tblBottomPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 12.0!))
        Me.tblBottomPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblBottomPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 111.0!))
        Me.tblBottomPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.tblBottomPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.tblBottomPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.tblBottomPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.tblBottomPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.tblBottomPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.tblBottomPanel.Controls.Add(Me.btnImport, 6, 0)
        Me.tblBottomPanel.Controls.Add(Me.lblcaption, 1, 0)
        Me.tblBottomPanel.Controls.Add(Me.btnNew, 4, 0)
        Me.tblBottomPanel.Controls.Add(Me.btnExportToExcel, 5, 0)
        Me.tblBottomPanel.Controls.Add(Me.btnClose, 8, 0)
        Me.tblBottomPanel.Controls.Add(Me.btnDelete, 7, 0)
        Me.tblBottomPanel.Controls.Add(Me.DGVsearch, 1, 1)
        Me.tblBottomPanel.Controls.Add(Me.txtSearch, 1, 1)
        Me.tblBottomPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblBottomPanel.Location = New System.Drawing.Point(4, 5)
        Me.tblBottomPanel.Margin = New System.Windows.Forms.Padding(34, 42, 34, 42)
        Me.tblBottomPanel.Name = "tblBottomPanel"
        Me.tblBottomPanel.RowCount = 3
        Me.tblBottomPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.538341!))
        Me.tblBottomPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.416276!))
        Me.tblBottomPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 81.84663!))
        Me.tblBottomPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tblBottomPanel.Size = New System.Drawing.Size(775, 639)
        Me.tblBottomPanel.TabIndex = 6
        '
        'btnImport
        '
        Me.btnImport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnImport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImport.Image = My.Resources.Resources.import
        Me.btnImport.Location = New System.Drawing.Point(569, 5)
        Me.btnImport.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnImport.Name = "btnImport"
        Me.tblBottomPanel.SetRowSpan(Me.btnImport, 2)
        Me.btnImport.Size = New System.Drawing.Size(1, 65)
        Me.btnImport.TabIndex = 21
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'lblcaption
        '
        Me.lblcaption.AutoSize = True
        Me.lblcaption.DisableRightButtonSwap = False
        Me.lblcaption.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblcaption.Location = New System.Drawing.Point(16, 10)
        Me.lblcaption.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblcaption.Name = "lblcaption"
        Me.lblcaption.SecondaryText = Nothing
        Me.lblcaption.Size = New System.Drawing.Size(224, 21)
        Me.lblcaption.TabIndex = 13
        Me.lblcaption.Text = "Searching Master"
        '
        'btnNew
        '
        Me.btnNew.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNew.Image = My.Resources.Resources.new_30_x30
        Me.btnNew.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnNew.Location = New System.Drawing.Point(464, 6)
        Me.btnNew.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.btnNew.Name = "btnNew"
        Me.tblBottomPanel.SetRowSpan(Me.btnNew, 2)
        Me.btnNew.Size = New System.Drawing.Size(97, 63)
        Me.btnNew.TabIndex = 9
        Me.btnNew.Text = "Open"
        Me.btnNew.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnExportToExcel
        '
        Me.btnExportToExcel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnExportToExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportToExcel.Image = My.Resources.Resources.export
        Me.btnExportToExcel.Location = New System.Drawing.Point(569, 5)
        Me.btnExportToExcel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnExportToExcel.Name = "btnExportToExcel"
        Me.tblBottomPanel.SetRowSpan(Me.btnExportToExcel, 2)
        Me.btnExportToExcel.Size = New System.Drawing.Size(1, 65)
        Me.btnExportToExcel.TabIndex = 14
        Me.btnExportToExcel.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = My.Resources.Resources.close_NW
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClose.Location = New System.Drawing.Point(674, 6)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.btnClose.Name = "btnClose"
        Me.tblBottomPanel.SetRowSpan(Me.btnClose, 2)
        Me.btnClose.Size = New System.Drawing.Size(97, 63)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Image = My.Resources.Resources.Delete
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDelete.Location = New System.Drawing.Point(569, 5)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnDelete.Name = "btnDelete"
        Me.tblBottomPanel.SetRowSpan(Me.btnDelete, 2)
        Me.btnDelete.Size = New System.Drawing.Size(97, 65)
        Me.btnDelete.TabIndex = 16
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'DGVsearch
        '
        Me.DGVsearch.AllowUserToAddRows = False
        Me.DGVsearch.BackgroundColor = System.Drawing.Color.PaleTurquoise
        Me.DGVsearch.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVsearch.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.DGVsearch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tblBottomPanel.SetColumnSpan(Me.DGVsearch, 9)
        Me.DGVsearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVsearch.Location = New System.Drawing.Point(4, 83)
        Me.DGVsearch.Margin = New System.Windows.Forms.Padding(4, 8, 4, 8)
        Me.DGVsearch.MinimumSize = New System.Drawing.Size(21, 0)
        Me.DGVsearch.Name = "DGVsearch"
        Me.DGVsearch.ReadOnly = True
        Me.DGVsearch.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.DGVsearch.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVsearch.Size = New System.Drawing.Size(767, 548)
        Me.DGVsearch.TabIndex = 11
        '
        'txtSearch
        '
        Me.txtSearch.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.NormalText
        Me.txtSearch.DecimalPlaces = 0
        Me.txtSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSearch.FocusBackColor = System.Drawing.Color.White
        Me.txtSearch.FocusForeColor = System.Drawing.Color.Black
        Me.txtSearch.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSearch.ForeColor = System.Drawing.Color.Silver
        Me.txtSearch.InlineText = Nothing
        Me.txtSearch.IsNegativeAllowed = False
        Me.txtSearch.Location = New System.Drawing.Point(16, 36)
        Me.txtSearch.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtSearch.MaxLines = 0R
        Me.txtSearch.MaxValue = 0R
        Me.txtSearch.MinValue = 0R
        Me.txtSearch.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.ShowSearchButton = False
        Me.txtSearch.Size = New System.Drawing.Size(224, 25)
        Me.txtSearch.SuppressNavigation = False
        Me.txtSearch.TabIndex = 17
        Me.txtSearch.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'frmuserActivity
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1118, 693)
        Me.Controls.Add(Me.TableLayoutPanelDCS1)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmuserActivity"
        Me.Text = "UserActivity"
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.PerformLayout()
        Me.TableLayoutPanelDCS3.ResumeLayout(False)
        Me.TableLayoutPanelDCS3.PerformLayout()
        Me.tabGraph.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanelDCS4.ResumeLayout(False)
        CType(Me.ChartUsers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chartAction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartInsert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.tblBottomPanel.ResumeLayout(False)
        Me.tblBottomPanel.PerformLayout()
        CType(Me.DGVsearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanelDCS1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents TableLayoutPanelDCS2 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents chkUsers As DCSCustomControls.CheckedListBoxDCS
    Friend WithEvents chkAction As DCSCustomControls.CheckedListBoxDCS
    Friend WithEvents chkVouchers As DCSCustomControls.CheckedListBoxDCS
    Friend WithEvents TableLayoutPanelDCS3 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents dtpFrom As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents dtpTo As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents dtpFromTime As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents dtpToTime As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents lblFromDate As DCSCustomControls.LabelDCS
    Friend WithEvents lblToDate As DCSCustomControls.LabelDCS
    Friend WithEvents lblUsers As DCSCustomControls.LabelDCS
    Friend WithEvents lblAction As DCSCustomControls.LabelDCS
    Friend WithEvents lblVouchers As DCSCustomControls.LabelDCS
    Friend WithEvents tabGraph As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TableLayoutPanelDCS4 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents ChartUsers As DataVisualization.Charting.Chart
    Friend WithEvents chartAction As DataVisualization.Charting.Chart
    Friend WithEvents ChartUpdate As DataVisualization.Charting.Chart
    Friend WithEvents tblBottomPanel As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents btnImport As Button
    Friend WithEvents lblcaption As DCSCustomControls.LabelDCS
    Friend WithEvents btnNew As Button
    Friend WithEvents btnExportToExcel As Button
    Friend WithEvents btnClose As Button
    Friend WithEvents btnDelete As Button
    Friend WithEvents DGVsearch As DataGridView
    Friend WithEvents txtSearch As DCSCustomControls.TextBoxDCS
    Friend WithEvents btnShow As Button
    Friend WithEvents lblSystemName As Label
    Friend WithEvents chksystemName As DCSCustomControls.CheckedListBoxDCS
    Friend WithEvents ChartDelete As DataVisualization.Charting.Chart
    Friend WithEvents ChartInsert As DataVisualization.Charting.Chart
End Class
