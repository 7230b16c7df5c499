Partial Class frmReceiptGST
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

    Dim StrMastertableName As String = ""
    Dim StrDetailTableName As String = ""
    Dim bsdata As New sqlControl
    Dim rv As New frmReportViewer
    Dim rd As New frmReportDesigner
    Dim PD As New frmPrintDesigner
    Dim Wp As New frmWindowsPrintDesigner
    Dim DblAmount As Double = 0
    Dim dblGrossValue As Double = 0
    Dim dbltaxAmount As Double = 0
    Dim dblInetamount As Double = 0
    Dim dblTaxPer As Double = 0
    Dim rs As New sqlControl
    Dim rsHold As New sqlControl
    Private btn1 As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private btn2 As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private btn3 As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private btn4 As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private btn5 As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private dgv As New clsCalculationGrid
End Class
