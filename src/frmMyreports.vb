' Declares the controls of a Windows Forms window as WithEvents fields, plus a few private working
' fields, inside a designer-marked partial class. Because each control is a WithEvents field, any
' Sub of the class can bind to its events with a Handles clause. The controls include grids, check
' boxes paired with checked lists, combo boxes, radio buttons, buttons and a background worker.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Data.SqlClient
Imports ZensaNo.mdlMain
Imports DCSCustomControls


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMyreports
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend access lets other code in the same assembly reach these controls directly, not just
    ''' this form.
    ''' </summary>
    Friend WithEvents dgvSubMenu As System.Windows.Forms.DataGridView
    Friend WithEvents btnBatchCreate As System.Windows.Forms.Button
    Friend WithEvents btnItemEdit As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnView As System.Windows.Forms.Button
    Friend WithEvents lblSelected As DCSCustomControls.LabelDCS
    Friend WithEvents cboSearchType As DCSCustomControls.ComboBoxDCS
    ''' <summary>
    ''' The icon shows in the taskbar notification area only while its Visible property is True.
    ''' </summary>
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents lblParty As DCSCustomControls.LabelDCS
    Friend WithEvents lblcaption As DCSCustomControls.LabelDCS
    Friend WithEvents TableLayoutPanelDCS5 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtParty As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Several checked lists here sit beside a check box of a similar name, such as LstState and
    ''' ChkState; the code does not show how each pair is linked.
    ''' </summary>
    Friend WithEvents lstTaxClass As DCSCustomControls.CheckedListBoxDCS
    Friend WithEvents chkReporFields As System.Windows.Forms.CheckBox
    Friend WithEvents ChkState As System.Windows.Forms.CheckBox
    Friend WithEvents LstState As DCSCustomControls.CheckedListBoxDCS
    Friend WithEvents LstGstType As DCSCustomControls.CheckedListBoxDCS
    Friend WithEvents ChkGstType As System.Windows.Forms.CheckBox
    Friend WithEvents LstAccountGroup As DCSCustomControls.CheckedListBoxDCS
    Friend WithEvents chkAccountGroup As System.Windows.Forms.CheckBox
    Friend WithEvents ChkArea As System.Windows.Forms.CheckBox
    Friend WithEvents LstArea As DCSCustomControls.CheckedListBoxDCS
    Friend WithEvents lblLedger As DCSCustomControls.LabelDCS
    Friend WithEvents cmbLedger As DCSCustomControls.ComboBoxDCS
    Friend WithEvents btnAnalysis As System.Windows.Forms.Button
    Friend WithEvents btnRepacking As System.Windows.Forms.Button
    Friend WithEvents btnPhysicalStock As System.Windows.Forms.Button
    Friend WithEvents lstComputer As DCSCustomControls.CheckedListBoxDCS
    Friend WithEvents chkComputer As System.Windows.Forms.CheckBox
    Friend WithEvents btnTransfer As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanelDCS6 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents dgvFields As System.Windows.Forms.DataGridView
    Friend WithEvents lstPriceList As DCSCustomControls.CheckedListBoxDCS
    Friend WithEvents chkPricelist As System.Windows.Forms.CheckBox
    Friend WithEvents tlpFilters As DCSCustomControls.TableLayoutPanelDCS
    ''' <summary>
    ''' DoWork runs on a thread-pool thread, so its handler must not touch these controls directly.
    ''' ProgressChanged and RunWorkerCompleted are raised on the UI thread when the worker is
    ''' started from it.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' These four are DataGridView column objects, not controls; being WithEvents, their own column
    ''' events can also be handled.
    ''' </summary>
    Friend WithEvents View As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents FieldName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FieldNameAlias As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FieldWidth As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnAdvanced As System.Windows.Forms.Button
    Friend WithEvents LabelDCS3 As DCSCustomControls.LabelDCS
    Friend WithEvents cboReportType As DCSCustomControls.ComboBoxDCS
    Friend WithEvents tlpdate As DCSCustomControls.TableLayoutPanelDCS
    ''' <summary>
    ''' Radio buttons that share one parent container clear each other when one is checked.
    ''' </summary>
    Friend WithEvents rdbLastMonth As System.Windows.Forms.RadioButton
    Friend WithEvents RdbMonth As System.Windows.Forms.RadioButton
    Friend WithEvents rdbWeek As System.Windows.Forms.RadioButton
    Friend WithEvents rdbToday As System.Windows.Forms.RadioButton
    Friend WithEvents rdbYear As System.Windows.Forms.RadioButton
    Friend WithEvents lstOrderStatus As DCSCustomControls.CheckedListBoxDCS
    Friend WithEvents chkOrderstatus As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Dim at class level makes these fields Private; they hold Nothing until assigned.
    ''' </summary>
    Dim MStrInstantView As String
    Dim MStrInstantView1 As String

    Dim ReportTreeName As String
    ''' <summary>
    ''' Like the fields above, this one is Private because it is declared with Dim.
    ''' </summary>
    Dim mytrans As mdlVouchertype.transSettings
End Class
