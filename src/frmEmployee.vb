' A partial Windows Forms class that declares the controls and form-level state for a tabbed
' editor. The editor has four tab pages holding text boxes, date pickers, combo boxes, toggle
' switches, a picture box and buttons. The controls are laid out by custom table-layout panels. A
' Boolean mode flag and an image path string sit beside the controls. Every control is a Friend
' WithEvents field, so any handler attached through a Handles clause follows the field if it is
' reassigned.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmployee
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable from any code in the same assembly, not only this form;
    ''' WithEvents lets handler methods bind with Handles clauses instead of AddHandler calls.
    ''' </summary>
    Friend WithEvents tblMain As DCSCustomControls.TableLayoutPanelDCS
    ''' <summary>
    ''' Its four tab pages are declared as separate fields (general, official, pay terms, personal),
    ''' so code can select or hide a page through its field without indexing the tab collection.
    ''' </summary>
    Friend WithEvents tbcEmployee As System.Windows.Forms.TabControl
    Friend WithEvents tbpGeneral As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanelDCS1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents txtName As DCSCustomControls.TextBoxDCS
    Friend WithEvents tbpofficial As System.Windows.Forms.TabPage
    Friend WithEvents tbpPayterms As System.Windows.Forms.TabPage
    Friend WithEvents tbpPersonal As System.Windows.Forms.TabPage
    Friend WithEvents txtDesignation As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtAddress As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtEmpCode As DCSCustomControls.TextBoxDCS
    ''' <summary>
    ''' Several settings on the form are toggle switches from the JCS library rather than check
    ''' boxes, so code reading them must use that control's own API.
    ''' </summary>
    Friend WithEvents tgsStaffLedger As JCS.ToggleSwitch
    Friend WithEvents tgsSalesMan As JCS.ToggleSwitch
    Friend WithEvents txtPhone As DCSCustomControls.TextBoxDCS
    Friend WithEvents cmbEmployeeeCategory As DCSCustomControls.ComboBoxDCS
    Friend WithEvents TableLayoutPanelDCS2 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents txtInsuranceCompany As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtGSLIAccNo As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtGpfAccNo As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtPensionAccNo As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtInsurancePolicyNo As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtInsurancemonthlypremium As DCSCustomControls.TextBoxDCS
    ''' <summary>
    ''' The date pickers are custom DCS controls, so how they handle an unset or empty date depends
    ''' on that control rather than the standard picker.
    ''' </summary>
    Friend WithEvents dtpDateOfPromtotion As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents dtpDateofRetirement As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents txtGroupInsSchedNo As DCSCustomControls.TextBoxDCS
    Friend WithEvents TableLayoutPanelDCS3 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents txtSortID As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtPermissibleHolidays As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSalaryPerMonth As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtIncentives As DCSCustomControls.TextBoxDCS
    Friend WithEvents cmbEmployeeLedger As DCSCustomControls.ComboBoxDCS
    Friend WithEvents txtTargetAmountForIncentive As DCSCustomControls.TextBoxDCS
    Friend WithEvents TableLayoutPanelDCS4 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tgsMaritalStatus As JCS.ToggleSwitch
    Friend WithEvents txtSpouseName As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtFathersName As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtNominee As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtNoOfFamilyMembers As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtQualification As DCSCustomControls.TextBoxDCS
    Friend WithEvents tgsSpouseEmployed As JCS.ToggleSwitch
    Friend WithEvents tgsOwnerOfResidence As JCS.ToggleSwitch
    Friend WithEvents txtBloodGroup As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtDrivingLicenceNumber As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtBankAccNo As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtPanNo As DCSCustomControls.TextBoxDCS
    Friend WithEvents dtpDrivingLicenceNo As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents dtpPassportExpiry As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents txtPassportNumber As DCSCustomControls.TextBoxDCS
    Friend WithEvents TableLayoutPanelDCS5 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tgsDeactivate As JCS.ToggleSwitch
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents dtpInsDateofMaturity As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents dtpDOB As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents dtpDOI As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents dtpDOJ As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents txtEnrollment As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtpwd As DCSCustomControls.TextBoxDCS
    ''' <summary>
    ''' The picture box is declared next to the browse and delete-photo buttons below; together
    ''' these three fields are the form's only image-related controls.
    ''' </summary>
    Friend WithEvents pbEmployee As System.Windows.Forms.PictureBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents btnDeletePhoto As System.Windows.Forms.Button
    Friend WithEvents txtCommissionAmt As DCSCustomControls.TextBoxDCS

    ''' <summary>
    ''' As a class-level Boolean it starts False on every new form instance, so the form is not in
    ''' edit mode until code sets this flag.
    ''' </summary>
    Private MblnEditMode As Boolean
    Dim cn As New sqlControl
    Dim rs As New sqlControl
    ''' <summary>
    ''' A String field starts as Nothing, so any code reading it before a path has been assigned
    ''' must allow for Nothing rather than an empty string.
    ''' </summary>
    Dim imagepath As String

End Class
