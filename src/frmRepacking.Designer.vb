Partial Class frmRepacking
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private MyRawButtonDeleteColumn As New System.Windows.Forms.DataGridViewButtonColumn
    Private MyRawButtonEditColumn As New System.Windows.Forms.DataGridViewButtonColumn
    Private MyRawFinishedItemID As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyRawFinishedItemStockID As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyRawGroupItemID As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyRawDummy As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyRawIColieAmount As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyRawIagentCommPer As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyRawStockMRP As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyRawCompCessQty As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyRawCCessPer As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyRawNontaxable As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyRawGrossValueAfterRateDiscount As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyRawcrate As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyRawPrate As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyRawRateInclusive As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyRawItemID As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyRawNetAmount As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyRawGST As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyRawtax As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyRawtaxPer As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyRawtaxable As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyRawGrossAmount As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyRawMRP As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyRawRate As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyRawQty As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyRawSerialNo As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyRawUnit As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyRawItemName As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyRawBarcode As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyRawExpiry As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyRawSLNo As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyRawItemCode As New System.Windows.Forms.DataGridViewTextBoxColumn

    Private MyScrapButtonDeleteColumn As New System.Windows.Forms.DataGridViewButtonColumn
    Private MyScrapButtonEditColumn As New System.Windows.Forms.DataGridViewButtonColumn
    Private MyScrapDummy As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyScrapIColieAmount As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyScrapIagentCommPer As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyScrapStockMRP As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyScrapCompCessQty As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyScrapCCessPer As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyScrapNontaxable As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyScrapGrossValueAfterRateDiscount As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyScrapcrate As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyScrapPrate As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyScrapRateInclusive As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyScrapItemID As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyScrapNetAmount As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyScrapGST As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyScraptax As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyScraptaxPer As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyScraptaxable As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyScrapGrossAmount As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyScrapMRP As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyScrapRate As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyScrapQty As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyScrapSerialNo As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyScrapUnit As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyScrapItemName As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyScrapBarcode As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyScrapExpiry As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyScrapSLNo As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private MyScrapItemCode As New System.Windows.Forms.DataGridViewTextBoxColumn

    Private mstrPDFPath As String = ""

    Private StrMastertableName As String = ""
    Private StrDetailTableName As String = ""
    Private bsdata As New sqlControl

    Private DblRate As Double = 0
    Private DblRateAfterRDiscount As Double = 0
    Private DblRateExclusive As Double = 0
    Private dblQty As Double = 0
    Private dblGrossValue As Double = 0
    Private dblGrossValueAfterRateDiscount As Double = 0
    Private dblGrossValueExclusive As Double = 0
    Private dbltaxableValueAfterItemDiscount As Double = 0
    Private dbltaxAmount As Double = 0
    Private dblInetamount As Double = 0
    Private dblTaxPer As Double = 0
    Private rs As New sqlControl
    Private rsHold As New sqlControl

    Private btn1 As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private btn2 As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private btn3 As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private btn4 As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private btn5 As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private dgv As New clsCalculationGrid

End Class
