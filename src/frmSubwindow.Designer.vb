<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSubwindow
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
        Me.lblSearchCriteria = New DCSCustomControls.LabelDCS()
        Me.cboSearchType = New DCSCustomControls.ComboBoxDCS()
        Me.lblcaption = New DCSCustomControls.LabelDCS()
        Me.txtSearch = New DCSCustomControls.TextBoxDCS()
        Me.lblItemName = New DCSCustomControls.LabelDCS()
        Me.DGVsearch = New System.Windows.Forms.DataGridView()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.DGVsearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblSearchCriteria
        '
        Me.lblSearchCriteria.DisableRightButtonSwap = False
        Me.lblSearchCriteria.Location = New System.Drawing.Point(3, 4)
        Me.lblSearchCriteria.Name = "lblSearchCriteria"
        Me.lblSearchCriteria.SecondaryText = Nothing
        Me.lblSearchCriteria.Size = New System.Drawing.Size(136, 20)
        Me.lblSearchCriteria.TabIndex = 1
        Me.lblSearchCriteria.Text = "Search Criteria"
        '
        'cboSearchType
        '
        Me.cboSearchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearchType.FocusBackColor = System.Drawing.Color.White
        Me.cboSearchType.FocusForeColor = System.Drawing.Color.Black
        Me.cboSearchType.FormattingEnabled = True
        Me.cboSearchType.Location = New System.Drawing.Point(3, 26)
        Me.cboSearchType.Name = "cboSearchType"
        Me.cboSearchType.Size = New System.Drawing.Size(136, 25)
        Me.cboSearchType.StrictItemSelect = False
        Me.cboSearchType.SuppressNavigation = False
        Me.cboSearchType.TabIndex = 2
        '
        'lblcaption
        '
        Me.lblcaption.DisableRightButtonSwap = False
        Me.lblcaption.Location = New System.Drawing.Point(150, 4)
        Me.lblcaption.Name = "lblcaption"
        Me.lblcaption.SecondaryText = Nothing
        Me.lblcaption.Size = New System.Drawing.Size(326, 20)
        Me.lblcaption.TabIndex = 3
        Me.lblcaption.Text = "Search Item"
        '
        'txtSearch
        '
        Me.txtSearch.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.AlphaNumeric
        Me.txtSearch.DecimalPlaces = 0
        Me.txtSearch.FocusBackColor = System.Drawing.Color.White
        Me.txtSearch.FocusForeColor = System.Drawing.Color.Black
        Me.txtSearch.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearch.InlineText = "Type to search"
        Me.txtSearch.IsNegativeAllowed = False
        Me.txtSearch.Location = New System.Drawing.Point(150, 26)
        Me.txtSearch.MaxLines = 0R
        Me.txtSearch.MaxValue = 0R
        Me.txtSearch.MinValue = 0R
        Me.txtSearch.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.ShowSearchButton = False
        Me.txtSearch.Size = New System.Drawing.Size(326, 25)
        Me.txtSearch.SuppressNavigation = True
        Me.txtSearch.TabIndex = 4
        Me.txtSearch.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'lblItemName
        '
        Me.lblItemName.DisableRightButtonSwap = False
        Me.lblItemName.Location = New System.Drawing.Point(487, 26)
        Me.lblItemName.Name = "lblItemName"
        Me.lblItemName.SecondaryText = Nothing
        Me.lblItemName.Size = New System.Drawing.Size(311, 25)
        Me.lblItemName.TabIndex = 5
        Me.lblItemName.Text = ""
        Me.lblItemName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DGVsearch
        '
        Me.DGVsearch.AllowUserToAddRows = False
        Me.DGVsearch.AllowUserToDeleteRows = False
        Me.DGVsearch.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.DGVsearch.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVsearch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVsearch.Location = New System.Drawing.Point(3, 58)
        Me.DGVsearch.Name = "DGVsearch"
        Me.DGVsearch.RowHeadersVisible = False
        Me.DGVsearch.Size = New System.Drawing.Size(811, 320)
        Me.DGVsearch.TabIndex = 6
        Me.DGVsearch.ReadOnly = True
        Me.DGVsearch.MultiSelect = False
        Me.DGVsearch.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'btnClose
        '
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClose.Location = New System.Drawing.Point(820, 58)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(85, 52)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "Close[ESC]"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnClose.UseVisualStyleBackColor = True
        Me.btnClose.Image = My.Resources.Resources.close_NW
        '
        'frmSubwindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(911, 400)
        Me.Controls.Add(Me.lblSearchCriteria)
        Me.Controls.Add(Me.cboSearchType)
        Me.Controls.Add(Me.lblcaption)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.lblItemName)
        Me.Controls.Add(Me.DGVsearch)
        Me.Controls.Add(Me.btnClose)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmSubwindow"
        Me.Text = "Item Subwindow"
        CType(Me.DGVsearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblSearchCriteria As DCSCustomControls.LabelDCS
    Friend WithEvents cboSearchType As DCSCustomControls.ComboBoxDCS
    Friend WithEvents lblcaption As DCSCustomControls.LabelDCS
    Friend WithEvents txtSearch As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblItemName As DCSCustomControls.LabelDCS
    Friend WithEvents DGVsearch As System.Windows.Forms.DataGridView
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
