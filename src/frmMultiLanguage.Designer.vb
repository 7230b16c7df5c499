<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMultiLanguage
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
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.lblLanguage = New DCSCustomControls.LabelDCS()
        Me.cmbLanguage = New DCSCustomControls.ComboBoxDCS()
        Me.lblTableName = New DCSCustomControls.LabelDCS()
        Me.lstTables = New DCSCustomControls.ListBoxDCS()
        Me.btnTranslate = New System.Windows.Forms.Button()
        Me._lblStatus = New DCSCustomControls.LabelDCS()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.bttranslateall = New System.Windows.Forms.Button()
        Me.btnCReateTables = New System.Windows.Forms.Button()
        Me.cmdConvert = New System.Windows.Forms.Button()
        Me.Label1 = New DCSCustomControls.LabelDCS()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Location = New System.Drawing.Point(285, 83)
        Me.dgv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dgv.MultiSelect = False
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgv.Size = New System.Drawing.Size(775, 431)
        Me.dgv.TabIndex = 0
        '
        'lblLanguage
        '
        Me.lblLanguage.AutoSize = True
        Me.lblLanguage.DisableRightButtonSwap = False
        Me.lblLanguage.Location = New System.Drawing.Point(9, 5)
        Me.lblLanguage.Name = "lblLanguage"
        Me.lblLanguage.SecondaryText = Nothing
        Me.lblLanguage.Size = New System.Drawing.Size(68, 17)
        Me.lblLanguage.TabIndex = 4
        Me.lblLanguage.Text = "Language:"
        '
        'cmbLanguage
        '
        Me.cmbLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLanguage.FocusBackColor = System.Drawing.Color.White
        Me.cmbLanguage.FocusForeColor = System.Drawing.Color.Black
        Me.cmbLanguage.FormattingEnabled = True
        Me.cmbLanguage.Location = New System.Drawing.Point(12, 26)
        Me.cmbLanguage.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbLanguage.Name = "cmbLanguage"
        Me.cmbLanguage.Size = New System.Drawing.Size(267, 25)
        Me.cmbLanguage.StrictItemSelect = False
        Me.cmbLanguage.SuppressNavigation = False
        Me.cmbLanguage.TabIndex = 9
        '
        'lblTableName
        '
        Me.lblTableName.AutoSize = True
        Me.lblTableName.DisableRightButtonSwap = False
        Me.lblTableName.Location = New System.Drawing.Point(9, 62)
        Me.lblTableName.Name = "lblTableName"
        Me.lblTableName.SecondaryText = Nothing
        Me.lblTableName.Size = New System.Drawing.Size(62, 17)
        Me.lblTableName.TabIndex = 11
        Me.lblTableName.Text = "Table List"
        '
        'lstTables
        '
        Me.lstTables.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstTables.FocusBackColor = System.Drawing.Color.White
        Me.lstTables.FocusForeColor = System.Drawing.Color.Black
        Me.lstTables.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTables.FormattingEnabled = True
        Me.lstTables.ItemHeight = 16
        Me.lstTables.Location = New System.Drawing.Point(12, 83)
        Me.lstTables.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lstTables.Name = "lstTables"
        Me.lstTables.Size = New System.Drawing.Size(265, 436)
        Me.lstTables.StrictItemSelect = False
        Me.lstTables.TabIndex = 12
        '
        'btnTranslate
        '
        Me.btnTranslate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTranslate.Location = New System.Drawing.Point(15, 527)
        Me.btnTranslate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnTranslate.Name = "btnTranslate"
        Me.btnTranslate.Size = New System.Drawing.Size(262, 37)
        Me.btnTranslate.TabIndex = 13
        Me.btnTranslate.Text = "Translate Single table (Selected table("
        Me.btnTranslate.UseVisualStyleBackColor = True
        '
        '_lblStatus
        '
        Me._lblStatus.AutoSize = True
        Me._lblStatus.DisableRightButtonSwap = False
        Me._lblStatus.Location = New System.Drawing.Point(285, 51)
        Me._lblStatus.Name = "_lblStatus"
        Me._lblStatus.SecondaryText = Nothing
        Me._lblStatus.Size = New System.Drawing.Size(20, 17)
        Me._lblStatus.TabIndex = 27
        Me._lblStatus.Text = "   "
        '
        'btnSave
        '
        Me.btnSave.Image = Global.ZensaNo.My.Resources.Resources.save211
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(882, 522)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(179, 37)
        Me.btnSave.TabIndex = 28
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(508, 13)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(208, 39)
        Me.Button1.TabIndex = 29
        Me.Button1.Text = "LoadTables"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'bttranslateall
        '
        Me.bttranslateall.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bttranslateall.Image = Global.ZensaNo.My.Resources.Resources.transilate
        Me.bttranslateall.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bttranslateall.Location = New System.Drawing.Point(722, 13)
        Me.bttranslateall.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.bttranslateall.Name = "bttranslateall"
        Me.bttranslateall.Size = New System.Drawing.Size(208, 39)
        Me.bttranslateall.TabIndex = 30
        Me.bttranslateall.Text = "Translate All"
        Me.bttranslateall.UseVisualStyleBackColor = True
        '
        'btnCReateTables
        '
        Me.btnCReateTables.Image = Global.ZensaNo.My.Resources.Resources.tablecreation
        Me.btnCReateTables.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCReateTables.Location = New System.Drawing.Point(288, 13)
        Me.btnCReateTables.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCReateTables.Name = "btnCReateTables"
        Me.btnCReateTables.Size = New System.Drawing.Size(214, 39)
        Me.btnCReateTables.TabIndex = 31
        Me.btnCReateTables.Text = "Create Tables"
        Me.btnCReateTables.UseVisualStyleBackColor = True
        '
        'cmdConvert
        '
        Me.cmdConvert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdConvert.Image = Global.ZensaNo.My.Resources.Resources.convert40
        Me.cmdConvert.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdConvert.Location = New System.Drawing.Point(683, 522)
        Me.cmdConvert.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdConvert.Name = "cmdConvert"
        Me.cmdConvert.Size = New System.Drawing.Size(179, 37)
        Me.cmdConvert.TabIndex = 32
        Me.cmdConvert.Text = "Convert Masters"
        Me.cmdConvert.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.DisableRightButtonSwap = False
        Me.Label1.Location = New System.Drawing.Point(282, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.SecondaryText = Nothing
        Me.Label1.Size = New System.Drawing.Size(113, 17)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "Translated Forrms"
        '
        'frmMultiLanguage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1072, 569)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdConvert)
        Me.Controls.Add(Me.btnCReateTables)
        Me.Controls.Add(Me.bttranslateall)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me._lblStatus)
        Me.Controls.Add(Me.btnTranslate)
        Me.Controls.Add(Me.lstTables)
        Me.Controls.Add(Me.lblTableName)
        Me.Controls.Add(Me.cmbLanguage)
        Me.Controls.Add(Me.lblLanguage)
        Me.Controls.Add(Me.dgv)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmMultiLanguage"
        Me.Text = "frmMultiLanguage"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents cmbLanguage As DCSCustomControls.ComboBoxDCS
    Friend WithEvents lstTables As DCSCustomControls.ListBoxDCS
    Friend WithEvents btnTranslate As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents bttranslateall As System.Windows.Forms.Button
    Friend WithEvents btnCReateTables As System.Windows.Forms.Button
    Friend WithEvents cmdConvert As System.Windows.Forms.Button
    Friend WithEvents lblLanguage As DCSCustomControls.LabelDCS
    Friend WithEvents lblTableName As DCSCustomControls.LabelDCS
    Private WithEvents _lblStatus As DCSCustomControls.LabelDCS
    Friend WithEvents Label1 As DCSCustomControls.LabelDCS
End Class
