' Declares the state the ledger form's partial class shares: edit-mode, tree-selection and
' duplicate-mobile-number flags, a default offer ID, two sqlControl instances, references to
' passed-in forms and a combo box, and a tree-search match list.
Imports System.Drawing.Text
Imports System.Windows.Forms.ToolStripItemDisplayStyle
Imports PJLControls
Imports System.ComponentModel


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLedger
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

#Region "Declartions"
    Dim MblnEditMode As Boolean
    ''' <summary>
    ''' The New initializers give each form instance its own sqlControl objects, created when the
    ''' form is constructed.
    ''' </summary>
    Dim cn As New sqlControl
    Dim rs As New sqlControl
    Dim NoNodeSelected As Boolean
    Dim DefaultOfferID As Integer
#End Region

    Public POSPASSED As frmTouchEntry
    Public formpassed As frmtransaction
    Public subwindowpassed As frmsubWindowLedger
    Public MGroupName As String
    Public ControlPassed As DCSCustomControls.ComboBoxDCS
    ''' <summary>
    ''' Warning and blocking are kept as separate flags, and both start False until the form's code
    ''' sets them.
    ''' </summary>
    Private mBlnWarnDuplicateMobileNo As Boolean
    Private MBlnBlockDuplicateMobileNo As Boolean
    ''' <summary>
    ''' The nodes a tree search found; cleared before each match pass.
    ''' </summary>
    Dim NodesThatMatch As New List(Of TreeNode)
End Class
