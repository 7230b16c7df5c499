' Declares the designer half of a touch-oriented entry form: the controls it hosts, including two
' serial ports, a timer, a background worker and several grids, plus the form's private working
' state. Two sets of integer constants give fixed column positions, one for the main item grid and
' one for a lookup list, so code can address cells by name rather than by raw index. Further
' fields hold voucher identity, edit tracking and process handles shared across the class's
' methods. Two kernel32 imports make the Windows file system redirection calls available to
' managed code.
Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTouchEntry
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods in the class attach to these controls' events through Handles
    ''' clauses, and assigning a new object to one of these fields moves its handlers to that new
    ''' object.
    ''' </summary>
    Friend WithEvents btngrid As Button
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents SerialPort2 As System.IO.Ports.SerialPort
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Button1 As Button
    Friend WithEvents panelSettings As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents lblSettingsCaption As DCSCustomControls.LabelDCS
    Friend WithEvents flpBottom As FlowLayoutPanel
    Friend WithEvents tlpMOP As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tlpDiscPer As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tlpDiscAmt As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tlpOtherExp As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tlpCAshDiscount As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tlpRoundOff As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents lblOffer As DCSCustomControls.LabelDCS
    Friend WithEvents flpButtons As FlowLayoutPanel
    Friend WithEvents TableLayoutPanel6 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents lblActiveSearh As DCSCustomControls.LabelDCS
    Friend WithEvents btnItemSearch As Button
    Friend WithEvents btnBatchCode As RadioButton
    Friend WithEvents FlowLayoutPanel3 As FlowLayoutPanel
    Friend WithEvents windowFrame As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents mecaption As DCSCustomControls.LabelDCS
    Friend WithEvents dgvItem As DataGridView
    Friend WithEvents WindowClose As Button
    Friend WithEvents txtGiftVoucherNo As DCSCustomControls.TextBoxDCS
    Friend WithEvents tlpGiftVoucher As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents txtGvDiscount As DCSCustomControls.LabelDCS
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents lblQty As Label
    Friend WithEvents btnPrint As Button
    Friend WithEvents flpMOP As FlowLayoutPanel
    Friend WithEvents optCounter As RadioButton
    Friend WithEvents OptCredit As RadioButton
    Friend WithEvents optMixed As RadioButton
    Friend WithEvents optCash As RadioButton
    Friend WithEvents TabControl1 As TabControlWithoutHeader.Dotnetrix.Samples.VB.TabControl
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents Label8 As Label
    Friend WithEvents TabPage6 As TabPage
    Friend WithEvents Label9 As Label
    Friend WithEvents txtSearch As TextBox
    Friend WithEvents tlpNarration As TableLayoutPanel
    Friend WithEvents lblNarration As DCSCustomControls.LabelDCS
    Friend WithEvents txtNarration As DCSCustomControls.TextBoxDCS
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker

#Region "Variable Declaration"

    ''' <summary>
    ''' Process handles are kept as fields so that one method can start an external process and
    ''' another can later check or end it.
    ''' </summary>
    Dim proc As Process
    Dim objStreamWriter As StreamWriter
    Dim MdblWeighingmachineValue As Double
    Dim MyOfferDetails As OfferDetails
    Dim StrLastAddeddItemForPOleDisplay As String
    ''' <summary>
    ''' Typed as this same form class, so it can hold a reference to another instance of the entry
    ''' form.
    ''' </summary>
    Dim frmPassedForm As frmTouchEntry
    Dim MWM_IdentifierLen As Integer
    ''' <summary>
    ''' Column positions in the item grid. The numbering skips 18 to 22, 25, 28 and 38 to 40, so
    ''' those positions belong to columns that have no named constant here. Inserting or reordering
    ''' a grid column shifts every index after it, and each constant past that point must then be
    ''' changed to match.
    ''' </summary>
    Const CSlNo As Integer = 0
    Const CItemCode As Integer = 1
    Const CItemName As Integer = 2
    Const cBarCode As Integer = 3
    Const CExpiry As Integer = 4
    Const CUnit As Integer = 5
    Const CSerialNo As Integer = 6
    Const cQty As Integer = 7
    Const cFree As Integer = 8
    Const cRate As Integer = 9
    Const cCrate As Integer = 10
    Const cMRP As Integer = 11
    Const cRateDiscPer As Integer = 12
    Const cGrossAmt As Integer = 13
    Const cDiscPer As Integer = 14
    Const cDiscAmount As Integer = 15
    Const cBillDisc As Integer = 16
    Const ctaxable As Integer = 17
    ''' <summary>
    ''' Net amount sits at position 23, after the gap, rather than directly after the taxable column
    ''' at 18.
    ''' </summary>
    Const cNetAmount As Integer = 23
    Const cItemID As Integer = 24
    Const cPrate As Integer = 26
    Const cGrossValueAfterRateDiscount As Integer = 27
    Const cCCessPer As Integer = 29
    Const cCCompCessQty As Integer = 30
    Const cFloodCessPer As Integer = 31
    Const cFloodCessAmt As Integer = 32
    Const cStockMRP As Integer = 33
    Const cAgentCommPer As Integer = 34
    Const cCoolie As Integer = 35
    Const cBlnOfferItem As Integer = 36
    Const cStrOfferDetails As Integer = 37
    Const COldItem As Integer = 41
    Dim MSTRhold As String
    Dim SaveCount As Integer
    Dim BlnrefreshItemSearchWindow As Boolean

    ''' <summary>
    ''' Zero-based positions 0 to 17 for a second, separate column layout. These numbers overlap the
    ''' item grid constants, for example 1 is item code here and also in the item grid, but 2 is
    ''' batch here and item name there, so a constant from one set must not be used to index the
    ''' other.
    ''' </summary>
    Const CMItemName As Integer = 0
    Const CmItemCode As Integer = 1
    Const CmBatchUnique As Integer = 2
    Const CMExpiry As Integer = 3
    Const CMSrate As Integer = 4
    Const CMMRP As Integer = 5
    Const CMUnit As Integer = 6
    Const CMTaxPer As Integer = 7
    Const CMRateIncl As Integer = 8
    Const CmCrate As Integer = 9
    Const CmPrate As Integer = 10
    Const CmUnitID As Integer = 11
    Const CmCessPer As Integer = 12
    Const CmCompCessPer As Integer = 13
    Const CmAgentCommPer As Integer = 14
    Const CmCoolieAmt As Integer = 15
    Const CmFloodCessPer As Integer = 16
    Const CmCategoryID As Integer = 17

    ''' <summary>
    ''' Voucher type name, together with its numeric ID and parent type ID, both held as Long.
    ''' </summary>
    Dim MVchType As String
    Dim MVchTypeID As Long
    Dim MParentVchTypeID As Long
    Dim mblnNoStartTrans As Boolean
    Dim Mrowindex As Integer
    Dim mblnCancelled As Boolean
    Dim mDataField As Long
    Dim IsChanged As Boolean
    Dim mstrOldData As String
    Dim MblnBlnOpenIndividual As Boolean
    Dim mytrans As transSettings

    Dim MblnSubWindowLoaded As Boolean
    Dim oskProcess As Process

#End Region
#Region "Declarations"

    ''' <summary>
    ''' Windows API import. On a 64-bit system, when a 32-bit process calls this, file system
    ''' redirection stops for the calling thread only, and the value written into oldvalue must be
    ''' kept to restore redirection later.
    ''' </summary>
    Public Declare Function Wow64DisableWow64FsRedirection Lib "kernel32" (ByRef oldvalue As Long) As Boolean
    Public Declare Function Wow64EnableWow64FsRedirection Lib "kernel32" (ByRef oldvalue As Long) As Boolean

#End Region
End Class
