' Declares the controls and form-level state of a transaction entry window, as one part of a
' partial class whose other parts supply its behaviour. Controls are held in Friend WithEvents
' fields, so event handlers can bind to them through Handles clauses. Integer constants give fixed
' positions for grid columns and, separately, for a second zero-based layout. Private Double
' fields hold per-item calculation values that persist on the form between calls.
Imports Google.Apis
Imports Google.Apis.Services

Imports Google.Apis.Drive.v3
Imports Google.Apis.Upload
Imports Google.Apis.Drive.v3.Data
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports Newtonsoft.Json
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports System.Web.Script.Serialization
Imports System.Object
Imports Microsoft.Reporting.WinForms
Imports System.Threading
Imports System.Windows


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes these reachable from anywhere in the assembly, and because they are WithEvents,
    ''' assigning a new instance moves any Handles-bound handlers to that instance.
    ''' </summary>
    Friend WithEvents tlpItemName As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tlpFRee As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tlprateDiscPer As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tlpTaxPer As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tlpSerialNo As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tlpTaxInclusive As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents LabelDCS24 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS25 As DCSCustomControls.LabelDCS
    Friend WithEvents flpItem2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblLedgerBalance As DCSCustomControls.LabelDCS
    Friend WithEvents btnOrderAssist As System.Windows.Forms.Button
    Friend WithEvents PanelSettings As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents LabelDCS26 As DCSCustomControls.LabelDCS
    Friend WithEvents btnpanelSettingcClose As System.Windows.Forms.Button
    Friend WithEvents btnVchtype As System.Windows.Forms.Button
    Friend WithEvents tlpGiftVoucher As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents txtGiftVoucherNo As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtGvDiscount As DCSCustomControls.LabelDCS
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents tlpQOH As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents LabelDCS27 As DCSCustomControls.LabelDCS
    Friend WithEvents lblQty As DCSCustomControls.LabelDCS
    Friend WithEvents btnExportJson As System.Windows.Forms.Button
    Friend WithEvents lblMRPValue As DCSCustomControls.LabelDCS
    Friend WithEvents tlpButtons As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnHold As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button

    ''' <summary>
    ''' Dim at class level is private. The field stays Nothing until code assigns it, so reading a
    ''' member before then raises a null reference error.
    ''' </summary>
    Dim MyOfferDetails As OfferDetails


#Region "global declaration "
    Private MdblWeighingmachineValue As Double


    Dim MWM_IdentifierLen As Integer


    Private blnIsWindowDirty As Boolean
    Private MSTRhold As String

    Private StrLastAddeddItemForPOleDisplay As String
    Private BlnrefreshItemSearchWindow As Boolean


    ''' <summary>
    ''' Dim here means Private, the same access as the neighbouring Private fields.
    ''' </summary>
    Dim MVchType As String
    Private MVchTypeID As Long
    Private MParentVchTypeID As Long
    Private mblnNoStartTrans As Boolean
    Private mblnCancelled As Boolean

    Dim IsChanged As Boolean
    Dim mstrOldData As String
    Private defaultcriteria As String
    Private PrintCopies As Integer
    Private mytrans As transSettings
#End Region
#Region "Grid constants "
    ''' <summary>
    ''' These are zero-based grid column positions. The numbering has gaps at 9, 19 to 26 and 29 to
    ''' 38, so those positions have no name here. Changing any value redirects every cell access
    ''' that uses the constant.
    ''' </summary>
    Const CSlNo = 0
    Const CItemCode = 1
    Const CItemName = 2
    Const cBarCode = 3
    Const CExpiry = 4
    Const CUnit = 5
    Const CSerialNo = 6
    Const cQty = 7
    Const cFree = 8
    Const cCrate = 10
    Const cMRP = 11
    Const cRateDiscPer = 12
    Const cGrossAmt = 13
    Const cDiscPer = 14
    Const cDiscAmount = 15
    Const cBillDisc = 16
    Const ctaxable = 17
    Const ctaxPer = 18
    ''' <summary>
    ''' The numbering jumps to 27 and then 39, so these columns sit well to the right of the tax
    ''' columns above them.
    ''' </summary>
    Const cGrossValueAfterRateDiscount = 27
    Const cNonTaxable = 28
    Const cCostValue = 39

#End Region
#Region "item calc variables"

    ''' <summary>
    ''' These are fields rather than locals, so each value survives between calls and is shared by
    ''' every method of the form. A result from an earlier item stays in place until it is
    ''' overwritten.
    ''' </summary>
    Private dblQty As Double
    Private dblGrossValue As Double
    Private dblGrossValueAfterRateDiscount As Double
    Private dblGrossValueExclusive As Double
    Private dbltaxableValueAfterItemDiscount As Double
    Private dbltaxAmount As Double
    Private dblInetamount As Double
    Private dblTaxPer As Double
    Private dblItemDiscper As Double


#End Region
#Region "item rate variables "


#End Region
#Region "Constants"
    ''' <summary>
    ''' This is a second zero-based index set, independent of the grid constants. Item name is
    ''' position 0 here but column 2 in the grid, so using one set's constant against the other
    ''' layout reads the wrong value.
    ''' </summary>
    Const CMItemName = 0
    Const CmItemCode = 1
    Const CmBatchUnique = 2
    Const CMExpiry = 3
    Const CMSrate = 4
    Const CMArate = 5
    Const CMMRP = 6
    Const CMUnit = 7
    Const CMTaxPer = 8
    Const CMRateIncl = 9
    Const CmCrate = 10
    Const CmPrate = 11
    Const CmUnitID = 12
    Const CmCessPer = 13
    Const CmCompCessPer = 14
    Const CmAgentCommPer = 15
    Const CmCoolieAmt = 16
    Const CmFloodCessPer = 17
    Const CmCategoryID = 18


#End Region
#Region "generic seacrh winow elements"
    'generic searchwindow items


#End Region
End Class
