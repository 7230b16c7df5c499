<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmPrintDesigner
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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

    Friend WithEvents TableLayoutPanelDCS1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tabSettings As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents trvPrint As TreeView
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents btnSave As ToolStripButton
    Friend WithEvents btnRefresh As ToolStripButton
    Friend WithEvents btnPreview As ToolStripButton
    Friend WithEvents btnprint As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents TableLayoutPanelDCS2 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents txtForwardFeed As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtReverseFeed As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtFooterLInes As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtItemLines As DCSCustomControls.TextBoxDCS
    Friend WithEvents LabelDCS4 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS3 As DCSCustomControls.LabelDCS
    Friend WithEvents txtColumnWidth As DCSCustomControls.TextBoxDCS
    Friend WithEvents LabelDCS2 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS1 As DCSCustomControls.LabelDCS
    Friend WithEvents txtleftMargin As DCSCustomControls.TextBoxDCS
    Friend WithEvents LabelDCS5 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS6 As DCSCustomControls.LabelDCS
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents cboFontName As DCSCustomControls.ComboBoxDCS
    Friend WithEvents cbofontSize As DCSCustomControls.ComboBoxDCS
    Friend WithEvents cbocondensednormal As DCSCustomControls.ComboBoxDCS
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents cboprintType As DCSCustomControls.ComboBoxDCS
    Friend WithEvents Label5 As Label
    Friend WithEvents cboActivePrinter As DCSCustomControls.ComboBoxDCS
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents txtprintCopies As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtCharwidth As DCSCustomControls.TextBoxDCS
    Friend WithEvents chkShowDescription As CheckBox
    Friend WithEvents chkShowSerialNo As CheckBox
    Friend WithEvents lblRuler As Label
    Friend WithEvents tabPreview As TabControl
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents txtDesign As TextBox
    Friend WithEvents txtPrintPreview As TextBox
    Friend WithEvents ToolStripButton1 As ToolStripButton

#Region "Print Properties"
    Public Const eClear As String = Chr(27) & Chr(64) 'RESET PRINTER TO DEFAULT SETTINGS.
    Public Const eCentre As String = Chr(27) & Chr(97) & Chr(49)  ' CENTERING
    Public Const eLeft As String = Chr(27) & Chr(97) & Chr(48)   ' LEFT ALLIGN
    Public Const eRight As String = Chr(27) & Chr(97) & Chr(50)   ' RIGHT ALLIGN
    Public Const eDrawer As String = Chr(27) & Chr(64) & Chr(27) & Chr(112) & Chr(0) & Chr(46) & Chr(125)   ' DRAWER
    Public Const eCut As String = Chr(27) & Chr(105) & Chr(13) & Chr(10) 'CUT COMMAND
    Public Const eSmlText As String = Chr(27) & Chr(33) & Chr(1) ' Small character(s) On
    Public Const eNmlText As String = Chr(27) & Chr(33) & Chr(0) ' Small character(s) Off
    Public Const eInit As String = Chr(27) & Chr(33) & Chr(0) & Chr(13) & Chr(27) & Chr(99) & Chr(54) & Chr(1) & Chr(27) & Chr(82) & Chr(51) & Chr(13) & Chr(10) ' International character set
    Public Const eBigCharOn As String = Chr(27) & Chr(33) & Chr(32)
    Public Const eBigCharOff As String = Chr(27) & Chr(33) & Chr(0)
    Public Const eBoldCharOn As String = Chr(27) & Chr(33) & Chr(16)
    Public Const eBoldCharOff As String = Chr(27) & Chr(33) & Chr(0) ' Bold Char(s) Off
#End Region

    Private MParentVchtypeID As Integer
    Private MprintSchemeID As Integer
    Private mVchtypeID As Integer
    Private mPrintSchemeName As String
End Class
