' Designer-generated partial half of a Windows Forms form: it declares the child controls as
' WithEvents fields, a set of private string and integer fields, a constructor that builds the
' controls through InitializeComponent, and a Dispose override that releases the component
' container before handing off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmExplorer
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets other parts of the partial class attach handlers with Handles clauses; each
    ''' field stays Nothing until it is assigned.
    ''' </summary>
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents BtnEditView As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tlpBUttons As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tlpExplorermenu As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents DGVExplorer As System.Windows.Forms.DataGridView
    Friend WithEvents btnShowtrans As System.Windows.Forms.Button
    Friend WithEvents tspMain As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents lsvOPenedWindows As System.Windows.Forms.ListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents txtSearch As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblSearch As DCSCustomControls.LabelDCS
    Friend WithEvents TableLayoutPanelDCS2 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents lblName As DCSCustomControls.LabelDCS
    Friend WithEvents lblCDKey As DCSCustomControls.LabelDCS
    Friend WithEvents Action As System.Windows.Forms.ColumnHeader
    Friend WithEvents Window As System.Windows.Forms.ColumnHeader
    Friend WithEvents RefID As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblSoftwareType As DCSCustomControls.LabelDCS
    Friend WithEvents tlpSearch As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Dim at class level makes these fields Private to the form.
    ''' </summary>
    Dim gStrCurMenu As String
    Dim gStrMainMenu() As String
    Dim gStrSettings() As String
    Dim gstrVchShortkey() As String
    ''' <summary>
    ''' VchID starts at 0 for every new form instance.
    ''' </summary>
    Dim VchID As Integer = 0

    Dim MyFirstDash As String
    Dim MySecondDash As String
    Dim MyThirdDash As String
    Dim myStartSliderPanel As String
    Dim MyRecentWindow As String
    Dim MyGraphStyle1 As String
    Dim MyGraphStyle2 As String
    Dim MyGraphStyle3 As String

    ''' <summary>
    ''' InitializeComponent must run first, or every control field above is still Nothing when used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False the call comes from the finalizer, so managed components are
            ' left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally ensures the base form is disposed even if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
