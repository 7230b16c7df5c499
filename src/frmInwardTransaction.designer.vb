Partial Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

    Friend WithEvents tlpmaintable As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents cmbMOP As DCSCustomControls.ComboBoxDCS
    Friend WithEvents cmbCostCentre As DCSCustomControls.ComboBoxDCS
    Friend WithEvents cmbTaxMode As DCSCustomControls.ComboBoxDCS
    Friend WithEvents btnExcel As System.Windows.Forms.Button
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents cmbStaff As DCSCustomControls.ComboBoxDCS
    Friend WithEvents txtGSTNo As DCSCustomControls.TextBoxDCS
    Friend WithEvents cmbStateCode As DCSCustomControls.ComboBoxDCS
    Friend WithEvents cmbBillType As DCSCustomControls.ComboBoxDCS
    Friend WithEvents Qty As DataGridViewTextBoxColumn
    Friend WithEvents dtpVchDate As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents txtvchnoPrefix As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtVchNo As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtpartySearch As TextBox
    Friend WithEvents txtMobileNo As TextBox
    Friend WithEvents btnsettings As Button
    Friend WithEvents btnPartyNew As Button
    Friend WithEvents btnPartyEdit As Button
    Friend WithEvents panelsearch As Panel
    Friend WithEvents tlpitem As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents dgvSubMenu As DataGridView
    Friend WithEvents btnBatchCreate As Button
    Friend WithEvents btnItemEdit As Button
    Friend WithEvents btnNew As Button
    Friend WithEvents btnView As Button
    Friend WithEvents cboSearchType As DCSCustomControls.ComboBoxDCS
    Friend WithEvents lblEffectivedate As DCSCustomControls.LabelDCS
    Friend WithEvents DtpEffectiveDate As DateTimePicker
    Friend WithEvents txtRefNo As DCSCustomControls.TextBoxDCS
    Friend WithEvents LabelDCS5 As DCSCustomControls.LabelDCS
    Friend WithEvents Label9 As DCSCustomControls.LabelDCS
    Friend WithEvents Label10 As DCSCustomControls.LabelDCS
    Friend WithEvents lblTaxmode As DCSCustomControls.LabelDCS
    Friend WithEvents Label13 As DCSCustomControls.LabelDCS
    Friend WithEvents Label14 As DCSCustomControls.LabelDCS
    Friend WithEvents Label1 As DCSCustomControls.LabelDCS
    Friend WithEvents LBLsTATE As DCSCustomControls.LabelDCS
    Friend WithEvents lblBillType As DCSCustomControls.LabelDCS
    Friend WithEvents lblCostcentre As DCSCustomControls.LabelDCS
    Friend WithEvents lblSelected As DCSCustomControls.LabelDCS
    Friend WithEvents Label3 As DCSCustomControls.LabelDCS
    Friend WithEvents btngrid As Button
    Friend WithEvents panelPrintSettings As Panel

End Class
