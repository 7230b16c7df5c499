<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplash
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSplash))
        Me.Version = New DCSCustomControls.LabelDCS()
        Me.Copyright = New DCSCustomControls.LabelDCS()
        Me.lblProductName = New DCSCustomControls.LabelDCS()
        Me.Label2 = New DCSCustomControls.LabelDCS()
        Me.lblProductDescription = New DCSCustomControls.LabelDCS()
        Me.picCanvas = New System.Windows.Forms.PictureBox()
        Me.tmrRotate = New System.Windows.Forms.Timer(Me.components)
        CType(Me.picCanvas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Version
        '
        Me.Version.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Version.BackColor = System.Drawing.Color.Transparent
        Me.Version.DisableRightButtonSwap = False
        Me.Version.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Version.Location = New System.Drawing.Point(483, 316)
        Me.Version.Name = "Version"
        Me.Version.SecondaryText = Nothing
        Me.Version.Size = New System.Drawing.Size(281, 26)
        Me.Version.TabIndex = 3
        Me.Version.Text = "Version {0}.{1:00}"
        Me.Version.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Copyright
        '
        Me.Copyright.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Copyright.BackColor = System.Drawing.Color.Transparent
        Me.Copyright.DisableRightButtonSwap = False
        Me.Copyright.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Copyright.Location = New System.Drawing.Point(483, 356)
        Me.Copyright.Name = "Copyright"
        Me.Copyright.SecondaryText = Nothing
        Me.Copyright.Size = New System.Drawing.Size(281, 52)
        Me.Copyright.TabIndex = 4
        Me.Copyright.Text = "Northwind Softworks"
        Me.Copyright.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblProductName
        '
        Me.lblProductName.AutoSize = True
        Me.lblProductName.BackColor = System.Drawing.Color.Transparent
        Me.lblProductName.DisableRightButtonSwap = False
        Me.lblProductName.Font = New System.Drawing.Font("Segoe UI", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductName.Location = New System.Drawing.Point(51, 74)
        Me.lblProductName.Name = "lblProductName"
        Me.lblProductName.SecondaryText = Nothing
        Me.lblProductName.Size = New System.Drawing.Size(210, 47)
        Me.lblProductName.TabIndex = 5
        Me.lblProductName.Text = "ZensaNo"
        Me.lblProductName.Visible = False
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.DisableRightButtonSwap = False
        Me.Label2.Location = New System.Drawing.Point(1, 165)
        Me.Label2.Name = "Label2"
        Me.Label2.SecondaryText = Nothing
        Me.Label2.Size = New System.Drawing.Size(767, 1)
        Me.Label2.TabIndex = 6
        '
        'lblProductDescription
        '
        Me.lblProductDescription.AutoSize = True
        Me.lblProductDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblProductDescription.DisableRightButtonSwap = False
        Me.lblProductDescription.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductDescription.Location = New System.Drawing.Point(419, 131)
        Me.lblProductDescription.Name = "lblProductDescription"
        Me.lblProductDescription.SecondaryText = Nothing
        Me.lblProductDescription.Size = New System.Drawing.Size(345, 25)
        Me.lblProductDescription.TabIndex = 11
        Me.lblProductDescription.Text = "Inventory Billing Management Software"
        Me.lblProductDescription.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picCanvas
        '
        Me.picCanvas.Location = New System.Drawing.Point(1, 159)
        Me.picCanvas.Name = "picCanvas"
        Me.picCanvas.Size = New System.Drawing.Size(767, 10)
        Me.picCanvas.TabIndex = 13
        Me.picCanvas.TabStop = False
        '
        'tmrRotate
        '
        Me.tmrRotate.Enabled = True
        '
        'frmSplash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(768, 441)
        Me.ControlBox = False
        Me.Controls.Add(Me.picCanvas)
        Me.Controls.Add(Me.lblProductDescription)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblProductName)
        Me.Controls.Add(Me.Version)
        Me.Controls.Add(Me.Copyright)
        Me.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSplash"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.picCanvas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Version As DCSCustomControls.LabelDCS
    Friend WithEvents Copyright As DCSCustomControls.LabelDCS
    Friend WithEvents lblProductName As DCSCustomControls.LabelDCS
    Friend WithEvents Label2 As DCSCustomControls.LabelDCS
    Friend WithEvents lblProductDescription As DCSCustomControls.LabelDCS
    Friend WithEvents picCanvas As System.Windows.Forms.PictureBox
    Friend WithEvents tmrRotate As System.Windows.Forms.Timer
End Class
