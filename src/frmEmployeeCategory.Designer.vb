<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmployeeCategory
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
        Me.txtRemarks = New DCSCustomControls.TextBoxDCS()
        Me.lblCategory = New DCSCustomControls.LabelDCS()
        Me.txtCategory = New DCSCustomControls.TextBoxDCS()
        Me.lblRemarks = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelDCS1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanelCust1.SuspendLayout()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanelCust1
        '
        Me.TableLayoutPanelCust1.ColumnCount = 2
        Me.TableLayoutPanelCust1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelCust1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtRemarks, 0, 3)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblCategory, 0, 0)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtCategory, 0, 1)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblRemarks, 0, 2)
        Me.TableLayoutPanelCust1.Controls.Add(Me.TableLayoutPanelDCS1, 0, 4)
        Me.TableLayoutPanelCust1.Controls.Add(Me.btnSearch, 1, 0)
        Me.TableLayoutPanelCust1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelCust1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelCust1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanelCust1.Name = "TableLayoutPanelCust1"
        Me.TableLayoutPanelCust1.RowCount = 5
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.58824!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 29.41176!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.58824!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 29.41176!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.TableLayoutPanelCust1.Size = New System.Drawing.Size(288, 197)
        Me.TableLayoutPanelCust1.TabIndex = 1
        '
        'txtRemarks
        '
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.txtRemarks, 2)
        Me.txtRemarks.Datatype = [DCSCustomControls].TextBoxDCS.mDatatype.String
        Me.txtRemarks.DecimalPlaces = 0
        Me.txtRemarks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRemarks.FocusBackColor = System.Drawing.Color.White
        Me.txtRemarks.FocusForeColor = System.Drawing.Color.Black
        Me.txtRemarks.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtRemarks.ForeColor = System.Drawing.Color.Silver
        Me.txtRemarks.InlineText = "Enter Remarks"
        Me.txtRemarks.IsNegativeAllowed = False
        Me.txtRemarks.Location = New System.Drawing.Point(3, 103)
        Me.txtRemarks.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtRemarks.MaxLength = 50
        Me.txtRemarks.MaxLines = 0.0R
        Me.txtRemarks.MaxValue = 0.0R
        Me.txtRemarks.MinValue = 0.0R
        Me.txtRemarks.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.ShowSearchButton = False
        Me.txtRemarks.Size = New System.Drawing.Size(282, 25)
        Me.txtRemarks.SuppressNavigation = False
        Me.txtRemarks.TabIndex = 2
        Me.txtRemarks.TextFormat = [DCSCustomControls].TextBoxDCS.mTextFormat.None
        '
        'lblCategory
        '
        Me.lblCategory.AutoSize = True
        Me.lblCategory.DisableRightButtonSwap = False
        Me.lblCategory.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCategory.Location = New System.Drawing.Point(3, 12)
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.SecondaryText = Nothing
        Me.lblCategory.Size = New System.Drawing.Size(138, 17)
        Me.lblCategory.TabIndex = 0
        Me.lblCategory.Text = "Employee Category"
        '
        'txtCategory
        '
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.txtCategory, 2)
        Me.txtCategory.Datatype = [DCSCustomControls].TextBoxDCS.mDatatype.String
        Me.txtCategory.DecimalPlaces = 0
        Me.txtCategory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCategory.FocusBackColor = System.Drawing.Color.White
        Me.txtCategory.FocusForeColor = System.Drawing.Color.Black
        Me.txtCategory.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtCategory.ForeColor = System.Drawing.Color.Silver
        Me.txtCategory.InlineText = "Enter Employee Category(Eg:Manager)"
        Me.txtCategory.IsNegativeAllowed = False
        Me.txtCategory.Location = New System.Drawing.Point(3, 33)
        Me.txtCategory.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCategory.MaxLength = 30
        Me.txtCategory.MaxLines = 0.0R
        Me.txtCategory.MaxValue = 0.0R
        Me.txtCategory.MinValue = 0.0R
        Me.txtCategory.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtCategory.Name = "txtCategory"
        Me.txtCategory.ShowSearchButton = False
        Me.txtCategory.Size = New System.Drawing.Size(282, 25)
        Me.txtCategory.SuppressNavigation = False
        Me.txtCategory.TabIndex = 1
        Me.txtCategory.TextFormat = [DCSCustomControls].TextBoxDCS.mTextFormat.None
        '
        'lblRemarks
        '
        Me.lblRemarks.AutoSize = True
        Me.lblRemarks.DisableRightButtonSwap = False
        Me.lblRemarks.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblRemarks.Location = New System.Drawing.Point(3, 82)
        Me.lblRemarks.Name = "lblRemarks"
        Me.lblRemarks.SecondaryText = Nothing
        Me.lblRemarks.Size = New System.Drawing.Size(138, 17)
        Me.lblRemarks.TabIndex = 2
        Me.lblRemarks.Text = "Remarks"
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.ColumnCount = 2
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.TableLayoutPanelDCS1, 2)
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.btnSave, 0, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.btnClose, 1, 0)
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(3, 143)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 1
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 51.0!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(246, 51)
        Me.TableLayoutPanelDCS1.TabIndex = 28
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = My.Resources.Resources.save211
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(3, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(117, 45)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "&Save [F5]"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = My.Resources.Resources.close21
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(126, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(117, 45)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnSearch
        '
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.Image = My.Resources.Resources.search21
        Me.btnSearch.Location = New System.Drawing.Point(219, 3)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(66, 23)
        Me.btnSearch.TabIndex = 29
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'frmEmployeeCategory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(288, 197)
        Me.Controls.Add(Me.TableLayoutPanelCust1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmEmployeeCategory"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "EmployeeCategory"
        Me.TableLayoutPanelCust1.ResumeLayout(False)
        Me.TableLayoutPanelCust1.PerformLayout()
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanelCust1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents txtCategory As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtRemarks As DCSCustomControls.TextBoxDCS
    Friend WithEvents TableLayoutPanelDCS1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents lblCategory As DCSCustomControls.LabelDCS
    Friend WithEvents lblRemarks As DCSCustomControls.LabelDCS
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
