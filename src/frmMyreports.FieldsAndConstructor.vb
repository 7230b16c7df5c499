' Holds the state of a report form: filter text, SQL fragments, five graph queries, the selected
' filter values, the date range and the report's identity, all as public fields. Other code can
' set these fields directly before or while the form is used. The constructor builds the designer
' controls, and Dispose releases the designer's component container before the base form cleans
' up.
Imports System.Data.SqlClient
Imports BL
Partial Public Class frmMyreports
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public StrFilter As String = String.Empty
    Public SqlFormatFields As String = String.Empty
    Public SqlColumnWidth As String = String.Empty
    Public StrDuplicateFields As String = String.Empty
    Public StrFieldsReplace As String = String.Empty
    Public StrGroupBy As String = String.Empty
    Public StrFields As String = String.Empty
    Public sqlQuery As String = String.Empty
    ''' <summary>
    ''' Five separate graph query slots are kept, numbered 1 to 5.
    ''' </summary>
    Public sqlGraph1 As String = String.Empty
    Public sqlGraph2 As String = String.Empty
    Public sqlGraph3 As String = String.Empty
    Public sqlGraph4 As String = String.Empty
    Public sqlGraph5 As String = String.Empty
    Public SqlSumFields As String = String.Empty
    Public SqlCumilativeSumFields As String = String.Empty
    Public MstrParentIDQry As String = String.Empty
    ''' <summary>
    ''' Most filters come as a pair of fields, one without and one with the "string" suffix, such as
    ''' strAgent and strAgentstring, and each is set on its own.
    ''' </summary>
    Public strMOP As String = String.Empty
    Public strBillType As String = String.Empty
    Public strSystemName As String = String.Empty
    Public strAgent As String = String.Empty
    Public strSalesStaff As String = String.Empty
    Public strUser As String = String.Empty
    Public strcategory As String = String.Empty
    Public strmanufacturer As String = String.Empty
    Public strProductGroup As String = String.Empty
    Public strProductType As String = String.Empty
    Public strTaxMode As String = String.Empty
    Public strTaxType As String = String.Empty
    Public strState As String = String.Empty
    Public strcostCentre As String = String.Empty
    Public strVchType As String = String.Empty
    ''' <summary>
    ''' Dates are kept as text rather than Date values, so any parsing or formatting is left to the
    ''' code that uses them.
    ''' </summary>
    Public strFromDate As String = String.Empty
    Public strTodate As String = String.Empty
    Public strExecutionDate As String = String.Empty
    Public strReportname As String = String.Empty
    Public strReportKey As String = String.Empty
    Public strItemID As String = String.Empty
    Public strLedgerID As String = String.Empty
    Public strGSTType As String = String.Empty
    Public strAccounts As String = String.Empty
    Public strArea As String = String.Empty
    Public strPricelist As String = String.Empty
    Public strOrderstatus As String = String.Empty
    Public strAgentstring As String = String.Empty
    Public strSalesStaffstring As String = String.Empty
    Public strUserstring As String = String.Empty
    Public strcategorystring As String = String.Empty
    Public strmanufacturerstring As String = String.Empty
    Public strProductGroupstring As String = String.Empty
    Public strTaxModestring As String = String.Empty
    Public strTaxTypestring As String = String.Empty
    Public strStatestring As String = String.Empty
    Public strcostCentrestring As String = String.Empty
    Public strVchTypestring As String = String.Empty
    Public strBillTypestring As String = String.Empty
    Public strSystemNamestring As String = String.Empty
    Public strProductTypestring As String = String.Empty
    Public strMOPstring As String = String.Empty
    Public strGSTTypestring As String = String.Empty
    Public strAccountsstring As String = String.Empty
    Public strAreastring As String = String.Empty
    Public strPriceliststring As String = String.Empty
    Public strItemNamestring As String = String.Empty
    Public strPartyNamestring As String = String.Empty
    Public strOrderstatusNameString As String = String.Empty
    ''' <summary>
    ''' Despite the str prefix, strType is a Boolean and starts as False.
    ''' </summary>
    Public strType As Boolean = False
    Dim mstrDataTableName As String = String.Empty
    ''' <summary>
    ''' mstrParentID starts at 0 and MblnDateChange at False until other code changes them.
    ''' </summary>
    Dim mstrParentID As Integer = 0
    Dim MblnDateChange As Boolean = False
    ''' <summary>
    ''' A new sqlControl is created for each form instance, so it is not shared between forms.
    ''' </summary>
    Dim bsdata As New sqlControl

    ''' <summary>
    ''' InitializeComponent must run before any designer control on the form is touched.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing when the designer added no components, and disposing is
            ' False when called from the finalizer, so managed objects are released only on an
            ' explicit Dispose.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Inside Finally, the base form's Dispose still runs even if components.Dispose
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
