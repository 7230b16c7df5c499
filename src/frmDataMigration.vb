' Declares the controls and private state of a tabbed data migration form, and handles its
' construction and disposal. The tab pages cover welcome, connection, Excel, import and migrate
' steps, with Previous, Next and Finish buttons, grids, progress bars and a hideable log panel.
' The constructor builds the controls through InitializeComponent. Dispose releases the designer's
' component container and then hands off to the base form.
Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDataMigration
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers in any part of this partial class attach to these controls
    ''' with Handles clauses, and keeps those handlers attached if the field is reassigned.
    ''' </summary>
    Friend WithEvents tabMigration As System.Windows.Forms.TabControl
    Friend WithEvents tpgExcel As System.Windows.Forms.TabPage
    Friend WithEvents tpgConnection As System.Windows.Forms.TabPage
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnFinish As System.Windows.Forms.Button
    Friend WithEvents txtClientID As DCSCustomControls.TextBoxDCS
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents cmbCompany As DCSCustomControls.ComboBoxDCS
    Friend WithEvents cmbServer As DCSCustomControls.ComboBoxDCS
    Friend WithEvents LabelDCS1 As DCSCustomControls.LabelDCS
    Friend WithEvents txtExcelFile As DCSCustomControls.TextBoxDCS
    Friend WithEvents btnExceltemplate As System.Windows.Forms.Button
    Friend WithEvents LabelDCS2 As DCSCustomControls.LabelDCS
    Friend WithEvents btnBrowseExcelFile As System.Windows.Forms.Button
    Friend WithEvents tpgImportData As System.Windows.Forms.TabPage
    Friend WithEvents btnImportData As System.Windows.Forms.Button
    Friend WithEvents tpgMigrate As System.Windows.Forms.TabPage
    Friend WithEvents btnMigrate As System.Windows.Forms.Button
    Friend WithEvents dgvExcel As System.Windows.Forms.DataGridView
    Friend WithEvents tgsAmendData As JCS.ToggleSwitch
    Friend WithEvents tpgWelcome As System.Windows.Forms.TabPage
    Friend WithEvents dgvMigrationType As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents TableLayoutPanelDCS1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents TableLayoutPanelDCS2 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents TableLayoutPanelDCS4 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents TableLayoutPanelDCS3 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents TableLayoutPanelDCS5 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents dgvMigrationTable As System.Windows.Forms.DataGridView
    Friend WithEvents pbMigrate As System.Windows.Forms.ProgressBar
    Friend WithEvents pbTemp As System.Windows.Forms.ProgressBar
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnImportToTempTable As System.Windows.Forms.Button
    Friend WithEvents pbSubMigration As System.Windows.Forms.ProgressBar
    Friend WithEvents dgvLog As System.Windows.Forms.DataGridView
    Friend WithEvents DateTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ActivityLog As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tlpWelcome As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents lblTempMigration As DCSCustomControls.LabelDCS
    Friend WithEvents Label3 As DCSCustomControls.LabelDCS
    Friend WithEvents lblConnectionStatus As DCSCustomControls.LabelDCS
    Friend WithEvents Label2 As DCSCustomControls.LabelDCS
    Friend WithEvents Label1 As DCSCustomControls.LabelDCS
    Friend WithEvents lblServerConnectionStatus As DCSCustomControls.LabelDCS
    Friend WithEvents lblMigrateStatus As DCSCustomControls.LabelDCS
    Friend WithEvents lblImportStatus As DCSCustomControls.LabelDCS
    Friend WithEvents btnOpenMigration As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanelDCS7 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents picServerConnect As System.Windows.Forms.PictureBox
    Friend WithEvents picCompanyConnect As System.Windows.Forms.PictureBox
    Friend WithEvents pnlLog As System.Windows.Forms.Panel
    Friend WithEvents txtLOG As DCSCustomControls.TextBoxDCS
    Friend WithEvents btnHideLog As System.Windows.Forms.Button
    Friend WithEvents lblbanner1 As DCSCustomControls.LabelDCS
    Friend WithEvents lblbanner0 As DCSCustomControls.LabelDCS

    ''' <summary>
    ''' Class-level Dim fields are Private and start as Nothing, so any use of these three
    ''' connections before they are assigned throws a NullReferenceException.
    ''' </summary>
    Dim cn As sqlControl
    Dim cn1 As sqlControl
    Dim OldCn As sqlControl
    Dim OldConnectionString As String
    ''' <summary>
    ''' Dispose below releases only the components container, so this writer has to be flushed and
    ''' closed by whatever code opens it, or buffered log text may never reach the file.
    ''' </summary>
    Dim objStreamWriter As StreamWriter
    Dim LogFileName As String
    ''' <summary>
    ''' Holds no value until assigned, so comparisons against it see Nothing on a freshly
    ''' constructed form.
    ''' </summary>
    Dim mMigrationType As String

    ''' <summary>
    ''' InitializeComponent must run first so that every WithEvents field holds a live control
    ''' before any handler or later code touches it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is always disposed, even if disposing the
        ' component container throws.
        Try
            ' When disposing is False the call comes from the finalizer, where managed objects may
            ' already be gone, so they are only touched on an explicit Dispose. The components
            ' container can also be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form releases its window handle and child controls here.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
