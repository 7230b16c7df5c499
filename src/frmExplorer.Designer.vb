Partial Class frmExplorer
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExplorer))
        Me.TableLayoutPanel1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.tlpBUttons = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnShowtrans = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.BtnEditView = New System.Windows.Forms.Button()
        Me.tlpExplorermenu = New DCSCustomControls.TableLayoutPanelDCS()
        Me.tspMain = New System.Windows.Forms.ToolStrip()
        Me.DGVExplorer = New System.Windows.Forms.DataGridView()
        Me.lsvOPenedWindows = New System.Windows.Forms.ListView()
        Me.Window = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Action = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.RefID = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TableLayoutPanelDCS2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblCDKey = New DCSCustomControls.LabelDCS()
        Me.lblName = New DCSCustomControls.LabelDCS()
        Me.lblSoftwareType = New DCSCustomControls.LabelDCS()
        Me.tlpSearch = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.lblSearch = New DCSCustomControls.LabelDCS()
        Me.txtSearch = New DCSCustomControls.TextBoxDCS()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tlpBUttons.SuspendLayout()
        Me.tlpExplorermenu.SuspendLayout()
        CType(Me.DGVExplorer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelDCS2.SuspendLayout()
        Me.tlpSearch.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 443.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.tlpBUttons, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.tlpExplorermenu, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelDCS2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.tlpSearch, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(938, 627)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'tlpBUttons
        '
        Me.tlpBUttons.BackColor = System.Drawing.Color.Transparent
        Me.tlpBUttons.ColumnCount = 4
        Me.tlpBUttons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.34096!))
        Me.tlpBUttons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.11213!))
        Me.tlpBUttons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.96796!))
        Me.tlpBUttons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 31.35011!))
        Me.tlpBUttons.Controls.Add(Me.btnShowtrans, 0, 0)
        Me.tlpBUttons.Controls.Add(Me.btnNew, 0, 0)
        Me.tlpBUttons.Controls.Add(Me.btnEdit, 1, 0)
        Me.tlpBUttons.Controls.Add(Me.BtnEditView, 3, 0)
        Me.tlpBUttons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpBUttons.Location = New System.Drawing.Point(250, 54)
        Me.tlpBUttons.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tlpBUttons.Name = "tlpBUttons"
        Me.tlpBUttons.RowCount = 2
        Me.tlpBUttons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBUttons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tlpBUttons.Size = New System.Drawing.Size(437, 38)
        Me.tlpBUttons.TabIndex = 5
        '
        'btnShowtrans
        '
        Me.btnShowtrans.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnShowtrans.FlatAppearance.BorderSize = 0
        Me.btnShowtrans.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.btnShowtrans.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShowtrans.Image = CType(resources.GetObject("btnShowtrans.Image"), System.Drawing.Image)
        Me.btnShowtrans.Location = New System.Drawing.Point(105, 4)
        Me.btnShowtrans.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnShowtrans.Name = "btnShowtrans"
        Me.tlpBUttons.SetRowSpan(Me.btnShowtrans, 2)
        Me.btnShowtrans.Size = New System.Drawing.Size(95, 30)
        Me.btnShowtrans.TabIndex = 4
        Me.btnShowtrans.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnShowtrans.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNew.FlatAppearance.BorderSize = 0
        Me.btnNew.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNew.Image = CType(resources.GetObject("btnNew.Image"), System.Drawing.Image)
        Me.btnNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNew.Location = New System.Drawing.Point(3, 4)
        Me.btnNew.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnNew.Name = "btnNew"
        Me.tlpBUttons.SetRowSpan(Me.btnNew, 2)
        Me.btnNew.Size = New System.Drawing.Size(96, 30)
        Me.btnNew.TabIndex = 0
        Me.btnNew.Text = "New"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEdit.FlatAppearance.BorderSize = 0
        Me.btnEdit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.btnEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEdit.Image = CType(resources.GetObject("btnEdit.Image"), System.Drawing.Image)
        Me.btnEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEdit.Location = New System.Drawing.Point(206, 4)
        Me.btnEdit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnEdit.Name = "btnEdit"
        Me.tlpBUttons.SetRowSpan(Me.btnEdit, 2)
        Me.btnEdit.Size = New System.Drawing.Size(90, 30)
        Me.btnEdit.TabIndex = 1
        Me.btnEdit.Text = "Edit"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'BtnEditView
        '
        Me.BtnEditView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnEditView.FlatAppearance.BorderSize = 0
        Me.BtnEditView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEditView.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEditView.Image = CType(resources.GetObject("BtnEditView.Image"), System.Drawing.Image)
        Me.BtnEditView.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEditView.Location = New System.Drawing.Point(302, 4)
        Me.BtnEditView.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BtnEditView.Name = "BtnEditView"
        Me.tlpBUttons.SetRowSpan(Me.BtnEditView, 2)
        Me.BtnEditView.Size = New System.Drawing.Size(132, 30)
        Me.BtnEditView.TabIndex = 2
        Me.BtnEditView.Text = "Dash Board"
        Me.BtnEditView.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnEditView.UseVisualStyleBackColor = True
        '
        'tlpExplorermenu
        '
        Me.tlpExplorermenu.BackColor = System.Drawing.Color.Transparent
        Me.tlpExplorermenu.ColumnCount = 2
        Me.tlpExplorermenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpExplorermenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpExplorermenu.Controls.Add(Me.tspMain, 0, 0)
        Me.tlpExplorermenu.Controls.Add(Me.DGVExplorer, 0, 1)
        Me.tlpExplorermenu.Controls.Add(Me.lsvOPenedWindows, 0, 2)
        Me.tlpExplorermenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpExplorermenu.Location = New System.Drawing.Point(250, 99)
        Me.tlpExplorermenu.Name = "tlpExplorermenu"
        Me.tlpExplorermenu.RowCount = 3
        Me.tlpExplorermenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.274809!))
        Me.tlpExplorermenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 95.72519!))
        Me.tlpExplorermenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 114.0!))
        Me.tlpExplorermenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpExplorermenu.Size = New System.Drawing.Size(437, 525)
        Me.tlpExplorermenu.TabIndex = 7
        '
        'tspMain
        '
        Me.tspMain.BackColor = System.Drawing.Color.MediumTurquoise
        Me.tlpExplorermenu.SetColumnSpan(Me.tspMain, 2)
        Me.tspMain.Location = New System.Drawing.Point(5, 0)
        Me.tspMain.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.tspMain.Name = "tspMain"
        Me.tspMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tspMain.Size = New System.Drawing.Size(427, 17)
        Me.tspMain.TabIndex = 8
        Me.tspMain.Text = "ToolStrip1"
        '
        'DGVExplorer
        '
        Me.DGVExplorer.AllowUserToDeleteRows = False
        Me.DGVExplorer.BackgroundColor = System.Drawing.Color.White
        Me.DGVExplorer.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVExplorer.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.DGVExplorer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tlpExplorermenu.SetColumnSpan(Me.DGVExplorer, 2)
        Me.DGVExplorer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVExplorer.Location = New System.Drawing.Point(3, 21)
        Me.DGVExplorer.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DGVExplorer.MinimumSize = New System.Drawing.Size(12, 0)
        Me.DGVExplorer.MultiSelect = False
        Me.DGVExplorer.Name = "DGVExplorer"
        Me.DGVExplorer.ReadOnly = True
        Me.DGVExplorer.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.DGVExplorer.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVExplorer.Size = New System.Drawing.Size(431, 385)
        Me.DGVExplorer.TabIndex = 0
        '
        'lsvOPenedWindows
        '
        Me.lsvOPenedWindows.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lsvOPenedWindows.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lsvOPenedWindows.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Window, Me.Action, Me.RefID})
        Me.tlpExplorermenu.SetColumnSpan(Me.lsvOPenedWindows, 2)
        Me.lsvOPenedWindows.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvOPenedWindows.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvOPenedWindows.HideSelection = False
        Me.lsvOPenedWindows.HotTracking = True
        Me.lsvOPenedWindows.HoverSelection = True
        Me.lsvOPenedWindows.Location = New System.Drawing.Point(3, 413)
        Me.lsvOPenedWindows.Name = "lsvOPenedWindows"
        Me.lsvOPenedWindows.Size = New System.Drawing.Size(431, 109)
        Me.lsvOPenedWindows.SmallImageList = Me.ImageList1
        Me.lsvOPenedWindows.TabIndex = 9
        Me.lsvOPenedWindows.UseCompatibleStateImageBehavior = False
        Me.lsvOPenedWindows.View = System.Windows.Forms.View.Tile
        Me.lsvOPenedWindows.Visible = False
        '
        'Window
        '
        Me.Window.DisplayIndex = 1
        Me.Window.Text = "Window"
        '
        'Action
        '
        Me.Action.DisplayIndex = 0
        Me.Action.Text = "Action"
        '
        'RefID
        '
        Me.RefID.Text = "refID"
        Me.RefID.Width = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Restore.png")
        Me.ImageList1.Images.SetKeyName(1, "mnuwindows.png")
        '
        'TableLayoutPanelDCS2
        '
        Me.TableLayoutPanelDCS2.ColumnCount = 2
        Me.TableLayoutPanel1.SetColumnSpan(Me.TableLayoutPanelDCS2, 2)
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 52.69709!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 47.30291!))
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblCDKey, 0, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblName, 1, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblSoftwareType, 0, 1)
        Me.TableLayoutPanelDCS2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelDCS2.Name = "TableLayoutPanelDCS2"
        Me.TableLayoutPanelDCS2.RowCount = 2
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS2.Size = New System.Drawing.Size(684, 44)
        Me.TableLayoutPanelDCS2.TabIndex = 9
        '
        'lblCDKey
        '
        Me.lblCDKey.AutoSize = True
        Me.lblCDKey.DisableRightButtonSwap = False
        Me.lblCDKey.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCDKey.ForeColor = System.Drawing.Color.DimGray
        Me.lblCDKey.Location = New System.Drawing.Point(3, 0)
        Me.lblCDKey.Name = "lblCDKey"
        Me.lblCDKey.SecondaryText = Nothing
        Me.lblCDKey.Size = New System.Drawing.Size(354, 22)
        Me.lblCDKey.TabIndex = 8
        Me.lblCDKey.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.DisableRightButtonSwap = False
        Me.lblName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblName.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(363, 0)
        Me.lblName.Name = "lblName"
        Me.TableLayoutPanelDCS2.SetRowSpan(Me.lblName, 2)
        Me.lblName.SecondaryText = Nothing
        Me.lblName.Size = New System.Drawing.Size(318, 44)
        Me.lblName.TabIndex = 7
        Me.lblName.Text = "ZensaNo Nexera"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSoftwareType
        '
        Me.lblSoftwareType.AutoSize = True
        Me.lblSoftwareType.DisableRightButtonSwap = False
        Me.lblSoftwareType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSoftwareType.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSoftwareType.ForeColor = System.Drawing.Color.DimGray
        Me.lblSoftwareType.Location = New System.Drawing.Point(3, 22)
        Me.lblSoftwareType.Name = "lblSoftwareType"
        Me.lblSoftwareType.SecondaryText = Nothing
        Me.lblSoftwareType.Size = New System.Drawing.Size(354, 22)
        Me.lblSoftwareType.TabIndex = 9
        Me.lblSoftwareType.Text = "PREMIUM"
        Me.lblSoftwareType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpSearch
        '
        Me.tlpSearch.ColumnCount = 2
        Me.tlpSearch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 88.22222!))
        Me.tlpSearch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.77778!))
        Me.tlpSearch.Controls.Add(Me.btnSearch, 1, 0)
        Me.tlpSearch.Controls.Add(Me.lblSearch, 0, 0)
        Me.tlpSearch.Controls.Add(Me.txtSearch, 0, 1)
        Me.tlpSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpSearch.Location = New System.Drawing.Point(693, 53)
        Me.tlpSearch.Name = "tlpSearch"
        Me.tlpSearch.RowCount = 2
        Me.tlpSearch.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.28302!))
        Me.tlpSearch.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 54.71698!))
        Me.tlpSearch.Size = New System.Drawing.Size(242, 40)
        Me.tlpSearch.TabIndex = 10
        '
        'btnSearch
        '
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSearch.FlatAppearance.BorderSize = 0
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.Image = CType(resources.GetObject("btnSearch.Image"), System.Drawing.Image)
        Me.btnSearch.Location = New System.Drawing.Point(216, 3)
        Me.btnSearch.Name = "btnSearch"
        Me.tlpSearch.SetRowSpan(Me.btnSearch, 2)
        Me.btnSearch.Size = New System.Drawing.Size(23, 34)
        Me.btnSearch.TabIndex = 6
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'lblSearch
        '
        Me.lblSearch.AutoSize = True
        Me.lblSearch.DisableRightButtonSwap = False
        Me.lblSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSearch.Location = New System.Drawing.Point(3, 0)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.SecondaryText = Nothing
        Me.lblSearch.Size = New System.Drawing.Size(207, 18)
        Me.lblSearch.TabIndex = 7
        Me.lblSearch.Text = "Easy Key && Search"
        '
        'txtSearch
        '
        Me.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSearch.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.datatext
        Me.txtSearch.DecimalPlaces = 0
        Me.txtSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSearch.FocusBackColor = System.Drawing.Color.White
        Me.txtSearch.FocusForeColor = System.Drawing.Color.Black
        Me.txtSearch.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSearch.ForeColor = System.Drawing.Color.Silver
        Me.txtSearch.InlineText = "Type & Enter to Search"
        Me.txtSearch.IsNegativeAllowed = False
        Me.txtSearch.Location = New System.Drawing.Point(3, 21)
        Me.txtSearch.MaxLines = 0R
        Me.txtSearch.MaxValue = 0R
        Me.txtSearch.MinValue = 0R
        Me.txtSearch.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.ShowSearchButton = False
        Me.txtSearch.Size = New System.Drawing.Size(207, 18)
        Me.txtSearch.SuppressNavigation = True
        Me.txtSearch.TabIndex = 8
        Me.txtSearch.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.[nothing]
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 53)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(166, 40)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'frmExplorer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Honeydew
        Me.ClientSize = New System.Drawing.Size(938, 627)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExplorer"
        Me.Opacity = 0.2R
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.tlpBUttons.ResumeLayout(False)
        Me.tlpExplorermenu.ResumeLayout(False)
        Me.tlpExplorermenu.PerformLayout()
        CType(Me.DGVExplorer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelDCS2.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.PerformLayout()
        Me.tlpSearch.ResumeLayout(False)
        Me.tlpSearch.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
