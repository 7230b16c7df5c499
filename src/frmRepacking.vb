' Declares the form's state fields and named integer column positions for a repacking form partial
' class. There are four numbering schemes: a main item layout (0 to 28), a raw layout (0 to 28), a
' scrap layout (0 to 25) and an item master layout (0 to 14). Each scheme runs unbroken from zero.
' Code can therefore refer to cells by name, and moving a column means changing only the matching
' constant.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Security
Imports Microsoft.Reporting.WinForms
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRepacking
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents cmbRack As DCSCustomControls.ComboBoxDCS
    Friend WithEvents LabelDCS13 As DCSCustomControls.LabelDCS

#Region "Declaration"
    Private MSTRhold As String
    Private BlnrefreshItemSearchWindow As Boolean
    Private mblnEditMode As Boolean
    Private MVchType As String
    Private MVchTypeID As Long
    Private MParentVchTypeID As Long
    Private mblnNoStartTrans As Boolean
    Private mblnCancelled As Boolean
    Private IsChanged As Boolean
    Private mstrOldData As String
    Private defaultcriteria As String
    Private mytrans As mdlVouchertype.transSettings
#End Region


#Region "Column"
    ''' <summary>
    ''' The main layout shares positions 0 to 6 with the raw and scrap layouts. After that it holds
    ''' three quantity positions, so each rate and amount position is two higher than its raw or
    ''' scrap counterpart. For example, rate is 10 here against 8 in raw, and net amount is 17
    ''' against 15.
    ''' </summary>
    Private Const CSlNo As Integer = 0
    Private Const CItemCode As Integer = 1
    Private Const CItemName As Integer = 2
    Private Const cBarCode As Integer = 3
    Private Const CExpiry As Integer = 4
    Private Const CUnit As Integer = 5
    Private Const CSerialNo As Integer = 6
    ''' <summary>
    ''' Stock, entered and final quantity occupy 7, 8 and 9 in a row, where the raw and scrap
    ''' layouts have a single quantity at 7.
    ''' </summary>
    Private Const cStockQty As Integer = 7
    Private Const cEnteredQty As Integer = 8
    Private Const cQty As Integer = 9
    Private Const cRate As Integer = 10
    Private Const cMRP As Integer = 11
    Private Const cGrossAmt As Integer = 12
    Private Const ctaxable As Integer = 13
    Private Const ctaxPer As Integer = 14
    Private Const ctax As Integer = 15
    Private Const cGSTTaxPer As Integer = 16
    Private Const cNetAmount As Integer = 17
    Private Const cItemID As Integer = 18
    Private Const cRateinclusive As Integer = 19
    Private Const cPrate As Integer = 20
    Private Const cCrate As Integer = 21
    Private Const cGrossValueAfterRateDiscount As Integer = 22
    Private Const cNonTaxable As Integer = 23
    Private Const cCCessPer As Integer = 24
    Private Const cCCompCessQty As Integer = 25
    Private Const cStockMRP As Integer = 26
    Private Const cCoolie As Integer = 27
    ''' <summary>
    ''' Group item sits at 28 in both this layout and the raw layout. The raw layout's two extra
    ''' finished-item positions, 26 and 27, take up the two places that the main layout's extra
    ''' quantities use.
    ''' </summary>
    Private Const cGroupItemID As Integer = 28

#Region "Raw Columns"
    ''' <summary>
    ''' Positions 0 to 6 match the main layout exactly, so item code is at 1 and unit at 5 in either
    ''' scheme.
    ''' </summary>
    Private Const cRawSlNo As Integer = 0
    Private Const cRawItemCode As Integer = 1
    Private Const cRawItemName As Integer = 2
    Private Const cRawBarCode As Integer = 3
    Private Const cRawExpiry As Integer = 4
    Private Const cRawUnit As Integer = 5
    Private Const cRawSerialNo As Integer = 6
    Private Const cRawQty As Integer = 7
    Private Const cRawRate As Integer = 8
    Private Const cRawMRP As Integer = 9


    Private Const cRawGrossAmt As Integer = 10
    Private Const cRawtaxable As Integer = 11
    Private Const cRawtaxPer As Integer = 12
    Private Const cRawtax As Integer = 13
    Private Const cRawGSTTaxPer As Integer = 14
    Private Const cRawNetAmount As Integer = 15
    Private Const cRawItemID As Integer = 16
    Private Const cRawRateinclusive As Integer = 17
    Private Const cRawPrate As Integer = 18
    Private Const cRawCrate As Integer = 19
    Private Const cRawGrossValueAfterRateDiscount As Integer = 20

    Private Const cRawNonTaxable As Integer = 21
    Private Const cRawCCessPer As Integer = 22
    Private Const cRawCCompCessQty As Integer = 23
    Private Const cRawStockMRP As Integer = 24
    Private Const cRawCoolie As Integer = 25
    ''' <summary>
    ''' Only the raw layout has these two finished-item positions; the scrap layout has neither and
    ''' ends at 25.
    ''' </summary>
    Private Const cRawFinishedItemStockID As Integer = 26
    Private Const cRawFinishedItemID As Integer = 27
    Private Const cRawGroupItemID As Integer = 28
#End Region

#Region "Scrap Columns"
    ''' <summary>
    ''' Scrap repeats the raw numbering from 0 to 25 position for position, for example quantity at
    ''' 7, rate at 8 and coolie at 25. The same index arithmetic therefore serves both layouts up to
    ''' coolie.
    ''' </summary>
    Private Const cScrapSlNo As Integer = 0
    Private Const cScrapItemCode As Integer = 1
    Private Const cScrapItemName As Integer = 2
    Private Const cScrapBarCode As Integer = 3
    Private Const cScrapExpiry As Integer = 4
    Private Const cScrapUnit As Integer = 5
    Private Const cScrapSerialNo As Integer = 6
    Private Const cScrapQty As Integer = 7
    Private Const cScrapRate As Integer = 8
    Private Const cScrapMRP As Integer = 9
    Private Const cScrapGrossAmt As Integer = 10
    Private Const cScraptaxable As Integer = 11
    Private Const cScraptaxPer As Integer = 12
    Private Const cScraptax As Integer = 13
    Private Const cScrapGSTTaxPer As Integer = 14
    Private Const cScrapNetAmount As Integer = 15
    Private Const cScrapItemID As Integer = 16
    Private Const cScrapRateinclusive As Integer = 17
    Private Const cScrapPrate As Integer = 18
    Private Const cScrapCrate As Integer = 19
    Private Const cScrapGrossValueAfterRateDiscount As Integer = 20

    Private Const cScrapNonTaxable As Integer = 21
    Private Const cScrapCCessPer As Integer = 22
    Private Const cScrapCCompCessQty As Integer = 23
    Private Const cScrapStockMRP As Integer = 24
    Private Const cScrapCoolie As Integer = 25

#End Region
#End Region

#Region "ItemMAster"
    ''' <summary>
    ''' In this scheme the name comes first at 0, ahead of code at 1, whereas the item layouts put
    ''' name at 2. Rate is at 4 and unit at 6, so these positions do not line up with any item
    ''' layout and must not index one.
    ''' </summary>
    Private Const CMItemName As Integer = 0
    Private Const CmItemCode As Integer = 1
    Private Const CmBatchUnique As Integer = 2
    Private Const CMExpiry As Integer = 3
    Private Const CMSrate As Integer = 4
    Private Const CMMRP As Integer = 5
    Private Const CMUnit As Integer = 6
    Private Const CMTaxPer As Integer = 7
    Private Const CMRateIncl As Integer = 8
    Private Const CmCrate As Integer = 9
    Private Const CmPrate As Integer = 10
    Private Const CmUnitID As Integer = 11
    Private Const CmCessPer As Integer = 12
    Private Const CmCompCessPer As Integer = 13
    Private Const CmCoolieAmt As Integer = 14

#End Region

End Class
