<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQueryToString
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
        Me.tlpMain = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblQuery = New DCSCustomControls.LabelDCS()
        Me.lblVariable = New DCSCustomControls.LabelDCS()
        Me.txtVariable = New DCSCustomControls.TextBoxDCS()
        Me.txtQuery = New DCSCustomControls.TextBoxDCS()
        Me.lblVBString = New DCSCustomControls.LabelDCS()
        Me.txtVBString = New DCSCustomControls.TextBoxDCS()
        Me.btnConvert = New System.Windows.Forms.Button()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.tlpMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        Me.tlpMain.ColumnCount = 3
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.34!))
        Me.tlpMain.Controls.Add(Me.lblQuery, 0, 0)
        Me.tlpMain.Controls.Add(Me.lblVariable, 1, 0)
        Me.tlpMain.Controls.Add(Me.txtVariable, 2, 0)
        Me.tlpMain.Controls.Add(Me.txtQuery, 0, 1)
        Me.tlpMain.Controls.Add(Me.lblVBString, 0, 2)
        Me.tlpMain.Controls.Add(Me.txtVBString, 0, 3)
        Me.tlpMain.Controls.Add(Me.btnConvert, 0, 4)
        Me.tlpMain.Controls.Add(Me.btnCopy, 1, 4)
        Me.tlpMain.Controls.Add(Me.btnClose, 2, 4)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(0, 0)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 5
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 52.0!))
        Me.tlpMain.Size = New System.Drawing.Size(684, 511)
        Me.tlpMain.TabIndex = 0
        '
        'lblQuery
        '
        Me.lblQuery.AutoSize = True
        Me.lblQuery.DisableRightButtonSwap = False
        Me.lblQuery.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblQuery.Name = "lblQuery"
        Me.lblQuery.SecondaryText = Nothing
        Me.lblQuery.TabIndex = 0
        Me.lblQuery.Text = "Query"
        '
        'lblVariable
        '
        Me.lblVariable.AutoSize = True
        Me.lblVariable.DisableRightButtonSwap = False
        Me.lblVariable.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblVariable.Name = "lblVariable"
        Me.lblVariable.SecondaryText = Nothing
        Me.lblVariable.TabIndex = 1
        Me.lblVariable.Text = "Variable Name"
        Me.lblVariable.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVariable
        '
        Me.txtVariable.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Character
        Me.txtVariable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtVariable.InlineText = "Variable name"
        Me.txtVariable.Name = "txtVariable"
        Me.txtVariable.ShowSearchButton = False
        Me.txtVariable.TabIndex = 2
        Me.txtVariable.Text = "query"
        Me.txtVariable.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.TYPE_NORMAL
        '
        'txtQuery
        '
        Me.tlpMain.SetColumnSpan(Me.txtQuery, 3)
        Me.txtQuery.AcceptsReturn = True
        Me.txtQuery.AcceptsTab = True
        Me.txtQuery.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Character
        Me.txtQuery.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtQuery.InlineText = "Type or paste the query here"
        Me.txtQuery.MaxLength = 0
        Me.txtQuery.Multiline = True
        Me.txtQuery.Name = "txtQuery"
        Me.txtQuery.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtQuery.ShowSearchButton = False
        Me.txtQuery.TabIndex = 3
        Me.txtQuery.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.TYPE_NORMAL
        Me.txtQuery.WordWrap = False
        '
        'lblVBString
        '
        Me.lblVBString.AutoSize = True
        Me.lblVBString.DisableRightButtonSwap = False
        Me.lblVBString.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblVBString.Name = "lblVBString"
        Me.lblVBString.SecondaryText = Nothing
        Me.lblVBString.TabIndex = 4
        Me.lblVBString.Text = "VB String"
        '
        'txtVBString
        '
        Me.tlpMain.SetColumnSpan(Me.txtVBString, 3)
        Me.txtVBString.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Character
        Me.txtVBString.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtVBString.MaxLength = 0
        Me.txtVBString.Multiline = True
        Me.txtVBString.Name = "txtVBString"
        Me.txtVBString.ReadOnly = True
        Me.txtVBString.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtVBString.ShowSearchButton = False
        Me.txtVBString.TabIndex = 5
        Me.txtVBString.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.TYPE_NORMAL
        Me.txtVBString.WordWrap = False
        '
        'btnConvert
        '
        Me.btnConvert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnConvert.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConvert.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnConvert.Name = "btnConvert"
        Me.btnConvert.TabIndex = 6
        Me.btnConvert.Text = "&Convert [F5]"
        Me.btnConvert.UseVisualStyleBackColor = True
        '
        'btnCopy
        '
        Me.btnCopy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCopy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCopy.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.TabIndex = 7
        Me.btnCopy.Text = "Co&py"
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = My.Resources.Resources.close21
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmQueryToString
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(684, 511)
        Me.Controls.Add(Me.tlpMain)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "frmQueryToString"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Query to String"
        Me.tlpMain.ResumeLayout(False)
        Me.tlpMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpMain As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents lblQuery As DCSCustomControls.LabelDCS
    Friend WithEvents lblVariable As DCSCustomControls.LabelDCS
    Friend WithEvents txtVariable As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtQuery As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblVBString As DCSCustomControls.LabelDCS
    Friend WithEvents txtVBString As DCSCustomControls.TextBoxDCS
    Friend WithEvents btnConvert As System.Windows.Forms.Button
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
