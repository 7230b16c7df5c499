' Holds the designer-generated part of the frmRegistration form: the control fields, three
' sqlControl fields, a constructor and the disposal override. The constructor's call to
' InitializeComponent must run before any control field is used, since each stays Nothing until
' then. Because the fields are declared WithEvents, handlers elsewhere in the partial class can
' attach with Handles clauses. Disposal releases the components container first and the base form
' last.
Imports Newtonsoft.Json
Imports System.Web.Script.Serialization
Imports DCSCustomControls
Imports System.Security.Cryptography
Imports System.Drawing.Drawing2D
Imports System.Web


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRegistration
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets other code in the same assembly reach these controls directly. WithEvents means
    ''' assigning a new control to one of these fields detaches Handles-bound handlers from the old
    ''' control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents TableLayoutPanelDCS1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents lblBanner As DCSCustomControls.LabelDCS
    Friend WithEvents panelOnline As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnRegOnline As System.Windows.Forms.Button
    Friend WithEvents txtBusiness As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtOwner As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtAddress As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtLandline As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtEmailAddress As DCSCustomControls.TextBoxDCS
    Friend WithEvents TextBoxDCS6 As DCSCustomControls.TextBoxDCS
    Friend WithEvents TextBoxDCS7 As DCSCustomControls.TextBoxDCS
    Friend WithEvents TextBoxDCS8 As DCSCustomControls.TextBoxDCS
    Friend WithEvents tabRegistration As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TableLayoutPanelDCS2 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents lblStep1 As DCSCustomControls.LabelDCS
    Friend WithEvents lblSWName As DCSCustomControls.LabelDCS
    Friend WithEvents lnklblcdkey As LinkLabel
    Friend WithEvents lblMobile As DCSCustomControls.LabelDCS
    Friend WithEvents txtMobile As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblStep2 As DCSCustomControls.LabelDCS
    Friend WithEvents btnGenerateRegistrationcode As Button
    Friend WithEvents lblStep3 As DCSCustomControls.LabelDCS
    Friend WithEvents btnOnlineRequest As Button
    Friend WithEvents lblStep4 As DCSCustomControls.LabelDCS
    Friend WithEvents TableLayoutPanelDCS3 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents lblAutheticationCode As DCSCustomControls.LabelDCS
    Friend WithEvents lblRegDate As DCSCustomControls.LabelDCS
    Friend WithEvents lblRegDateDisplay As DCSCustomControls.LabelDCS
    Friend WithEvents lblExpiry As DCSCustomControls.LabelDCS
    Friend WithEvents lblExpiryDisplay As DCSCustomControls.LabelDCS
    Friend WithEvents TxtAuthCode1 As DCSCustomControls.TextBoxDCS
    Friend WithEvents TxtAuthCode2 As DCSCustomControls.TextBoxDCS
    Friend WithEvents TxtAuthCode3 As DCSCustomControls.TextBoxDCS
    Friend WithEvents TxtAuthCode4 As DCSCustomControls.TextBoxDCS
    Friend WithEvents TxtAuthCode5 As DCSCustomControls.TextBoxDCS
    Friend WithEvents TxtAuthCode6 As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblStep5 As DCSCustomControls.LabelDCS
    Friend WithEvents lblCDKey As DCSCustomControls.LabelDCS
    Friend WithEvents lblRegistrationCode As DCSCustomControls.LabelDCS
    Friend WithEvents lblNumbers As DCSCustomControls.LabelDCS
    Friend WithEvents btnRegister As Button
    Friend WithEvents txtRegCode As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtAuthCode As TextBox
    Friend WithEvents txtCdkey As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblLicenceType As DCSCustomControls.LabelDCS
    Friend WithEvents Label1 As DCSCustomControls.LabelDCS
    Friend WithEvents Label2 As DCSCustomControls.LabelDCS
    Friend WithEvents Label3 As DCSCustomControls.LabelDCS
    Friend WithEvents Label4 As DCSCustomControls.LabelDCS
    Friend WithEvents Label5 As DCSCustomControls.LabelDCS
    Friend WithEvents Label6 As DCSCustomControls.LabelDCS
    Friend WithEvents Label7 As DCSCustomControls.LabelDCS
    Friend WithEvents Label8 As DCSCustomControls.LabelDCS
    Friend WithEvents txtcdkeydisplay As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS1 As DCSCustomControls.LabelDCS
    Friend WithEvents btnCancelRegistration As Button

    ''' <summary>
    ''' Field initializers run during construction, after the base Form constructor and before the
    ''' constructor body calls InitializeComponent, so each form instance creates its own three
    ''' sqlControl objects rather than sharing them.
    ''' </summary>
    Private rs As New sqlControl
    Private Cn As New sqlControl
    Private cnWeb As New sqlControl

    ''' <summary>
    ''' Any code added here should follow InitializeComponent, because the controls it would touch
    ''' do not exist before that call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block guarantees that the base class is disposed even if disposing the
        ' component container throws.
        Try
            ' disposing is False when Dispose is reached from the finalizer, where other managed
            ' objects must not be touched. The Nothing check covers a container that was never
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form disposal then releases the window handle and the child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
