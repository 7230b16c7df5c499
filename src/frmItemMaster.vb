' Declares the controls and private state of an item master form. The controls cover sales rate
' text boxes and their percentages, a purchase-rate combo, a department combo with its button, and
' a grid with rate type, exclusive rate, inclusive rate and profit columns. Being Partial, these
' fields are shared with the form's other class parts.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmItemMaster
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets handlers in this class bind to these controls through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents txtSRate3 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSRate4 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSRate5 As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblPrate As DCSCustomControls.LabelDCS
    Friend WithEvents lblMRP As DCSCustomControls.LabelDCS
    Friend WithEvents lblSrate1 As DCSCustomControls.LabelDCS
    Friend WithEvents lblSrate3 As DCSCustomControls.LabelDCS
    Friend WithEvents lblSrate4 As DCSCustomControls.LabelDCS
    Friend WithEvents lblSrate5 As DCSCustomControls.LabelDCS
    Friend WithEvents txtSRate1Per As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSRate2Per As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSRate3Per As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSRate4Per As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSRate5Per As DCSCustomControls.TextBoxDCS
    Friend WithEvents cmbPrate As DCSCustomControls.ComboBoxDCS
    Friend WithEvents LabelDCS1 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS4 As DCSCustomControls.LabelDCS
    ''' <summary>
    ''' Although prefixed txt, these two are declared as LabelDCS, not TextBoxDCS.
    ''' </summary>
    Friend WithEvents txtPrateIncl As DCSCustomControls.LabelDCS
    Friend WithEvents txtPrateExcl As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS6 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS7 As DCSCustomControls.LabelDCS
    Friend WithEvents tlpRatewithTax As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents dgvRateWithTax As System.Windows.Forms.DataGridView
    Friend WithEvents LabelDCS8 As DCSCustomControls.LabelDCS
    ''' <summary>
    ''' Declaring the grid columns as fields lets code refer to each column directly rather than by
    ''' index.
    ''' </summary>
    Friend WithEvents RateTYpe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExclRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InclRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Profit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnDepartment As System.Windows.Forms.Button
    Friend WithEvents cmbDepartment As DCSCustomControls.ComboBoxDCS
    Friend WithEvents lblItemMasterDepartment As DCSCustomControls.LabelDCS

    Private BatchMode As clsBatchModes
    ''' <summary>
    ''' Like every Boolean field here, this starts False until code sets it.
    ''' </summary>
    Private MblnEditMode As Boolean
    ''' <summary>
    ''' cn and rs are separate sqlControl fields.
    ''' </summary>
    Private cn As New sqlControl
    ''' <summary>
    ''' As New creates both sqlControl instances when the form object is constructed, so each form
    ''' instance gets its own pair.
    ''' </summary>
    Private rs As New sqlControl
    Private mblnPurchaseInclusive As Boolean
    Private mblnSalesInclusive As Boolean
    Private MPaxper As Double
    ''' <summary>
    ''' These three fields are public, so any code holding this form can assign them; each stays
    ''' Nothing until then.
    ''' </summary>
    Public Passform As frmtransaction
    Public PassformInwardOutward As frmInwardtransaction
    Public PassformRepacking As frmRepacking
    Private mytrans As mdlVouchertype.transSettings
    Private MbatchEditMode As Boolean
    ''' <summary>
    ''' Starts at 0 until assigned.
    ''' </summary>
    Private MaxID As Integer

End Class
