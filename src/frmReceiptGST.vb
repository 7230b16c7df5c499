' Declares one part of a partial form class. It holds the form's child controls as WithEvents
' fields, per-instance state fields, and two sets of fixed column-position constants that let code
' name a column instead of using a raw index.
Imports Tulpep.NotificationWindow
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReceiptGST
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents tlpICICI As DCSCustomControls.TableLayoutPanelDCS
    ''' <summary>
    ''' Because these are WithEvents, any handler bound with a Handles clause follows the field, so
    ''' assigning a new control to one of them moves its handlers to that control.
    ''' </summary>
    Friend WithEvents lblICICIStatus As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS9 As DCSCustomControls.LabelDCS
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TableLayoutPanelDCS8 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents TableLayoutPanelDCS13 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents TableLayoutPanelDCS14 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents TableLayoutPanelDCS15 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents FlowLayoutPanel4 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents windowFrame As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents panelFrame As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents headingPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnSettings As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents mecaption As System.Windows.Forms.Label
    Friend WithEvents WindowClose As System.Windows.Forms.Button
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents DGVItem As System.Windows.Forms.DataGridView
    Friend WithEvents FlowLayoutPanel5 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TableLayoutPanelDCS2 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents TlpQty As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents TableLayoutPanelDCS20 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tlpNetAmount As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents FlowLayoutPanel6 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnVersion As System.Windows.Forms.Button
    Friend WithEvents tlpUTR As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents LabelDCS10 As DCSCustomControls.LabelDCS
    Friend WithEvents btntxnNo As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanelDCS1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents LabelDCS11 As DCSCustomControls.LabelDCS
    Friend WithEvents dtpChequedate As DCSCustomControls.DateTimePickerDCS

    ''' <summary>
    ''' Dim at class level makes Private instance fields, so each open instance of the form keeps
    ''' its own copy of this state and other classes cannot reach it.
    ''' </summary>
    Dim MSTRhold As String
    Dim BlnrefreshItemSearchWindow As Boolean

    Dim mblnEditMode As Boolean
    Dim MVchType As String
    Dim MVchTypeID As Long
    Dim MParentVchTypeID As Long
    Dim mblnNoStartTrans As Boolean
    Dim mblnCancelled As Boolean
    Dim mDataField As Long
    Dim IsChanged As Boolean
    Dim mstrOldData As String
    Dim defaultcriteria As String
    Dim mytrans As mdlVouchertype.transSettings

    ''' <summary>
    ''' The indices 0 through 9 form one unbroken set, and each one is fixed by hand. Inserting or
    ''' reordering a column means shifting every later constant to match.
    ''' </summary>
    Const CSlNo As Integer = 0
    Const CLedgerCode As Integer = 1
    Const CLedgerName As Integer = 2
    Const CQty As Integer = 3
    Const cAmount As Integer = 4
    Const ctaxable As Integer = 5
    Const ctaxPer As Integer = 6
    Const ctax As Integer = 7
    Const cIGST As Integer = 8
    Const cSGST As Integer = 9
    ''' <summary>
    ''' This second set starts again at 0, so its indices overlap the first set's; for example,
    ''' CMLedgerName and CSlNo are both 0. Each set must be used only with the layout it belongs to.
    ''' </summary>
    Const CMLedgerName As Integer = 0
    Const CmLedgerCode As Integer = 1
    Const CmHSNCODE As Integer = 2

    ''' <summary>
    ''' It continues the second set after CmHSNCODE at 2, keeping that set unbroken from 0 to 3.
    ''' </summary>
    Const CMTaxPer As Integer = 3

    ''for calculation
End Class
