' Declares the form's Friend WithEvents control fields, which the Windows Forms designer sets up
' and event handlers can attach to through Handles clauses, along with private state fields that
' last as long as the form instance.
Imports System
Imports System.Data.OleDb
Imports System.Data.Common
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmVouchertype
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, any Handles clause bound to one moves to the new
    ''' control whenever the field is reassigned.
    ''' </summary>
    Friend WithEvents ItemFields As DataGridViewTextBoxColumn
    Friend WithEvents myWidth As DataGridViewTextBoxColumn
    Friend WithEvents tlpReindex As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents btnReindex As Button
    Friend WithEvents TabPage12 As TabPage
    Friend WithEvents dtpfrom As DateTimePicker
    Friend WithEvents dtpto As DateTimePicker
    Friend WithEvents txtStartingInvNo As DCSCustomControls.TextBoxDCS
    Friend WithEvents LabelDCS16 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS15 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS14 As DCSCustomControls.LabelDCS
    Friend WithEvents Button1 As Button
    Friend WithEvents LabelDCS17 As DCSCustomControls.LabelDCS
    Friend WithEvents btnresetVchNo As Button
    Friend WithEvents TgsActive As JCS.ToggleSwitch
    Friend WithEvents chkTouchMode As CheckBox
    Friend WithEvents TableLayoutPanelDCS6 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents btnSecondScreen As Button
    Friend WithEvents TabPage11 As TabPage
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents LabelDCS23 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS31 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS34 As DCSCustomControls.LabelDCS
    Friend WithEvents txtCounterClosed As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtCounterOpen As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtCounterBilling As DCSCustomControls.TextBoxDCS

    ''' <summary>
    ''' Boolean fields default to False, so this starts False until code sets it.
    ''' </summary>
    Dim MblnEditMode As Boolean
    ''' <summary>
    ''' Both sqlControl objects are created with each form instance, so every open copy of the form
    ''' has its own pair.
    ''' </summary>
    Dim cn As New sqlControl
    Dim rs As New sqlControl
    ''' <summary>
    ''' Declared without New, so this stays Nothing until something assigns it.
    ''' </summary>
    Dim CDCOLOR As ColorDialog
    ''' <summary>
    ''' These integers start at zero and dragRect at the empty Rectangle, and each keeps its value
    ''' between calls within one form instance.
    ''' </summary>
    Dim gblCount As Integer
    Dim fromIndex As Integer
    Dim dragIndex As Integer
    Dim dragRect As Rectangle
End Class
