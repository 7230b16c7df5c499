Partial Public Class frmBatchShifting
    Inherits System.Windows.Forms.Form

    Dim rs As New sqlControl
    Dim bsdata As New sqlControl
    Dim StrDetailTableName As String = ""
    Dim mblnEditMode As Boolean
    Dim mblnCancelled As Boolean
    Dim mblnNoStartTrans As Boolean
    Dim mDataField As Long
    Dim BlnrefreshItemSearchWindow As Boolean
    Dim btn2 As New DataGridViewTextBoxColumn
    Dim btn3 As New DataGridViewTextBoxColumn
    Dim btn4 As New DataGridViewTextBoxColumn
    Dim btn5 As New DataGridViewTextBoxColumn

    Public Sub New()
        InitializeComponent()
    End Sub

    Friend WithEvents tlpmaintable As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents LabelDCS3 As DCSCustomControls.LabelDCS
    Friend WithEvents lblUnit As DCSCustomControls.LabelDCS
    Friend WithEvents lblOldBarcode As DCSCustomControls.LabelDCS
    Friend WithEvents dgvItemMaster As System.Windows.Forms.DataGridView
    Friend WithEvents btnFill As System.Windows.Forms.Button
    Friend WithEvents tlpDCS2 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents Label9 As DCSCustomControls.LabelDCS
    Friend WithEvents Label10 As DCSCustomControls.LabelDCS
    Friend WithEvents dtpVchDate As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents Label11 As DCSCustomControls.LabelDCS
    Friend WithEvents dtpVchTime As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents lblCostcentre As DCSCustomControls.LabelDCS
    Friend WithEvents cmbCostCentre As DCSCustomControls.ComboBoxDCS
    Friend WithEvents LabelDCS5 As DCSCustomControls.LabelDCS
    Friend WithEvents txtRefNo As DCSCustomControls.TextBoxDCS
    Friend WithEvents Label13 As DCSCustomControls.LabelDCS
    Friend WithEvents cmbStaff As DCSCustomControls.ComboBoxDCS
    Friend WithEvents TableLayoutPanel2 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents btnsettings As System.Windows.Forms.Button
    Friend WithEvents panelnewBatch As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents lblBatchCode As DCSCustomControls.LabelDCS
    Friend WithEvents TableLayoutPanelDCS2 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents txtSRate5 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSRate4 As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblItemRates As DCSCustomControls.LabelDCS
    Friend WithEvents txtSRate3 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSRate2 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSRate1 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtCrate As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblPrate As DCSCustomControls.LabelDCS
    Friend WithEvents lblMRP As DCSCustomControls.LabelDCS
    Friend WithEvents lblSRate1 As DCSCustomControls.LabelDCS
    Friend WithEvents lblSRate2 As DCSCustomControls.LabelDCS
    Friend WithEvents lblSRate3 As DCSCustomControls.LabelDCS
    Friend WithEvents lblSRate4 As DCSCustomControls.LabelDCS
    Friend WithEvents lblSRate5 As DCSCustomControls.LabelDCS
    Friend WithEvents lblCrate As DCSCustomControls.LabelDCS
    Friend WithEvents tlpitem As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents Label3 As DCSCustomControls.LabelDCS
    Friend WithEvents btnBatchCreate As System.Windows.Forms.Button
    Friend WithEvents btnItemEdit As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnView As System.Windows.Forms.Button
    Friend WithEvents lblSelected As DCSCustomControls.LabelDCS
    Friend WithEvents cboSearchType As DCSCustomControls.ComboBoxDCS
    Friend WithEvents BTNrEFRESHsUBWINDOW As System.Windows.Forms.Button
    Friend WithEvents btnPrintbarCode As System.Windows.Forms.Button
    Friend WithEvents DGVBatch As System.Windows.Forms.DataGridView
    Friend WithEvents LabelDCS9 As DCSCustomControls.LabelDCS
End Class
