Partial Class frmItemMaster
    Inherits System.Windows.Forms.Form


    Friend WithEvents txtItemCodeUniCode As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblUPC As DCSCustomControls.LabelDCS
    Friend WithEvents txtItemNameUnicode As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblUniItemCode As DCSCustomControls.LabelDCS
    Friend WithEvents btnManufacturer As System.Windows.Forms.Button
    Friend WithEvents cmbHSN As DCSCustomControls.ComboBoxDCS
    Friend WithEvents lblUniItemName As DCSCustomControls.LabelDCS
    Friend WithEvents lblProductGroup As DCSCustomControls.LabelDCS
    Friend WithEvents cmbProductGroup As DCSCustomControls.ComboBoxDCS
    Friend WithEvents lblItemMasterUnit As DCSCustomControls.LabelDCS
    Friend WithEvents cmbUnit As DCSCustomControls.ComboBoxDCS
    Friend WithEvents btnProductGroup As System.Windows.Forms.Button
    Friend WithEvents btnHSNCode As System.Windows.Forms.Button
    Friend WithEvents btnBatchCode As System.Windows.Forms.Button
    Friend WithEvents lblProductDescription As DCSCustomControls.LabelDCS
    Friend WithEvents txtProductDescription As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtMinRate As DCSCustomControls.TextBoxDCS
    Friend WithEvents flpBorder As FlowLayoutPanel
    Friend WithEvents tlpBatchDetails As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents BtnCreateNewBatch As Button
    Friend WithEvents dgvBatchDetails As DataGridView
    Friend WithEvents tlpTaxDetails As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents dgvTaxClass As DataGridView
    Friend WithEvents tlpDuplicateItems As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents dgvDuplicateItems As DataGridView
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TableLayoutPanelDCS8 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tlpImage As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents LabelDCS2 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS3 As DCSCustomControls.LabelDCS
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Friend WithEvents tabRates As TabControlWithoutHeader.Dotnetrix.Samples.VB.TabControl
    Friend WithEvents ItemRates As TabPage
    Friend WithEvents ExistingBatch As TabPage
    Friend WithEvents flpItemRates As FlowLayoutPanel
    Friend WithEvents tlpBatchCode As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents TLPpRATE As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tlpMRP As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tlpSrate1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tlpSrate2 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tlpSrate3 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tlpSrate4 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tlpSrate5 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents TableLayoutPanelDCS11 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents lblBatchCode As DCSCustomControls.LabelDCS
    Friend WithEvents txtBatchCode As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtPrate As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtMRP As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSRate1 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSRate2 As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblSRate2 As DCSCustomControls.LabelDCS
End Class
