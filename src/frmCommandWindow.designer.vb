<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandWindow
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

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpMaintanance As System.Windows.Forms.TabPage
    Friend WithEvents cmdUpdateDatabase As System.Windows.Forms.Button
    Friend WithEvents tpQueryAnalyser As System.Windows.Forms.TabPage
    Friend WithEvents tpAdvancedChecking As System.Windows.Forms.TabPage
    Friend WithEvents btnSetforeignkeys As System.Windows.Forms.Button
    Friend WithEvents btnViews As System.Windows.Forms.Button
    Friend WithEvents btnClearTransactions As System.Windows.Forms.Button
    Friend WithEvents btnTrigger As System.Windows.Forms.Button
    Friend WithEvents btnVoucher As System.Windows.Forms.Button
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents btnStockQty As System.Windows.Forms.Button
    Friend WithEvents cmdAccRestructure As System.Windows.Forms.Button
    Friend WithEvents btnOldupdate As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtQuery As DCSCustomControls.TextBoxDCS
    Friend WithEvents btnExecute As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents DvgData As System.Windows.Forms.DataGridView
    Friend WithEvents btnClearAllData As System.Windows.Forms.Button
    Friend WithEvents CMDMOBILEDB As System.Windows.Forms.Button
    Friend WithEvents BtnStockPatch As System.Windows.Forms.Button
    Friend WithEvents ResaveAccounts As System.Windows.Forms.Button
    Friend WithEvents LabelDCS1 As DCSCustomControls.LabelDCS
    Friend WithEvents cboVchtype As DCSCustomControls.ComboBoxDCS
    Friend WithEvents btnBatchCodeReset As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents btnUnlock As System.Windows.Forms.Button
    Friend WithEvents btnFlexpirnt As System.Windows.Forms.Button
    Friend WithEvents btncorrectstockidissue As System.Windows.Forms.Button
    Friend WithEvents chkEnableTriger As System.Windows.Forms.CheckBox
    Friend WithEvents btnEnableDisableTrigger As System.Windows.Forms.Button
    Friend WithEvents BtnClearIntegrity As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents btnTra As Button
    Friend WithEvents btnCriticalupdate As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents cmdJson As Button
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents btncheckdb As Button
    Friend WithEvents btnExcel As Button
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents RichTextBox1 As RichTextBox
    Friend WithEvents btnTouchBatchPatch As Button
    Friend WithEvents btnIntegritycheck As Button
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents btnbaseBatchUnique As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents LabelDCS11 As DCSCustomControls.LabelDCS
    Friend WithEvents dtpTo As DateTimePicker
    Friend WithEvents dtpFrom As DateTimePicker
    Friend WithEvents btnDisableMobileSync As Button
    Friend WithEvents btnEnableMobileSync As Button
    Friend WithEvents chkResaveCustomerOfferOnly As CheckBox
End Class
