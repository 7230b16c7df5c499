Imports PJLControls
Imports System.Windows.Forms.DataVisualization.Charting
Imports BarcodeFree

Partial Class frmtransaction
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnmyreport As System.Windows.Forms.Button
    Friend WithEvents cboTaxInclusive As DCSCustomControls.ComboBoxDCS
    Friend WithEvents btnLandingCost As System.Windows.Forms.Button
    Friend WithEvents panelExtraCharges As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanelDCS10 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents LabelDCS20 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS21 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS22 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS23 As DCSCustomControls.LabelDCS
    Friend WithEvents txtCostAllocation As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblEcCharges As DCSCustomControls.LabelDCS
    Friend WithEvents dgvExtraCharges As System.Windows.Forms.DataGridView
    Friend WithEvents txtECtaxable As DCSCustomControls.LabelDCS
    Friend WithEvents txtECtax As DCSCustomControls.LabelDCS
    Friend WithEvents txtECtotal As DCSCustomControls.LabelDCS
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Windowframe As TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpPaymentMode As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpTaxMode As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpPricelist As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpCostCentre As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpAgent As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpParty As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpMobileNo As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlptaxNo As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpBillTYpe As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpStaff As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpEffectiveDate As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpRefNo As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpTime As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpStateCode As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpEmail As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpDestCostCentre As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpCustomerPoints As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpPartyname As TableLayoutPanel
    Friend WithEvents panelFrame As TableLayoutPanel
    Friend WithEvents headingPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnConvert As System.Windows.Forms.Button
    Friend WithEvents mecaption As System.Windows.Forms.Label
    Friend WithEvents WindowClose As System.Windows.Forms.Button
    Friend WithEvents btnShrink As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents tlpNarration As TableLayoutPanel
    Friend WithEvents tlpDiscountPer As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpDiscAmt As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpRoundOff As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpOtherExpense As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpCashDiscount As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LabelDCS19 As DCSCustomControls.LabelDCS
    Friend WithEvents flpItem1 As FlowLayoutPanel
    Friend WithEvents TableLayoutPanelDCS3 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents TableLayoutPanelDCS4 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents TableLayoutPanelDCS5 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tlpItemrate As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tlpItemDiscPer As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tlpItemDiscAmt As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tlpNetAmt As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tlpBtnFill As DCSCustomControls.TableLayoutPanelDCS
End Class
