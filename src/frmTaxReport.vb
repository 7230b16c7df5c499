' The tax report window is a Windows Forms form; this partial class holds its private state
' fields, its constructor and its disposal. Construction builds the designer's controls through
' InitializeComponent, and Dispose releases the designer's component container before handing off
' to the base form's cleanup.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTaxReport
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private strcostCentrestring As String
    Private strCCIDsql As String
    Private VchtypeIDSales As String
    Private VchtypeIDPurchase As String
    Private VchtypeIDSalesReturn As String
    Private VchtypeIDPurchaseReturn As String
    Private VchtypeIDDeliveryNote As String
    Private VchtypeIDReceiptNote As String
    Private VchtypeIDOthers As String
    Private VchtypeIDOtherOut As String
    Private VchtypeIDOtherIn As String
    Private VchtypeIDOpening As String
    Private VchtypeIDAll As String
    Private TrtypeIDReceipt As String
    Private TrtypeIDPayment As String
    Private TrtypeIDJournal As String
    Private MStrDisplayType As String = ""
    Private MstrDatecriteria As String
    Private UniqueID As Integer
    Private mstrCCIDsql As String
    Private mTabpage1 As TabPage = Me.VAT
    Private mTabpage2 As TabPage = Me.B2B
    Private mTabpage3 As TabPage = Me.B2CL
    Private mTabpage4 As TabPage = Me.B2CS
    Private mTabpage5 As TabPage = Me.CDNR
    Private mTabpage6 As TabPage = Me.CDNUR
    Private mTabpage7 As TabPage = Me.EXP
    Private mTabpage8 As TabPage = Me.AT
    Private mTabpage9 As TabPage = Me.ATADJ
    Private mTabpage10 As TabPage = Me.EXEMP
    Private mTabpage11 As TabPage = Me.HSN
    Private mTabpage12 As TabPage = Me.DOCS
    Private mTabpage13 As TabPage = Me.MASTER
    Private mTabpage14 As TabPage = Me.B2BUR
    Private mTabpage15 As TabPage = Me.IMPS
    Private mTabpage16 As TabPage = Me.IMPG
    Private mTabpage17 As TabPage = Me.ITCR
    Private mTabpage18 As TabPage = Me.HSNSUM
    Private mTabpage19 As TabPage = Me.OUTWARDSUPPLY
    Private mTabpage20 As TabPage = Me.ELIGIBLEITC
    Private mTabpage21 As TabPage = Me.INTERESTandLATEFEE
    Private mTabpage22 As TabPage = Me.UNREGISTEREDSUPPLY
    Private mTabpage23 As TabPage = Me.TaxSplit

    ''' <summary>
    ''' InitializeComponent, generated by the Windows Form Designer, creates and lays out the form's
    ''' controls, so any code that touches those controls must run after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's Dispose run even when disposing the component
        ' container throws.
        Try
            ' Managed components are released only on an explicit Dispose call (disposing True),
            ' not during finalization, and only when a container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing disposing through lets the base form release its own handles and child
            ' controls under the same rule.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
