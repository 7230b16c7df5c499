Partial Class frmCounterMaster
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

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
        Me.tlpMain = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblStatus = New DCSCustomControls.LabelDCS()
        Me.trvMain = New System.Windows.Forms.TreeView()
        Me.tlpSession = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS1 = New DCSCustomControls.LabelDCS()
        Me.lblSystemName = New DCSCustomControls.LabelDCS()
        Me.LabelDCS2 = New DCSCustomControls.LabelDCS()
        Me.txtCounterID = New DCSCustomControls.LabelDCS()
        Me.LabelDCS3 = New DCSCustomControls.LabelDCS()
        Me.cbouserledger = New DCSCustomControls.ComboBoxDCS()
        Me.LabelDCS4 = New DCSCustomControls.LabelDCS()
        Me.cmbCostCentre = New DCSCustomControls.ComboBoxDCS()
        Me.PANELISSUE = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS6 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS7 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS8 = New DCSCustomControls.LabelDCS()
        Me.DtpIssueDate = New DCSCustomControls.DateTimePickerDCS()
        Me.dtpIssueTime = New DCSCustomControls.DateTimePickerDCS()
        Me.txtIssueamount = New DCSCustomControls.TextBoxDCS()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnSaveIssue = New System.Windows.Forms.Button()
        Me.PANELRECEIPT = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS9 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS10 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS11 = New DCSCustomControls.LabelDCS()
        Me.dtpreceiptdate = New DCSCustomControls.DateTimePickerDCS()
        Me.dtpReceiptTime = New DCSCustomControls.DateTimePickerDCS()
        Me.txtReceiptAmount = New DCSCustomControls.TextBoxDCS()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btnSaveReceipt = New System.Windows.Forms.Button()
        Me.txtPrintData = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS5 = New DCSCustomControls.LabelDCS()
        Me.cboActivePrinter = New DCSCustomControls.ComboBoxDCS()
        Me.tlpHistory = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS12 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS13 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS14 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS15 = New DCSCustomControls.LabelDCS()
        Me.dtpfrom = New DCSCustomControls.DateTimePickerDCS()
        Me.dtpTo = New DCSCustomControls.DateTimePickerDCS()
        Me.cboSystem = New DCSCustomControls.ComboBoxDCS()
        Me.cboUser = New DCSCustomControls.ComboBoxDCS()
        Me.LabelDCS16 = New DCSCustomControls.LabelDCS()
        Me.dgvOpenCounters = New System.Windows.Forms.DataGridView()
        Me.LabelDCS17 = New DCSCustomControls.LabelDCS()
        Me.dgvCounterHistory = New System.Windows.Forms.DataGridView()
        Me.LabelDCS18 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS19 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS20 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS21 = New DCSCustomControls.LabelDCS()
        Me.txtTotalCashIssued = New DCSCustomControls.LabelDCS()
        Me.txtCollectionasPersoftware = New DCSCustomControls.LabelDCS()
        Me.txtActualCash = New DCSCustomControls.LabelDCS()
        Me.txtShortorExcess = New DCSCustomControls.LabelDCS()
        Me.tlpMain.SuspendLayout()
        Me.tlpSession.SuspendLayout()
        Me.PANELISSUE.SuspendLayout()
        Me.PANELRECEIPT.SuspendLayout()
        Me.tlpHistory.SuspendLayout()
        CType(Me.dgvOpenCounters, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCounterHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        Me.tlpMain.ColumnCount = 3
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.tlpMain.Controls.Add(Me.lblStatus, 0, 0)
        Me.tlpMain.Controls.Add(Me.trvMain, 0, 1)
        Me.tlpMain.Controls.Add(Me.tlpSession, 1, 1)
        Me.tlpMain.Controls.Add(Me.tlpHistory, 2, 1)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 2
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.Size = New System.Drawing.Size(1100, 640)
        Me.tlpMain.TabIndex = 0
        '
        'lblStatus
        '
        Me.tlpMain.SetColumnSpan(Me.lblStatus, 3)
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.TabIndex = 0
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'trvMain
        '
        Me.trvMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvMain.HideSelection = False
        Me.trvMain.Name = "trvMain"
        Me.trvMain.TabIndex = 1
        '
        'tlpSession
        '
        Me.tlpSession.ColumnCount = 2
        Me.tlpSession.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.tlpSession.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSession.Controls.Add(Me.LabelDCS1, 0, 0)
        Me.tlpSession.Controls.Add(Me.lblSystemName, 1, 0)
        Me.tlpSession.Controls.Add(Me.LabelDCS2, 0, 1)
        Me.tlpSession.Controls.Add(Me.txtCounterID, 1, 1)
        Me.tlpSession.Controls.Add(Me.LabelDCS3, 0, 2)
        Me.tlpSession.Controls.Add(Me.cbouserledger, 1, 2)
        Me.tlpSession.Controls.Add(Me.LabelDCS4, 0, 3)
        Me.tlpSession.Controls.Add(Me.cmbCostCentre, 1, 3)
        Me.tlpSession.Controls.Add(Me.PANELISSUE, 0, 4)
        Me.tlpSession.Controls.Add(Me.PANELRECEIPT, 0, 5)
        Me.tlpSession.Controls.Add(Me.txtPrintData, 0, 6)
        Me.tlpSession.Controls.Add(Me.LabelDCS5, 0, 7)
        Me.tlpSession.Controls.Add(Me.cboActivePrinter, 1, 7)
        Me.tlpSession.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpSession.Name = "tlpSession"
        Me.tlpSession.RowCount = 8
        Me.tlpSession.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlpSession.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlpSession.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlpSession.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlpSession.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tlpSession.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tlpSession.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSession.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlpSession.TabIndex = 2
        '
        'LabelDCS1
        '
        Me.LabelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS1.Name = "LabelDCS1"
        Me.LabelDCS1.Text = "System"
        Me.LabelDCS1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSystemName
        '
        Me.lblSystemName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSystemName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSystemName.Name = "lblSystemName"
        Me.lblSystemName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelDCS2
        '
        Me.LabelDCS2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS2.Name = "LabelDCS2"
        Me.LabelDCS2.Text = "Counter #"
        Me.LabelDCS2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCounterID
        '
        Me.txtCounterID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCounterID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCounterID.Name = "txtCounterID"
        Me.txtCounterID.Text = "#?"
        Me.txtCounterID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelDCS3
        '
        Me.LabelDCS3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS3.Name = "LabelDCS3"
        Me.LabelDCS3.Text = "User"
        Me.LabelDCS3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbouserledger
        '
        Me.cbouserledger.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbouserledger.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbouserledger.Name = "cbouserledger"
        Me.cbouserledger.TabIndex = 3
        '
        'LabelDCS4
        '
        Me.LabelDCS4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS4.Name = "LabelDCS4"
        Me.LabelDCS4.Text = "Cost Centre"
        Me.LabelDCS4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbCostCentre
        '
        Me.cmbCostCentre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbCostCentre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCostCentre.Name = "cmbCostCentre"
        Me.cmbCostCentre.TabIndex = 4
        '
        'PANELISSUE
        '
        Me.PANELISSUE.ColumnCount = 3
        Me.tlpSession.SetColumnSpan(Me.PANELISSUE, 2)
        Me.PANELISSUE.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.PANELISSUE.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.PANELISSUE.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.34!))
        Me.PANELISSUE.Controls.Add(Me.LabelDCS6, 0, 0)
        Me.PANELISSUE.Controls.Add(Me.LabelDCS7, 1, 0)
        Me.PANELISSUE.Controls.Add(Me.LabelDCS8, 2, 0)
        Me.PANELISSUE.Controls.Add(Me.DtpIssueDate, 0, 1)
        Me.PANELISSUE.Controls.Add(Me.dtpIssueTime, 1, 1)
        Me.PANELISSUE.Controls.Add(Me.txtIssueamount, 2, 1)
        Me.PANELISSUE.Controls.Add(Me.Button1, 0, 2)
        Me.PANELISSUE.Controls.Add(Me.btnSaveIssue, 2, 2)
        Me.PANELISSUE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PANELISSUE.Name = "PANELISSUE"
        Me.PANELISSUE.RowCount = 3
        Me.PANELISSUE.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.PANELISSUE.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.PANELISSUE.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.PANELISSUE.Size = New System.Drawing.Size(400, 96)
        Me.PANELISSUE.TabIndex = 5
        '
        'LabelDCS6
        '
        Me.LabelDCS6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS6.Name = "LabelDCS6"
        Me.LabelDCS6.Text = "Issue Date"
        '
        'LabelDCS7
        '
        Me.LabelDCS7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS7.Name = "LabelDCS7"
        Me.LabelDCS7.Text = "Issue Time"
        '
        'LabelDCS8
        '
        Me.LabelDCS8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS8.Name = "LabelDCS8"
        Me.LabelDCS8.Text = "Cash Issued"
        '
        'DtpIssueDate
        '
        Me.DtpIssueDate.CustomFormat = "dd-MMM-yyyy"
        Me.DtpIssueDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DtpIssueDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpIssueDate.Name = "DtpIssueDate"
        Me.DtpIssueDate.TabIndex = 0
        '
        'dtpIssueTime
        '
        Me.dtpIssueTime.CustomFormat = "HH:mm"
        Me.dtpIssueTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpIssueTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpIssueTime.Name = "dtpIssueTime"
        Me.dtpIssueTime.ShowUpDown = True
        Me.dtpIssueTime.TabIndex = 1
        '
        'txtIssueamount
        '
        Me.txtIssueamount.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtIssueamount.DecimalPlaces = 2
        Me.txtIssueamount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtIssueamount.Name = "txtIssueamount"
        Me.txtIssueamount.TabIndex = 2
        Me.txtIssueamount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Denomination"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnSaveIssue
        '
        Me.btnSaveIssue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSaveIssue.Name = "btnSaveIssue"
        Me.btnSaveIssue.TabIndex = 4
        Me.btnSaveIssue.Text = "Open Session"
        Me.btnSaveIssue.UseVisualStyleBackColor = True
        '
        'PANELRECEIPT
        '
        Me.PANELRECEIPT.ColumnCount = 3
        Me.tlpSession.SetColumnSpan(Me.PANELRECEIPT, 2)
        Me.PANELRECEIPT.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.PANELRECEIPT.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.PANELRECEIPT.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.34!))
        Me.PANELRECEIPT.Controls.Add(Me.LabelDCS9, 0, 0)
        Me.PANELRECEIPT.Controls.Add(Me.LabelDCS10, 1, 0)
        Me.PANELRECEIPT.Controls.Add(Me.LabelDCS11, 2, 0)
        Me.PANELRECEIPT.Controls.Add(Me.dtpreceiptdate, 0, 1)
        Me.PANELRECEIPT.Controls.Add(Me.dtpReceiptTime, 1, 1)
        Me.PANELRECEIPT.Controls.Add(Me.txtReceiptAmount, 2, 1)
        Me.PANELRECEIPT.Controls.Add(Me.Button2, 0, 2)
        Me.PANELRECEIPT.Controls.Add(Me.btnSaveReceipt, 2, 2)
        Me.PANELRECEIPT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PANELRECEIPT.Name = "PANELRECEIPT"
        Me.PANELRECEIPT.RowCount = 3
        Me.PANELRECEIPT.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.PANELRECEIPT.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.PANELRECEIPT.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.PANELRECEIPT.Size = New System.Drawing.Size(400, 96)
        Me.PANELRECEIPT.TabIndex = 6
        Me.PANELRECEIPT.Visible = False
        '
        'LabelDCS9
        '
        Me.LabelDCS9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS9.Name = "LabelDCS9"
        Me.LabelDCS9.Text = "Receipt Date"
        '
        'LabelDCS10
        '
        Me.LabelDCS10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS10.Name = "LabelDCS10"
        Me.LabelDCS10.Text = "Receipt Time"
        '
        'LabelDCS11
        '
        Me.LabelDCS11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS11.Name = "LabelDCS11"
        Me.LabelDCS11.Text = "Cash Received"
        '
        'dtpreceiptdate
        '
        Me.dtpreceiptdate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpreceiptdate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpreceiptdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpreceiptdate.Name = "dtpreceiptdate"
        Me.dtpreceiptdate.TabIndex = 0
        '
        'dtpReceiptTime
        '
        Me.dtpReceiptTime.CustomFormat = "HH:mm"
        Me.dtpReceiptTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpReceiptTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpReceiptTime.Name = "dtpReceiptTime"
        Me.dtpReceiptTime.ShowUpDown = True
        Me.dtpReceiptTime.TabIndex = 1
        '
        'txtReceiptAmount
        '
        Me.txtReceiptAmount.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtReceiptAmount.DecimalPlaces = 2
        Me.txtReceiptAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtReceiptAmount.Name = "txtReceiptAmount"
        Me.txtReceiptAmount.TabIndex = 2
        Me.txtReceiptAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button2
        '
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button2.Name = "Button2"
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Denomination"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'btnSaveReceipt
        '
        Me.btnSaveReceipt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSaveReceipt.Name = "btnSaveReceipt"
        Me.btnSaveReceipt.TabIndex = 4
        Me.btnSaveReceipt.Text = "Close Session"
        Me.btnSaveReceipt.UseVisualStyleBackColor = True
        '
        'txtPrintData
        '
        Me.tlpSession.SetColumnSpan(Me.txtPrintData, 2)
        Me.txtPrintData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPrintData.Multiline = True
        Me.txtPrintData.Name = "txtPrintData"
        Me.txtPrintData.ReadOnly = True
        Me.txtPrintData.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtPrintData.TabIndex = 7
        Me.txtPrintData.WordWrap = False
        '
        'LabelDCS5
        '
        Me.LabelDCS5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS5.Name = "LabelDCS5"
        Me.LabelDCS5.Text = "Printer"
        Me.LabelDCS5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboActivePrinter
        '
        Me.cboActivePrinter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboActivePrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActivePrinter.Name = "cboActivePrinter"
        Me.cboActivePrinter.TabIndex = 8
        '
        'tlpHistory
        '
        Me.tlpHistory.ColumnCount = 4
        Me.tlpHistory.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpHistory.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpHistory.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpHistory.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpHistory.Controls.Add(Me.LabelDCS12, 0, 0)
        Me.tlpHistory.Controls.Add(Me.LabelDCS13, 1, 0)
        Me.tlpHistory.Controls.Add(Me.LabelDCS14, 2, 0)
        Me.tlpHistory.Controls.Add(Me.LabelDCS15, 3, 0)
        Me.tlpHistory.Controls.Add(Me.dtpfrom, 0, 1)
        Me.tlpHistory.Controls.Add(Me.dtpTo, 1, 1)
        Me.tlpHistory.Controls.Add(Me.cboSystem, 2, 1)
        Me.tlpHistory.Controls.Add(Me.cboUser, 3, 1)
        Me.tlpHistory.Controls.Add(Me.LabelDCS16, 0, 2)
        Me.tlpHistory.Controls.Add(Me.dgvOpenCounters, 0, 3)
        Me.tlpHistory.Controls.Add(Me.LabelDCS17, 0, 4)
        Me.tlpHistory.Controls.Add(Me.dgvCounterHistory, 0, 5)
        Me.tlpHistory.Controls.Add(Me.LabelDCS18, 0, 6)
        Me.tlpHistory.Controls.Add(Me.LabelDCS19, 1, 6)
        Me.tlpHistory.Controls.Add(Me.LabelDCS20, 2, 6)
        Me.tlpHistory.Controls.Add(Me.LabelDCS21, 3, 6)
        Me.tlpHistory.Controls.Add(Me.txtTotalCashIssued, 0, 7)
        Me.tlpHistory.Controls.Add(Me.txtCollectionasPersoftware, 1, 7)
        Me.tlpHistory.Controls.Add(Me.txtActualCash, 2, 7)
        Me.tlpHistory.Controls.Add(Me.txtShortorExcess, 3, 7)
        Me.tlpHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpHistory.Name = "tlpHistory"
        Me.tlpHistory.RowCount = 8
        Me.tlpHistory.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tlpHistory.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlpHistory.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tlpHistory.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.tlpHistory.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tlpHistory.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 65.0!))
        Me.tlpHistory.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tlpHistory.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpHistory.TabIndex = 3
        '
        'LabelDCS12
        '
        Me.LabelDCS12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS12.Name = "LabelDCS12"
        Me.LabelDCS12.Text = "From"
        '
        'LabelDCS13
        '
        Me.LabelDCS13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS13.Name = "LabelDCS13"
        Me.LabelDCS13.Text = "To"
        '
        'LabelDCS14
        '
        Me.LabelDCS14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS14.Name = "LabelDCS14"
        Me.LabelDCS14.Text = "System"
        '
        'LabelDCS15
        '
        Me.LabelDCS15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS15.Name = "LabelDCS15"
        Me.LabelDCS15.Text = "User"
        '
        'dtpfrom
        '
        Me.dtpfrom.CustomFormat = "dd-MMM-yyyy"
        Me.dtpfrom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpfrom.Name = "dtpfrom"
        Me.dtpfrom.TabIndex = 0
        '
        'dtpTo
        '
        Me.dtpTo.CustomFormat = "dd-MMM-yyyy"
        Me.dtpTo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTo.Name = "dtpTo"
        Me.dtpTo.TabIndex = 1
        '
        'cboSystem
        '
        Me.cboSystem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboSystem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystem.Name = "cboSystem"
        Me.cboSystem.TabIndex = 2
        '
        'cboUser
        '
        Me.cboUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboUser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUser.Name = "cboUser"
        Me.cboUser.TabIndex = 3
        '
        'LabelDCS16
        '
        Me.tlpHistory.SetColumnSpan(Me.LabelDCS16, 4)
        Me.LabelDCS16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS16.Name = "LabelDCS16"
        Me.LabelDCS16.Text = "Open Work Sessions"
        '
        'dgvOpenCounters
        '
        Me.dgvOpenCounters.AllowUserToAddRows = False
        Me.dgvOpenCounters.AllowUserToDeleteRows = False
        Me.tlpHistory.SetColumnSpan(Me.dgvOpenCounters, 4)
        Me.dgvOpenCounters.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvOpenCounters.Name = "dgvOpenCounters"
        Me.dgvOpenCounters.ReadOnly = True
        Me.dgvOpenCounters.RowHeadersVisible = False
        Me.dgvOpenCounters.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOpenCounters.TabIndex = 4
        '
        'LabelDCS17
        '
        Me.tlpHistory.SetColumnSpan(Me.LabelDCS17, 4)
        Me.LabelDCS17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS17.Name = "LabelDCS17"
        Me.LabelDCS17.Text = "Closed Work Sessions"
        '
        'dgvCounterHistory
        '
        Me.dgvCounterHistory.AllowUserToAddRows = False
        Me.dgvCounterHistory.AllowUserToDeleteRows = False
        Me.tlpHistory.SetColumnSpan(Me.dgvCounterHistory, 4)
        Me.dgvCounterHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCounterHistory.Name = "dgvCounterHistory"
        Me.dgvCounterHistory.ReadOnly = True
        Me.dgvCounterHistory.RowHeadersVisible = False
        Me.dgvCounterHistory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCounterHistory.TabIndex = 5
        '
        'LabelDCS18
        '
        Me.LabelDCS18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS18.Name = "LabelDCS18"
        Me.LabelDCS18.Text = "Cash Issued"
        '
        'LabelDCS19
        '
        Me.LabelDCS19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS19.Name = "LabelDCS19"
        Me.LabelDCS19.Text = "As per Software"
        '
        'LabelDCS20
        '
        Me.LabelDCS20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS20.Name = "LabelDCS20"
        Me.LabelDCS20.Text = "Actual Cash"
        '
        'LabelDCS21
        '
        Me.LabelDCS21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS21.Name = "LabelDCS21"
        Me.LabelDCS21.Text = "Short / Excess"
        '
        'txtTotalCashIssued
        '
        Me.txtTotalCashIssued.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalCashIssued.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTotalCashIssued.Name = "txtTotalCashIssued"
        Me.txtTotalCashIssued.Text = "0000"
        Me.txtTotalCashIssued.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCollectionasPersoftware
        '
        Me.txtCollectionasPersoftware.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCollectionasPersoftware.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCollectionasPersoftware.Name = "txtCollectionasPersoftware"
        Me.txtCollectionasPersoftware.Text = "0000"
        Me.txtCollectionasPersoftware.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtActualCash
        '
        Me.txtActualCash.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtActualCash.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtActualCash.Name = "txtActualCash"
        Me.txtActualCash.Text = "0000"
        Me.txtActualCash.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtShortorExcess
        '
        Me.txtShortorExcess.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtShortorExcess.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtShortorExcess.Name = "txtShortorExcess"
        Me.txtShortorExcess.Text = "0000"
        Me.txtShortorExcess.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmCounterMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1100, 640)
        Me.Controls.Add(Me.tlpMain)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "frmCounterMaster"
        Me.ShowIcon = False
        Me.Text = "Counter Management"
        Me.tlpMain.ResumeLayout(False)
        Me.tlpSession.ResumeLayout(False)
        Me.tlpSession.PerformLayout()
        Me.PANELISSUE.ResumeLayout(False)
        Me.PANELISSUE.PerformLayout()
        Me.PANELRECEIPT.ResumeLayout(False)
        Me.PANELRECEIPT.PerformLayout()
        Me.tlpHistory.ResumeLayout(False)
        CType(Me.dgvOpenCounters, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCounterHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tlpMain As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tlpSession As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tlpHistory As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents LabelDCS1 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS2 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS3 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS4 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS5 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS6 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS7 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS8 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS9 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS10 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS11 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS12 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS13 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS14 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS15 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS16 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS17 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS18 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS19 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS20 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS21 As DCSCustomControls.LabelDCS
End Class
