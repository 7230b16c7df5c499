' Declares the controls and components of a Windows Forms settings window, along with a few
' private fields for the form's own logic. The controls are five TabPage fields under one
' TabControl, laid out in table layout panels and filled with label, combo box, text box, button
' and toggle-switch fields. Non-visual parts are two SerialPort fields and a Windows Forms Timer.
' Every control and component is declared Friend WithEvents and starts as Nothing, so handlers
' that touch a control can run only after an instance has been assigned to its field.
Imports System.IO.Ports
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDeviceIntegration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the conventional IContainer for non-visual components so they can be disposed together
    ''' with the form; it stays Nothing until something assigns it, so disposal code has to test it
    ''' before calling Dispose.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents fields, any method with a Handles clause on them is rewired
    ''' automatically when the field is reassigned, and assigning Nothing detaches it without
    ''' raising an error.
    ''' </summary>
    Friend WithEvents tbccontrol As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The table layout panels decide where each label and input sits by row and column, so adding
    ''' a field to a tab means adding a row to the matching panel rather than setting absolute
    ''' positions.
    ''' </summary>
    Friend WithEvents TableLayoutPanelDCS1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents lblQtyfiledIdentificationValue As DCSCustomControls.LabelDCS
    Friend WithEvents lblweightfeildIdentification As DCSCustomControls.LabelDCS
    Friend WithEvents lblsecondfeildnameandlength As DCSCustomControls.LabelDCS
    Friend WithEvents lblthirdfeildnameandlenth As DCSCustomControls.LabelDCS
    Friend WithEvents lblfourthfieldnameandlength As DCSCustomControls.LabelDCS
    ''' <summary>
    ''' Each field-name combo box here is paired with the length text box declared further down
    ''' (second, third and fourth), so logic reading a field definition should read the name and its
    ''' length together.
    ''' </summary>
    Friend WithEvents cmbSecondfeildnameandlength As DCSCustomControls.ComboBoxDCS
    Friend WithEvents LabelDCS7 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS8 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS9 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS10 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS11 As DCSCustomControls.LabelDCS
    Friend WithEvents cmbthirdfeildnameandlenghth As DCSCustomControls.ComboBoxDCS
    Friend WithEvents cmbfourthfeildvalueandlength As DCSCustomControls.ComboBoxDCS
    ''' <summary>
    ''' These three are plain Windows Forms text boxes rather than the custom TextBoxDCS type, so
    ''' any behaviour added by the custom type does not apply to them.
    ''' </summary>
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents lblfieldName As DCSCustomControls.LabelDCS
    Friend WithEvents lblLength As DCSCustomControls.LabelDCS
    Friend WithEvents lblconversionfactor As DCSCustomControls.LabelDCS
    Friend WithEvents lblqueryforcsv As DCSCustomControls.LabelDCS
    Friend WithEvents lblDevicemodelno1 As DCSCustomControls.LabelDCS
    Friend WithEvents txtBDevicemodelNo As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtBarcodeString As DCSCustomControls.TextBoxDCS
    Friend WithEvents BtnSaveWMWBarCode As System.Windows.Forms.Button
    Friend WithEvents btnCloseWMWBarCode As System.Windows.Forms.Button
    ''' <summary>
    ''' The toggle switches come from an external control library; code reading their on/off state
    ''' depends on that library's own checked property, not on a standard CheckBox.
    ''' </summary>
    Friend WithEvents tgsBarcodeScaning As JCS.ToggleSwitch
    Friend WithEvents lblSelectWeighingmachineenable As DCSCustomControls.LabelDCS
    Friend WithEvents lblBitsPerSecond As DCSCustomControls.LabelDCS
    Friend WithEvents lblDataBits As DCSCustomControls.LabelDCS
    Friend WithEvents lblParity As DCSCustomControls.LabelDCS
    Friend WithEvents lblStopBits As DCSCustomControls.LabelDCS
    ''' <summary>
    ''' If these settings are applied to a SerialPort, the values must be parsed into BaudRate as an
    ''' Integer, DataBits in the range 5 to 8, and the Parity and StopBits enumerations. SerialPort
    ''' rejects StopBits.None with ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents cmbBitsPersecond As DCSCustomControls.ComboBoxDCS
    Friend WithEvents cmbdatabits As DCSCustomControls.ComboBoxDCS
    Friend WithEvents cmbparity As DCSCustomControls.ComboBoxDCS
    Friend WithEvents cmbstopbits As DCSCustomControls.ComboBoxDCS
    Friend WithEvents lblFlowControl As System.Windows.Forms.Label
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    ''' <summary>
    ''' A flow-control choice maps onto SerialPort.Handshake. The port and its peer must agree on
    ''' it, or data can stall or be lost even though the port opens without error.
    ''' </summary>
    Friend WithEvents cmbflowcontrol As DCSCustomControls.ComboBoxDCS
    Friend WithEvents tgsWM As JCS.ToggleSwitch
    Friend WithEvents lblPoleBitsPerSecond As DCSCustomControls.LabelDCS
    Friend WithEvents lblPoleDataBits As DCSCustomControls.LabelDCS
    Friend WithEvents lblPoleParity As DCSCustomControls.LabelDCS
    Friend WithEvents lblPoleStopBits As DCSCustomControls.LabelDCS
    ''' <summary>
    ''' These pole combo boxes mirror the serial settings above but are separate controls, so saving
    ''' one group leaves the other group's values unchanged.
    ''' </summary>
    Friend WithEvents cmbPoleBitsPerSecond As DCSCustomControls.ComboBoxDCS
    Friend WithEvents cmbPoleDataBits As DCSCustomControls.ComboBoxDCS
    Friend WithEvents cmbPoleParity As DCSCustomControls.ComboBoxDCS
    Friend WithEvents cmbPoleStopBits As DCSCustomControls.ComboBoxDCS
    Friend WithEvents lblPoleFlowControl As System.Windows.Forms.Label
    Friend WithEvents BtnPoleSave As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents cmbPoleFlowControl As DCSCustomControls.ComboBoxDCS
    Friend WithEvents lblSelectPoledisplay As DCSCustomControls.LabelDCS
    Friend WithEvents tgsPoledisplay As JCS.ToggleSwitch
    Friend WithEvents lblBarcodeScaning As DCSCustomControls.LabelDCS
    ''' <summary>
    ''' Length text boxes hold free text, so any code that uses them as character counts has to
    ''' parse them and reject empty, negative or non-numeric input before slicing a string.
    ''' </summary>
    Friend WithEvents txtSecondFeidlenght As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtthirdfeildlengh As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtfourthfeildlength As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtQtyFieldIdentificationValue As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtWeightfiealdIdentification As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtconversionfactor As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtQuery As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblPort As DCSCustomControls.LabelDCS
    ''' <summary>
    ''' Port names can be filled from SerialPort.GetPortNames. Opening a port that another process
    ''' already holds raises UnauthorizedAccessException, so the chosen name alone does not
    ''' guarantee the port can be used.
    ''' </summary>
    Friend WithEvents cmbPort As DCSCustomControls.ComboBoxDCS
    Friend WithEvents cmbPolePort As DCSCustomControls.ComboBoxDCS
    Friend WithEvents lblPolePort As DCSCustomControls.LabelDCS
    Friend WithEvents MainTable As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents TableLayoutPanel1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents TableLayoutPanel2 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents TableLayoutPanel3 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents TableLayoutPanel4 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents TableLayoutPanel5 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents LabelDCS1 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS2 As DCSCustomControls.LabelDCS
    ''' <summary>
    ''' The sixth field-name combo box and its length box form the same name-plus-length pair as the
    ''' earlier field rows.
    ''' </summary>
    Friend WithEvents cmbSixthfeildvalueandlength As DCSCustomControls.ComboBoxDCS
    Friend WithEvents txtSixthfeildlength As DCSCustomControls.TextBoxDCS
    ''' <summary>
    ''' The fourth tab's table layout panel holds its own set of first, second and third field name
    ''' and length controls. These are distinct from the ones on the other tabs.
    ''' </summary>
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanelDCS2 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents lblInvLength As DCSCustomControls.LabelDCS
    Friend WithEvents lblInvFeildName As DCSCustomControls.LabelDCS
    Friend WithEvents txtInDeviceModelNo As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblInvDeviceModelNo As DCSCustomControls.LabelDCS
    Friend WithEvents lblCheckDigitIdentificationvalue As DCSCustomControls.LabelDCS
    Friend WithEvents lblInvSecondfeildnameandlength As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS15 As DCSCustomControls.LabelDCS
    Friend WithEvents lblInvthirdfieldnameandlenth As DCSCustomControls.LabelDCS
    Friend WithEvents cmbInvThirdFieldname As DCSCustomControls.ComboBoxDCS
    Friend WithEvents cmbInvSecondfeildname As DCSCustomControls.ComboBoxDCS
    Friend WithEvents txtInvThirdFeildlength As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtInvSecondfeildlength As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtcheckdigitidentificationvalue As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtInvString As DCSCustomControls.TextBoxDCS
    Friend WithEvents tgsInvoiceNoScaning As JCS.ToggleSwitch
    Friend WithEvents lblInvoiceScaning As DCSCustomControls.LabelDCS
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanelDCS3 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents BtnSaveInv As System.Windows.Forms.Button
    Friend WithEvents btncloseInvNo As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanelDCS4 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents LabelDCS3 As DCSCustomControls.LabelDCS
    Friend WithEvents TextBoxDCS1 As DCSCustomControls.TextBoxDCS
    ''' <summary>
    ''' Controls suffixed QR repeat the earlier field layout as separate instances, so a change to
    ''' one set of identification, conversion-factor or field controls has to be mirrored in the
    ''' other set by hand.
    ''' </summary>
    Friend WithEvents txtQtyFieldIdentificationValueQR As DCSCustomControls.TextBoxDCS
    Friend WithEvents LabelDCS4 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS5 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS6 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS12 As DCSCustomControls.LabelDCS
    Friend WithEvents cmbSecondfeildnameandlengthQR As DCSCustomControls.ComboBoxDCS
    Friend WithEvents LabelDCS13 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS14 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS16 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS17 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS18 As DCSCustomControls.LabelDCS
    Friend WithEvents txtWeightfiealdIdentificationQR As DCSCustomControls.TextBoxDCS
    Friend WithEvents cmbthirdfeildnameandlenghthQR As DCSCustomControls.ComboBoxDCS
    Friend WithEvents cmbfourthfeildvalueandlengthQR As DCSCustomControls.ComboBoxDCS
    Friend WithEvents txtSecondFeidlenghtQR As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtthirdfeildlenghQR As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtfourthfeildlengthQR As DCSCustomControls.TextBoxDCS
    Friend WithEvents LabelDCS19 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS20 As DCSCustomControls.LabelDCS
    Friend WithEvents txtconversionfactorQR As DCSCustomControls.TextBoxDCS
    Friend WithEvents LabelDCS21 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS22 As DCSCustomControls.LabelDCS
    Friend WithEvents txtDeviceModelNoQR As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtQRcodeString As DCSCustomControls.TextBoxDCS
    Friend WithEvents tgsQRCODEScaning As JCS.ToggleSwitch
    Friend WithEvents LabelDCS23 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS24 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS25 As DCSCustomControls.LabelDCS
    Friend WithEvents cmbSixthfeildvalueandlengthQR As DCSCustomControls.ComboBoxDCS
    Friend WithEvents txtSixthfeildlengthQR As DCSCustomControls.TextBoxDCS
    Friend WithEvents TableLayoutPanelDCS5 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents BtnSaveQRCode As System.Windows.Forms.Button
    Friend WithEvents btnCloseQRCode As System.Windows.Forms.Button
    Friend WithEvents txtQRCodeCheckDigit As DCSCustomControls.TextBoxDCS
    Friend WithEvents LabelDCS26 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS27 As DCSCustomControls.LabelDCS
    ''' <summary>
    ''' A test button for the pole display writes through a serial port. Writing before the port is
    ''' opened throws InvalidOperationException, and a port opened here stays open until it is
    ''' closed or disposed.
    ''' </summary>
    Friend WithEvents btntestpoledisplay As System.Windows.Forms.Button
    ''' <summary>
    ''' SerialPort raises DataReceived on a secondary thread, not the UI thread, so a handler must
    ''' not update controls such as txtReceived directly; it has to marshal through Invoke or
    ''' BeginInvoke.
    ''' </summary>
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents LabelDCS28 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS29 As DCSCustomControls.LabelDCS
    ''' <summary>
    ''' The character-width and display-lines boxes are free text too, so a width or line count
    ''' taken from them must be parsed and checked for zero or negative values before text is padded
    ''' or split.
    ''' </summary>
    Friend WithEvents TxtCharacterWidth As DCSCustomControls.TextBoxDCS
    Friend WithEvents TxtTestMessage As DCSCustomControls.TextBoxDCS
    Friend WithEvents btnTestWeighingMachine As System.Windows.Forms.Button
    Friend WithEvents SerialPort2 As System.IO.Ports.SerialPort
    Friend WithEvents txtReceived As DCSCustomControls.TextBoxDCS
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread through the message loop. Its handler may
    ''' touch controls directly, but ticks are delayed while the UI thread is busy, and the Interval
    ''' must be positive before Enabled is set.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanelDCS6 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents LabelDCS32 As DCSCustomControls.LabelDCS
    ''' <summary>
    ''' The computer list box and the split container share one tab, with the list in one panel and
    ''' the settings in the other.
    ''' </summary>
    Friend WithEvents lstComputerName As DCSCustomControls.ListBoxDCS
    Friend WithEvents lblComputer As DCSCustomControls.LabelDCS
    Friend WithEvents Label1 As Label
    Friend WithEvents txtPoleDisplayLines As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtInvFirstfeildlength As DCSCustomControls.TextBoxDCS
    Friend WithEvents cmbInvFirstfeildname As DCSCustomControls.ComboBoxDCS
    Friend WithEvents lblInvFirstFeildnameandlength As DCSCustomControls.LabelDCS
    Friend WithEvents lblSampleFormat As DCSCustomControls.LabelDCS

    Dim rs As New sqlControl
    ''' <summary>
    ''' A class-level Dim is Private to the form. This String stays Nothing until code assigns it.
    ''' </summary>
    Dim TypeOfMachine As String
    ''' <summary>
    ''' Integer fields start at 0, so code that reads this ID before loading it sees 0 rather than
    ''' an error.
    ''' </summary>
    Dim VchTyeId As Integer
    ''' <summary>
    ''' Like the field above, this starts at 0 until assigned, so 0 cannot be told apart from a
    ''' stored value of 0 without extra checks.
    ''' </summary>
    Dim TerminalConfigID As Integer
    ''' <summary>
    ''' This starts as Nothing until it is assigned, so string methods called on it before then
    ''' throw NullReferenceException.
    ''' </summary>
    Dim StrComputerName As String
    ''' <summary>
    ''' Queue(Of String) is not thread-safe, so access from a serial event thread and the UI thread
    ''' must be synchronized. Dequeue on an empty queue throws InvalidOperationException, so check
    ''' Count first.
    ''' </summary>
    Dim Q As New Queue(Of String)

End Class
