' Declares the inward transaction form's shared state, its construction and its teardown. The
' state includes autocomplete lists, five rate slots, helper report and print forms, table names,
' a database helper, per-line calculation values and grid columns for the form's other members to
' use. The constructor only runs the designer setup, and Dispose releases the designer components
' before the base form.
Imports System.Data.SqlClient
Imports PJLControls
Imports BarcodeFree
Imports ZensaNo.mdlFunctions
Imports System.Drawing.Drawing2D
Imports System.Math


Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private MACSCSupplierName As New AutoCompleteStringCollection
    Private MACSCExpenseLedger As New AutoCompleteStringCollection
    Private MRatevalue1 As Double = 0
    Private MRatevalue2 As Double = 0
    Private MRatevalue3 As Double = 0
    Private MRatevalue4 As Double = 0
    Private MRatevalue5 As Double = 0
    Private Q As New Queue(Of String)
    Private rv As New frmReportViewer
    Private rd As New frmReportDesigner
    Private PD As New frmPrintDesigner
    Private Wp As New frmWindowsPrintDesigner
    Private mstrPDFPath As String = ""
    Dim StrMastertableName As String = ""
    Dim StrDetailTableName As String = ""
    ''' <summary>
    ''' Built when the form is created, so its connection string comes from the server name setting
    ''' and the company code current at that moment.
    ''' </summary>
    Dim bsdata As sqlControl = New sqlControl(SettingsConnectionString(My.Settings.SQLServerName, mdlMain.DCSApp.CompanyCode))
    Dim BlnHeldBillForSave As Boolean = False
    Private mConvertionTYpe As String = ""
    Private SaveCount As Integer = 0
    ''' <summary>
    ''' Per-line rate, quantity, gross, tax and net figures are held at form level rather than per
    ''' call, so they keep their last values until overwritten.
    ''' </summary>
    Dim DblRate As Double = 0
    Dim DblRateAfterRDiscount As Double = 0
    Dim DblRateExclusive As Double = 0
    Dim dblQty As Double = 0

    Dim dblGrossValue As Double = 0
    Dim dblGrossValueAfterRateDiscount As Double = 0
    Dim dblGrossValueExclusive As Double = 0
    Dim dbltaxableValueAfterItemDiscount As Double = 0
    Dim dbltaxAmount As Double = 0
    Dim dblInetamount As Double = 0
    Dim dblTaxPer As Double = 0
    Dim dblItemDiscper As Double = 0
    Dim rs As New sqlControl
    Dim btn1 As New DataGridViewTextBoxColumn
    Dim btn2 As New DataGridViewTextBoxColumn
    Dim btn3 As New DataGridViewTextBoxColumn
    Dim btn4 As New DataGridViewTextBoxColumn
    Dim btn5 As New DataGridViewTextBoxColumn


    Dim dgv As New clsCalculationGrid()

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if releasing the designer
        ' components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
