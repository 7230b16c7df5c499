' Loads one employee record into the form, resets the form for a new entry, and hides the input
' fields that a stored settings string leaves out. On load the form applies its window colours,
' fills the category list, locks the ledger list, hides fields through loadgeneralsettings, and
' then applies the language. Loadwindow is the public entry point: given the edit flag and an
' employee id, it either reads tblEmployee through the shared rs recordset or calls ClearControl.
' Key presses reach the save handler and unlock the ledger list. Failures are shown in message
' boxes and are not passed to the caller.
Imports System.Data.sqlclient
Partial Public Class frmEmployee
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Provides keyboard shortcuts: F5 runs the same code as the save button, and Insert unlocks
    ''' the ledger list, which Load and ClearControl leave disabled.
    ''' </summary>
    Private Sub frmEmployee_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try

            ' The form is passed as sender and the KeyEventArgs as the event args, so the save
            ' handler cannot tell this call apart from a click by its sender type alone.
            If e.KeyCode = Keys.F5 Then btnSave_Click(Me, e)
            ' Insert only enables the list and does not load any ledgers into it. In new mode the
            ' list therefore offers whatever items it already holds.
            If e.KeyCode = Keys.Insert Then cmbEmployeeLedger.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the GeneralSettings text of the tblVchType row with VchTypeId 503. For each known key
    ''' missing from that text, it hides the matching label and input. It only ever hides controls,
    ''' so a field whose key is present keeps its designer visibility.
    ''' </summary>
    Private Sub loadgeneralsettings()
        Try
            ' If no row is found, the recordset is at eof and nothing is hidden.
            rs.Open("select GeneralSettings from tblVchType where VchTypeId=503")
            If Not rs.eof Then
                Dim strtemp As String = rs("generalSettings")
                ' An empty settings string skips every check, so every field stays visible. Only a
                ' non-empty string that lacks a key hides that key's field.
                If strtemp <> "" Then
                    ''Show Address
                    If InStr(strtemp, "blnShowAddress") <= 0 Then
                        lblAddress.Visible = False
                        txtAddress.Visible = False
                    End If
                    'blnShowDesignation
                    If InStr(strtemp, "blnShowDesignation") <= 0 Then
                        lblDesignation.Visible = False
                        txtDesignation.Visible = False
                    End If
                    If InStr(strtemp, "blnShowPhone") <= 0 Then
                        lblPhoneNumber.Visible = False
                        txtPhone.Visible = False
                    End If
                    If InStr(strtemp, "blnShowPassword") <= 0 Then
                        lblPassword.Visible = False
                        txtpwd.Visible = False
                    End If
                    If InStr(strtemp, "blnShowEnrollNo") <= 0 Then
                        lblEnrollNo.Visible = False
                        txtEnrollment.Visible = False
                    End If
                    If InStr(strtemp, "blnShowCategory") <= 0 Then
                        lblCategory.Visible = False
                        cmbEmployeeeCategory.Visible = False
                    End If
                    If InStr(strtemp, "blnShowStaffLedger") <= 0 Then
                        lblCreateStaffLedger.Visible = False
                        tgsStaffLedger.Visible = False
                    End If
                    If InStr(strtemp, "blnShowPensionAc") <= 0 Then
                        lblPensionAccNo.Visible = False
                        txtPensionAccNo.Visible = False
                    End If
                    If InStr(strtemp, "blnShowInsuranceCompany") <= 0 Then
                        lblInsuranceCompany.Visible = False
                        txtInsuranceCompany.Visible = False
                    End If
                    If InStr(strtemp, "blnShowInsurancePolicyNo") <= 0 Then
                        lblInsurancePolicyNo.Visible = False
                        txtInsurancePolicyNo.Visible = False
                    End If
                    If InStr(strtemp, "blnShowInsuranceMonthlyAmount") <= 0 Then
                        lblInsMonthlyPremium.Visible = False
                        txtInsurancemonthlypremium.Visible = False
                    End If
                    If InStr(strtemp, "blnShowGroupInsuranceScheduleNo") <= 0 Then
                        lblGroupInsSchedNo.Visible = False
                        txtGroupInsSchedNo.Visible = False
                    End If
                    If InStr(strtemp, "blnShowGPFAcNo") <= 0 Then
                        lblGPFAccNo.Visible = False
                        txtGpfAccNo.Visible = False
                    End If
                    If InStr(strtemp, "blnShowGSLIAccNo") <= 0 Then
                        lblGSLIAccNo.Visible = False
                        txtGSLIAccNo.Visible = False
                    End If
                    If InStr(strtemp, "blnShowDateofJoin") <= 0 Then
                        lblDateOfJoin.Visible = False
                        dtpDOJ.Visible = False
                    End If
                    If InStr(strtemp, "blnShowDateofBirth") <= 0 Then
                        lblDOB.Visible = False
                        dtpDOB.Visible = False
                    End If
                    If InStr(strtemp, "blnShowInsuranceMaturity") <= 0 Then
                        lblInsuranceDateOfMaturity.Visible = False
                        dtpInsDateofMaturity.Visible = False
                    End If
                    If InStr(strtemp, "blnShowDateofPromotion") <= 0 Then
                        lblDateofPromotion.Visible = False
                        dtpDateOfPromtotion.Visible = False
                    End If
                    If InStr(strtemp, "blnShowDateofIncrement") <= 0 Then
                        lblDateOFINcriment.Visible = False
                        dtpDOI.Visible = False
                    End If
                    If InStr(strtemp, "blnShowDateofRetirement") <= 0 Then
                        lblDateofRetirement.Visible = False
                        dtpDateofRetirement.Visible = False
                    End If
                    If InStr(strtemp, "blnShowSalaryPerMonth") <= 0 Then
                        lblSalaryPerMonth.Visible = False
                        txtSalaryPerMonth.Visible = False
                    End If
                    If InStr(strtemp, "blnShowPermisibleHolidays") <= 0 Then
                        lblPermissibleHolyday.Visible = False
                        txtPermissibleHolidays.Visible = False
                    End If
                    If InStr(strtemp, "blnShowSortID") <= 0 Then
                        lblSortID.Visible = False
                        txtSortID.Visible = False
                    End If
                    If InStr(strtemp, "blnShowEmployeeLedger") <= 0 Then
                        lblEmployeeLedger.Visible = False
                        cmbEmployeeLedger.Visible = False
                    End If
                    If InStr(strtemp, "blnShowTargetAmount") <= 0 Then
                        lblTargetAmountForIncentive.Visible = False
                        txtTargetAmountForIncentive.Visible = False
                    End If
                    If InStr(strtemp, "blnShowIncentivePercentage") <= 0 Then
                        lblIncentive.Visible = False
                        txtIncentives.Visible = False
                    End If
                    If InStr(strtemp, "blnShowCommisionPercentage") <= 0 Then
                        lblCommission.Visible = False
                        txtCommision.Visible = False
                    End If
                    If InStr(strtemp, "blnShowcommisionAmount") <= 0 Then
                        lblCommisionAmount.Visible = False
                        txtCommissionAmt.Visible = False
                    End If
                    If InStr(strtemp, "blnShowQualification") <= 0 Then
                        lblQualification.Visible = False
                        txtQualification.Visible = False
                    End If
                    If InStr(strtemp, "blnShowNOofFamilyMembers") <= 0 Then
                        lblNoOFFamilyMembers.Visible = False
                        txtNoOfFamilyMembers.Visible = False
                    End If
                    If InStr(strtemp, "blnShowFather") <= 0 Then
                        lblFathersName.Visible = False
                        txtFathersName.Visible = False
                    End If
                    If InStr(strtemp, "blnShowBloodGroup") <= 0 Then
                        lblBloddGroup.Visible = False
                        txtBloodGroup.Visible = False
                    End If
                    If InStr(strtemp, "blnShowPanCard") <= 0 Then
                        lblPanNo.Visible = False
                        txtPanNo.Visible = False
                    End If
                    If InStr(strtemp, "blnShowDrivingLicenceNo") <= 0 Then
                        lblDrivingLicenceNumber.Visible = False
                        txtDrivingLicenceNumber.Visible = False
                    End If
                    If InStr(strtemp, "blnShowDrivingLicenceNo") <= 0 Then
                        lblDrivingLicenceNumber.Visible = False
                        txtDrivingLicenceNumber.Visible = False
                    End If
                    If InStr(strtemp, "blnShowPassportNo") <= 0 Then
                        lblPassportNo.Visible = False
                        txtPassportNumber.Visible = False
                    End If
                    If InStr(strtemp, "blnShowmaritalStatus") <= 0 Then
                        lblMaritalstatus.Visible = False
                        tgsMaritalStatus.Visible = False
                    End If
                    If InStr(strtemp, "blnShowSex") <= 0 Then
                        lblSex.Visible = False
                        cmbgender.Visible = False
                    End If
                    If InStr(strtemp, "blnShowNominee") <= 0 Then
                        lblNominee.Visible = False
                        txtNominee.Visible = False
                    End If
                    If InStr(strtemp, "blnShowSpouse") <= 0 Then
                        lblSpouse.Visible = False
                        txtSpouseName.Visible = False
                    End If
                    If InStr(strtemp, "blnShowSpouseEmployed") <= 0 Then
                        lblSpouseEmployed.Visible = False
                        tgsSpouseEmployed.Visible = False
                    End If
                    If InStr(strtemp, "blnShowOwnerofResidence") <= 0 Then
                        lblOwnerOfResidence.Visible = False
                        tgsOwnerOfResidence.Visible = False
                    End If
                    If InStr(strtemp, "blnShowBankAccNo") <= 0 Then
                        lblBankAccNo.Visible = False
                        txtBankAccNo.Visible = False
                    End If
                    If InStr(strtemp, "blnShowDrivinglicenceExp") <= 0 Then
                        lblDrivingLicenceExpiry.Visible = False
                        dtpDrivingLicenceNo.Visible = False
                    End If
                    If InStr(strtemp, "blnShowPassportExpiry") <= 0 Then
                        lblPassportExpiry.Visible = False
                        dtpPassportExpiry.Visible = False
                    End If
                    ' The image key governs three controls: the picture box and both photo buttons
                    ' are hidden together, so no photo can be browsed for or removed.
                    If InStr(strtemp, "blnShowImage") <= 0 Then
                        pbEmployee.Visible = False
                        btnBrowse.Visible = False
                        btnDeletePhoto.Visible = False
                    End If
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Runs in a fixed order. The category list is filled before settings or language are applied.
    ''' A failure in any earlier step jumps to the outer handler and skips everything after it,
    ''' including the field hiding.
    ''' </summary>
    Private Sub frmEmployee_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim winStyleColor As New WindowStyles
            winStyleColor.changewindowColor(Me)
            ' Fills the category list from tblPayCategories, ordered by name. ClearControl later
            ' selects the first entry only if this query returned rows.
            loadcontrol(cmbEmployeeeCategory, "select CategoryID,Category from tblPayCategories order by Category ", False, False, False, False)
            cmbEmployeeLedger.FocusBackColor = Color.Transparent
            ' The ledger list starts disabled. It is enabled only by the Insert key or by
            ' Loadwindow when the record already has a ledger.
            cmbEmployeeLedger.Enabled = False
            Dim mylang As New mylanguage
            loadgeneralsettings()
            ' The inner handler reports a language failure with a plain message box without
            ' reaching the outer handler. By this point the field hiding has already run.
            Try


                mylang.SetLanguageinForm(Me)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Stores the edit flag in MblnEditMode before loading anything, so the flag is set even if the
    ''' load below fails. In edit mode, an id with no matching row leaves every control with its
    ''' previous value. In new mode, ClearControl resets the form.
    ''' </summary>
    Sub Loadwindow(ByRef blnEditMode As Boolean, Optional ByVal RefId As Integer = 0)
        MblnEditMode = blnEditMode
        Try
            If MblnEditMode Then
                ' RefId is an Integer joined into the SQL, so only digits and an optional minus
                ' sign can appear in the text.
                rs.Open("select * from tblEmployee where EmpID =" & RefId)
                If Not rs.eof Then
                    ' Selects the first ledger item before the ledger list may be reloaded below.
                    ' The selection is replaced when the record has a ledger.
                    cmbEmployeeLedger.SelectedIndex = 0
                    ' txtName.Tag holds the employee id; ClearControl sets it to 0 for a new
                    ' record. The image lookup further down reads this value, so it must be set
                    ' first.
                    txtName.Tag = rs.fields("EmpID")
                    cmbEmployeeeCategory.SelectItem(rs("CategoryID"))
                    txtName.Text = rs.fields("Name")
                    txtAddress.Text = rs.fields("Address")

                    txtBankAccNo.Text = rs.fields("BankAccNo")
                    txtBloodGroup.Text = rs.fields("BloodGroup")
                    txtCommision.Text = rs.fields("Commission")
                    txtCommissionAmt.Text = rs.fields("CommissionAmt")
                    txtDesignation.Text = rs.fields("Designation")
                    txtDrivingLicenceNumber.Text = rs.fields("DrivingLicenceNo")
                    txtEmpCode.Text = rs.fields("EmpCode")
                    txtEnrollment.Text = rs.fields("EnrollNo")
                    txtFathersName.Text = rs.fields("NameOfFather")
                    txtGpfAccNo.Text = rs.fields("GPFAccNo")
                    txtGroupInsSchedNo.Text = rs.fields("GISAccNo")
                    txtGSLIAccNo.Text = rs.fields("GSLIAccNo")
                    txtIncentives.Text = rs.fields("IncentivePer")
                    txtInsuranceCompany.Text = rs.fields("InsCompany")
                    txtInsurancemonthlypremium.Text = rs.fields("LICMonthlyPremium")
                    txtInsurancePolicyNo.Text = rs.fields("LICPolicyNo")
                    txtNominee.Text = rs.fields("NameOFNominee")
                    txtNoOfFamilyMembers.Text = rs.fields("NoOfFamilyMembers")
                    txtPanNo.Text = rs.fields("PANNo")
                    txtPassportNumber.Text = rs.fields("PassportNo")
                    txtPensionAccNo.Text = rs.fields("PensionAccNo")
                    txtPermissibleHolidays.Text = rs.fields("Holidays")
                    txtPhone.Text = rs.fields("PhNo")
                    txtpwd.Text = rs.fields("PWD")
                    txtQualification.Text = rs.fields("Qualification")
                    txtSalaryPerMonth.Text = rs("salarypermonth")
                    txtSortID.Text = rs.fields("SortOrder")
                    txtSpouseName.Text = rs.fields("Spouse")
                    txtTargetAmountForIncentive.Text = rs.fields("TargetAmount")
                    ' The ledger list is loaded only for a non-empty, non-zero LID. Ledgers are
                    ' taken from account group 20, and a "<No Ledger>" entry with value 0 is
                    ' added. For example, LID 57 loads the list, selects ledger 57 and enables the
                    ' list, while LID 0 leaves the list disabled with its earlier items.
                    If rs("LID").ToString <> "" And rs("LID").ToString <> "0" Then
                        loadcontrol(cmbEmployeeLedger, "select LID,LName from tblLedger where AccountgroupID in (20) order by Lname", False, False, False, False)
                        cmbEmployeeLedger.AddItem("<No Ledger>", 0, "0", 0)
                        cmbEmployeeLedger.SelectItem(rs("LID"))
                        cmbEmployeeLedger.Enabled = True
                    End If
                    cmbEmployeeLedger.Tag = rs("LID")
                    ' The Tag holds the raw stored LID. Like the ledger list above, an empty or "0"
                    ' LID (no ledger) leaves the staff ledger toggle off.
                    If cmbEmployeeLedger.Tag.ToString <> "" And cmbEmployeeLedger.Tag.ToString <> "0" Then tgsStaffLedger.Checked = True

                    ' Only an exact "Married" turns the toggle on. Any other value leaves the
                    ' toggle as it was.
                    If rs("MaritialStatus") = "Married" Then tgsMaritalStatus.Checked = True
                    ' IIf turns the stored value into a Boolean for the toggle. The stored value
                    ' must convert to Boolean, or the conversion throws and the catch skips the
                    ' rest of the load.
                    tgsOwnerOfResidence.Checked = IIf(rs.fields("OwnerOfResidence"), True, False)
                    tgsSalesMan.Checked = IIf(rs.fields("blnSalesStaff"), True, False)
                    ' An empty Sex value leaves the gender selection unchanged.
                    If rs("Sex") <> "" Then cmbgender.SelectedItem = rs("Sex")
                    tgsSpouseEmployed.Checked = IIf(rs.fields("SpouseEmployed"), True, False)
                    ' Active = 1 checks tgsDeactivate. ClearControl also checks it for a new
                    ' record, so a new employee starts in the same state as Active = 1; for
                    ' example, Active = 0 unchecks it.
                    tgsDeactivate.Checked = IIf(rs("Active") = 1, True, False)

                    ' The image is looked up by employee id, employee code and the "Employee"
                    ' category into pbEmployee. It depends on txtName.Tag and txtEmpCode being
                    ' filled above.
                    ImageSave.RetriveBinaryImage(txtName.Tag, txtEmpCode.Text, "Employee", pbEmployee)
                    ' Dates are assigned last. A value the picker or the conversion rejects
                    ' throws, the message is shown, and the remaining date pickers keep their
                    ' previous values while the fields above are already filled.
                    dtpDateOfPromtotion.Value = rs("DateOfPromotion")
                    dtpDateofRetirement.Value = rs("DateOfRetirement")
                    dtpDOB.Value = rs("DOB")
                    dtpDOI.Value = rs("DOI")
                    dtpDOJ.Value = rs("DOJ")
                    dtpDrivingLicenceNo.Value = rs("DrivingLicenceExpiry")
                    dtpPassportExpiry.Value = rs("PassportExpiry")
                    dtpInsDateofMaturity.Value = rs("LICDateOfMaturity")


                End If
            Else
                ClearControl()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Resets every field for a new employee. The Tag of 0 marks that no existing record is loaded.
    ''' After the reset, the method checks for an active counter work session and closes the form if
    ''' there is none.
    ''' </summary>
    Private Sub ClearControl()
        Try
            txtName.Tag = 0
            txtName.Text = ""

            txtAddress.Text = ""

            txtBankAccNo.Text = ""
            txtBloodGroup.Text = ""
            txtCommision.Text = ""
            txtCommissionAmt.Text = ""
            txtDesignation.Text = ""
            txtDrivingLicenceNumber.Text = ""
            txtEmpCode.Text = ""
            txtEnrollment.Text = ""
            txtFathersName.Text = ""
            txtGpfAccNo.Text = ""
            txtGroupInsSchedNo.Text = ""
            txtGSLIAccNo.Text = ""
            txtIncentives.Text = ""
            txtInsuranceCompany.Text = ""
            txtInsurancemonthlypremium.Text = ""
            txtInsurancePolicyNo.Text = ""
            txtNominee.Text = ""
            txtNoOfFamilyMembers.Text = ""
            ' Clearing the same box twice has the same effect as clearing it once.
            txtNoOfFamilyMembers.Text = ""
            txtPanNo.Text = ""
            txtPassportNumber.Text = ""
            txtPensionAccNo.Text = ""
            txtPermissibleHolidays.Text = ""
            txtPhone.Text = ""
            txtpwd.Text = ""
            txtQualification.Text = ""
            txtSalaryPerMonth.Text = ""
            txtSortID.Text = ""
            txtSpouseName.Text = ""
            txtTargetAmountForIncentive.Text = ""
            ' Checked matches the Active = 1 mapping that Loadwindow uses, so a new record starts
            ' in the same state as a stored active one.
            tgsDeactivate.Checked = True
            tgsMaritalStatus.Checked = False
            tgsOwnerOfResidence.Checked = False
            tgsSalesMan.Checked = False
            cmbgender.SelectedIndex = 0

            ' The blank photo is the built-in man image, so the picture box is never left empty
            ' for a new record.
            pbEmployee.Image = My.Resources.man
            tgsSpouseEmployed.Checked = False
            tgsStaffLedger.Checked = False
            ' The category index is set only when the category query returned rows. The ledger
            ' list below is set without such a check.
            If cmbEmployeeeCategory.Items.Count > 0 Then cmbEmployeeeCategory.SelectedIndex = 0
            cmbEmployeeLedger.SelectedIndex = 0
            cmbEmployeeLedger.Enabled = False
            ' When assignCounterstatus returns False, the user gets a notification and the form
            ' closes instead of waiting for an entry.
            If assignCounterstatus() = False Then
                NotifyIcon("Counter", "PLEase start a work session in Counter ", 5000)
                Me.Close()
            End If
            txtName.Focus()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only if it is attached elsewhere. It asks before closing
    ''' only when a name has been typed.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Trim makes a name of only spaces count as blank, so the form closes without asking.
            If Trim(txtName.Text.ToString) <> "" Then
                If MsgBox("You Are About To Close The Window.Are You Sure?", MsgBoxStyle.Question + vbYesNo) = MsgBoxResult.Yes Then
                    Me.Close()
                End If
            Else
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
End Class
