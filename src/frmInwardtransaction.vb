' Holds the designer-declared controls, form-level state and two sets of fixed integer positions
' for an inward-transaction form. The controls are Friend WithEvents fields, so their event
' handlers can be attached with Handles clauses. Most of the controls come from the
' DCSCustomControls library, and sale-rate inputs are grouped in table layout panels. The first
' set of constants numbers 0 to 49 with gaps. The second runs 0 to 20 on its own scale, so a value
' such as 0 means a different column in each set.
Imports Newtonsoft.Json
Imports System.Drawing.Printing
Imports Google.Apis.Drive.v3
Imports Tulpep.NotificationWindow
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary> 
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblSRate1 As DCSCustomControls.LabelDCS
    Friend WithEvents txtSrate1Per As DCSCustomControls.TextBoxDCS
    ''' <summary>
    ''' Each of sale rates 2 to 5 has its own layout panel that groups a value box, a label and a
    ''' percentage box.
    ''' </summary>
    Friend WithEvents tlpSrate2 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents txtSrate2 As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblSRate2 As DCSCustomControls.LabelDCS
    Friend WithEvents txtSrate2Per As DCSCustomControls.TextBoxDCS
    Friend WithEvents tlpSrate3 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents txtSrate3 As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblSRate3 As DCSCustomControls.LabelDCS
    Friend WithEvents txtSrate3Per As DCSCustomControls.TextBoxDCS
    Friend WithEvents tlpSrate4 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents txtSrate4 As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblSRate4 As DCSCustomControls.LabelDCS
    Friend WithEvents txtSrate4Per As DCSCustomControls.TextBoxDCS
    Friend WithEvents tlpSrate5 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents txtSrate5 As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblSRate5 As DCSCustomControls.LabelDCS
    Friend WithEvents txtSrate5Per As DCSCustomControls.TextBoxDCS
    Friend WithEvents tlpTaxPer As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents txtTaxPer As DCSCustomControls.TextBoxDCS
    Friend WithEvents LabelDCS27 As DCSCustomControls.LabelDCS
    Friend WithEvents tlpTaxInclusive As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents cboTaxInclusive As DCSCustomControls.ComboBoxDCS
    Friend WithEvents LabelDCS28 As DCSCustomControls.LabelDCS
    Friend WithEvents TableLayoutPanelDCS21 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents btnFill As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanelDCS30 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents LabelDCS8 As DCSCustomControls.LabelDCS
    ''' <summary>
    ''' txtNetAmount is a LabelDCS, not a TextBoxDCS, despite its prefix, so it shows the amount
    ''' rather than taking typed input. The same holds for txtItemName below.
    ''' </summary>
    Friend WithEvents txtNetAmount As DCSCustomControls.LabelDCS
    Friend WithEvents tlpBatchMode As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents lblbatchMode As DCSCustomControls.LabelDCS
    Friend WithEvents tlpItemName As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents txtItemName As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS25 As DCSCustomControls.LabelDCS

#Region "variables"

    ''' <summary>
    ''' A class-level Dim is Private in Visual Basic, the same as the fields marked Private
    ''' explicitly.
    ''' </summary>
    Dim MyOfferDetails As OfferDetails

    ''' <summary>
    ''' Numeric fields start at 0 and Boolean flags start at False until the form's code sets them.
    ''' </summary>
    Private MdblWeighingmachineValue As Double
    Private MWM_IdentifierLen As Integer
    ''report''
    ''variables ''
    Dim MSTRhold As String
    Dim StrLastAddeddItemForPOleDisplay As String
    Dim BlnrefreshItemSearchWindow As Boolean
    Dim MVchType As String
    Dim MVchTypeID As Long
    Dim MParentVchTypeID As Long
    Dim mblnNoStartTrans As Boolean
    Dim mblnCancelled As Boolean
    Dim IsChanged As Boolean
    Dim mstrOldData As String
    Dim defaultcriteria As String
    Dim PrintCopies As Integer

    ''' <summary>
    ''' Typed by transSettings from the mdlVouchertype module and stays empty until assigned.
    ''' </summary>
    Dim mytrans As mdlVouchertype.transSettings
#Region "Griddefinitions"
    ''' <summary>
    ''' Indices run 0 to 20 without gaps, then jump to 34. Values 21 to 33, 37 and 48 have no name
    ''' here, so when adding a column, check that no two constants end up sharing a value.
    ''' </summary>
    Private Const CSlNo = 0
    Private Const CItemCode = 1
    Private Const CItemName = 2
    Private Const cBarCode = 3
    Private Const CExpiry = 4
    Private Const CUnit = 5
    Private Const CSerialNo = 6
    Private Const cQty = 7
    Private Const cFree = 8
    Private Const cRate = 9
    Private Const cRateDiscPer = 10
    Private Const cGrossAmt = 11
    Private Const cDiscPer = 12
    Private Const cDiscAmount = 13
    Private Const cBillDisc = 14
    Private Const cCrate = 15
    Private Const cCRateWithTax = 16
    Private Const cSRate1Per = 17
    Private Const cSRate1 = 18
    Private Const cSRate2Per = 19
    Private Const cSRate2 = 20
    ''' <summary>
    ''' Jumps from 20 straight to 34, so the net amount sits well past the last named sale-rate
    ''' column.
    ''' </summary>
    Private Const cNetAmount = 34
    Private Const cItemID = 35
    Private Const cRateinclusive = 36
    Private Const cGrossValueAfterRateDiscount = 38
    Private Const cNonTaxable = 39
    Private Const cCCessPer = 40
    Private Const cCCompCessQty = 41
    Private Const cFloodCessPer = 42
    Private Const cFloodCessAmt = 43
    Private Const cStockMRP = 44
    Private Const cAgentCommPer = 45
    Private Const cCoolie = 46
    Private Const cBlnOfferItem = 47
    ''' <summary>
    ''' This is the only constant in the set with an explicit As Integer. With cBlnOfferItem at 47,
    ''' the value 48 between them is left unnamed.
    ''' </summary>
    Private Const cBatchMode As Integer = 49
#End Region



    ''' <summary>
    ''' This second set restarts at 0 and runs to 20 without gaps. Its values overlap the first set,
    ''' for example CMItemName and CSlNo are both 0, so using a constant from the wrong set points
    ''' at the wrong column.
    ''' </summary>
    Private Const CMItemName = 0
    Private Const CmItemCode = 1
    Private Const CmBatchUnique = 2
    Private Const CMExpiry = 3
    Private Const CMSrate1 = 4
    Private Const cmSRate2 = 5
    Private Const cmSRate3 = 6
    Private Const cmSRate4 = 7
    Private Const cmSRate5 = 8
    Private Const CMMRP = 9
    Private Const CMUnit = 10
    Private Const CMTaxPer = 11
    Private Const CMRateIncl = 12
    Private Const CmCrate = 13
    Private Const CmPrate = 14
    Private Const CmUnitID = 15
    Private Const CmCessPer = 16
    Private Const CmCompCessPer = 17
    Private Const CmAgentCommPer = 18
    Private Const CmCoolieAmt = 19
    Private Const CmFloodCessPer = 20



#End Region

End Class
