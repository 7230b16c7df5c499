Imports BarcodeFree
Imports Microsoft.ReportingServices.RdlExpressions.ExpressionHostObjectModel
Imports ThoughtWorks.QRCode.Codec
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports System.Drawing.Printing

Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim MACSCSupplierName As New AutoCompleteStringCollection
    Dim MACSCExpenseLedger As New AutoCompleteStringCollection
    Private mintshrinkMode As Integer = 1
    Dim Q As New Queue(Of String)

    ''' <summary>
    ''' Each transaction form creates its own viewer and designer forms along with it.
    ''' </summary>
    Dim rv As New frmReportViewer
    Dim rd As New frmReportDesigner
    Dim PD As New frmPrintDesigner
    Dim Wp As New frmWindowsPrintDesigner

    Dim mstrPDFPath As String = ""
    Dim StrMastertableName As String = ""
    Dim StrDetailTableName As String = ""

    ''' <summary>
    ''' Field initializers run when the form is constructed, so the company code and server name are
    ''' read once per form instance; later changes reach only forms created afterwards.
    ''' </summary>
    Dim bsdata As New sqlControl(SettingsConnectionString(My.Settings.SQLServerName, mdlMain.DCSApp.CompanyCode))
    Dim BlnHeldBillForSave As Boolean = False
    Dim mConvertionTYpe As String = ""
    Dim SaveCount As Integer = 0
    Dim DblRate As Double = 0
    Dim DblRateAfterRDiscount As Double = 0
    Dim DblRateExclusive As Double = 0
    Dim rs As New sqlControl
    Dim btn1 As New System.Windows.Forms.DataGridViewTextBoxColumn
    Dim btn2 As New System.Windows.Forms.DataGridViewTextBoxColumn
    Dim btn3 As New System.Windows.Forms.DataGridViewTextBoxColumn
    Dim btn4 As New System.Windows.Forms.DataGridViewTextBoxColumn
    Dim btn5 As New System.Windows.Forms.DataGridViewTextBoxColumn
    Dim dgv As New clsCalculationGrid

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' A child of the main window from the start: set in Load, after its window exists, Mono
        ' made the window again, ran Load a second time and left the first window on the screen.
        Me.MdiParent = frmMDIParent
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
