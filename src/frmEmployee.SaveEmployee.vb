' Saves the employee window as an employee row, inserting when MblnEditMode is False and updating
' otherwise. The handler first checks permission, the name, the default-employee guard and, when
' adding, a duplicate code. It then builds one SQL statement by concatenating control values,
' along with an optional ledger insert, and stores the photo through ImageSave unless it is the
' built-in placeholder. A statement that affects no rows raises an error. After a successful add
' the window is reloaded for the next entry, and after an edit it closes. IsDefaultEmployeeImage
' tells the placeholder picture apart from a real one.
Imports System.Data.SqlClient

Partial Public Class frmEmployee
    Inherits System.Windows.Forms.Form

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The activity being checked depends on the mode: UpdateEntry when editing and new_Entry
        ' when adding. A refusal leaves before the Try, so nothing else runs.
        If Not CheckUserPermission(IIf(MblnEditMode, UserActivity.UpdateEntry, UserActivity.new_Entry), "Employee", False, "") Then Exit Sub
        Try
            Dim StrSQL As String
            Dim intEmpID, LedgerID As Integer
            Dim StrLedgerSQL As String
            Dim MstrEmployeeCode As String
            Dim MStrMarital_Status As String
            Dim MStrSex As String
            'validation code here
            If Trim(txtName.Text.ToString()) = "" Then
                MessageBox.Show("Please Enter EmployeeName")
                txtName.Focus()
                Exit Sub
            End If

            StrLedgerSQL = ""

            ' The lookup runs in both modes, but only the add branch uses it. There, a non-empty
            ' result means another row already has this code. Doubling single quotes keeps a code
            ' containing a quote inside its SQL literal.
            MstrEmployeeCode = GetTableValue("tblEmployee", "EmpID", " where EmpCode='" & Replace(txtEmpCode.Text.ToString(), "'", "''") & "'")

            ' The stored marital status is the toggle's caption text, so changing OnText or
            ' OffText changes what is written to the table.
            If tgsMaritalStatus.Checked = True Then
                MStrMarital_Status = tgsMaritalStatus.OnText.ToString()
            Else
                MStrMarital_Status = tgsMaritalStatus.OffText.ToString()
            End If

            ' With no gender chosen, MStrSex stays Nothing, which concatenates as an empty string,
            ' so Sex is written as ''.
            If cmbgender.Text <> "" Then
                MStrSex = cmbgender.SelectedItem.ToString()
            End If

            ' A ledger tag of 1 marks the default employee. This check comes before the mode
            ' branch, so it blocks saving in either mode.
            If Val(cmbEmployeeLedger.Tag) = 1 Then
                MsgBox("You Can't Edit Default Employee")
                Exit Sub
            End If

            If Not MblnEditMode Then
                ' The value returned becomes both the new EmpID and the key the photo is saved
                ' under.
                intEmpID = GetMaxID("tblEmployee", "EmpID", "")
                ' LedgerID is taken only when a staff ledger is wanted. Otherwise it stays 0, and
                ' 0 is written to the employee's LID.
                If tgsStaffLedger.Checked = True Then
                    LedgerID = GetMaxID("tblLedger", "LID", "")
                End If
                If MstrEmployeeCode <> "" Then
                    MessageBox.Show("Employee Code Already Exists")
                    txtEmpCode.Focus()
                    Exit Sub
                Else
                    ' The wait cursor is set only on the add path. The success and catch paths
                    ' both reset it.
                    Me.Cursor = Cursors.WaitCursor
                    ' Text fields are embedded with single quotes doubled, so it's becomes it''s
                    ' inside the literal. Numeric fields go through Val, which reads the leading
                    ' number and gives 0 for text it cannot parse: Val("12.5x") is 12.5 and
                    ' Val("") is 0. Dates are written as day/month-name/year text. The column list
                    ' and the value list must stay in the same order, because they are matched by
                    ' position only.
                    StrSQL = "Insert Into tblEmployee(EmpID,Name,Address,NameOfFather,PhNo,MaritialStatus,NoOfFamilyMembers,NameOFNominee," & _
                        "Spouse,SpouseEmployed,OwnerOfResidence,PANNo,BloodGroup,Designation,Qualification,Sex,DOB,DOJ,DOI," & _
                        "PensionAccNo,GPFAccNo,GSLIAccNo,LICPolicyNo,LICMonthlyPremium,LICDateofMaturity,CategoryID,DateofPromotion," & _
                        "DateofRetirement,GISAccNo,BankAccNo,Commission,CommissionAmt,blnSalesStaff,PhotoPath,InsCompany,EmpCode," & _
                        "Active,DrivingLicenceNo,DrivingLicenceExpiry,PassportNo,PassportExpiry,TargetAmount,IncentivePer," & _
                        "SortOrder,PWD,EnrollNo,blnStatus,Holidays,salarypermonth,LID,UserID,SystemName,LastUpdateDate,LastUpdateTime) values (" _
                        & intEmpID & ",'" &
                        Replace(txtName.Text.ToString(), "'", "''") & "','" &
                        Replace(txtAddress.Text.ToString(), "'", "''") & "','" &
                        Replace(txtFathersName.Text.ToString(), "'", "''") & "','" &
                        Replace(txtPhone.Text.ToString(), "'", "''") & "','" &
                        MStrMarital_Status & "','" &
                        Replace(txtNoOfFamilyMembers.Text.ToString(), "'", "''") & "','" &
                        Replace(txtNominee.Text.ToString(), "'", "''") & "','" &
                        Replace(txtSpouseName.Text.ToString(), "'", "''") & "'," &
                        IIf(tgsSpouseEmployed.Checked, 1, 0) & "," &
                        IIf(tgsOwnerOfResidence.Checked, 1, 0) & ",'" &
                        Replace(txtPanNo.Text.ToString(), "'", "''") & "','" &
                        Replace(txtBloodGroup.Text.ToString(), "'", "''") & "','" &
                        Replace(txtDesignation.Text.ToString(), "'", "''") & "','" &
                        Replace(txtQualification.Text.ToString(), "'", "''") & "', '" &
                        MStrSex & "','" &
                        Format(dtpDOB.Value, "dd/MMM/yyyy") & "','" &
                        Format(dtpDOJ.Value, "dd/MMM/yyyy") & "','" &
                        Format(dtpDOI.Value, "dd/MMM/yyyy") & "','" &
                        Replace(txtPensionAccNo.Text.ToString(), "'", "''") & "','" &
                        Replace(txtGpfAccNo.Text.ToString(), "'", "''") & "','" &
                        Replace(txtGSLIAccNo.Text.ToString(), "'", "''") & "','" &
                        Replace(txtInsurancePolicyNo.Text.ToString(), "'", "''") & "'," &
                        Val(txtInsurancemonthlypremium.Text.ToString()) & ",'" &
                        Format(dtpInsDateofMaturity.Value, "dd/MMM/yyyy") & "'," &
                        cmbEmployeeeCategory.ItemData(cmbEmployeeeCategory.SelectedIndex) & ",'" &
                        Format(dtpDateOfPromtotion.Value, "dd/MMM/yyyy") & "','" &
                        Format(dtpDateofRetirement.Value, "dd/MMM/yyyy") & "','" &
                        Replace(txtGroupInsSchedNo.Text.ToString(), "'", "''") & "','" &
                        Replace(txtBankAccNo.Text.ToString(), "'", "''") & "'," &
                        Val(txtCommision.Text.ToString()) & "," &
                        Val(txtCommissionAmt.Text.ToString()) & "," &
                        IIf(tgsSalesMan.Checked, 1, 0) & ",'" &
                        Replace(imagepath & "", "'", "''") & "','" &
                        Replace(txtInsuranceCompany.Text.ToString(), "'", "''") & "','" &
                        Replace(txtEmpCode.Text.ToString(), "'", "''") & "'," &
                        IIf(tgsDeactivate.Checked, 1, 0) & ",'" &
                        Replace(txtDrivingLicenceNumber.Text.ToString(), "'", "''") & "','" &
                        Format(dtpDrivingLicenceNo.Value, "dd/MMM/yyyy") & "','" &
                        Replace(txtPassportNumber.Text.ToString(), "'", "''") & "','" &
                        Format(dtpPassportExpiry.Value, "dd/MMM/yyyy") & "'," &
                        Val(txtTargetAmountForIncentive.Text.ToString()) & "," &
                        Val(txtIncentives.Text.ToString()) & "," &
                        Val(txtSortID.Text.ToString()) & ",'" &
                        Replace(txtpwd.Text.ToString(), "'", "''") & "'," &
                        Val(txtEnrollment.Text.ToString()) & "," &
                        IIf(tgsSpouseEmployed.Checked, 1, 0) & ",'" &
                        Replace(txtPermissibleHolidays.Text.ToString(), "'", "''") & "'," &
                        Val(txtSalaryPerMonth.Text) & "," &
                        LedgerID & "," &
                        DCSApp.strUserID & " , '" &
                        DCSApp.StrComputerName & "' , '" &
                        Format(Now, "dd/MMM/yyyy") & "','" &
                        Format(Now, "HH:mm:ss") & "')"

                    If tgsStaffLedger.Checked = True Then
                        ' The ledger row reuses LedgerID as its lid, which links it to the
                        ' employee's LID. Its alias is the employee code followed by "(EM)", so
                        ' code E01 becomes E01(EM). The statement is only built here and runs
                        ' after the employee row succeeds.
                        StrLedgerSQL = " Insert Into tblledger" &
                                        " (lid,Lname,LaliasName,CreditDays,targetAmt,PHONE,Mobileno,OpBalance,DiscPer,address,ActiveStatus,DOB,AreaID,PLId,Type,Blnbank,BlnWallet ,blnCoupon ,blnSMSWelcome,TransComn,DLNO ,GroupName,AccountGroupId," &
                                        "BlnBillwise,LedgerNameUnicode,LedgerAliasNameUnicode,ContactPerson,StateId,HSNCODE,CGSTTaxPer,SGSTTaxPer,IGSTTaxPer,TaxParameter,HSNID,BankAccountNo,BankIFSCCode,BankNote,WhatsAppNo,Entrydate,CustomerCardID,UserID,SystemName,LastUpdateDate,LastUpdateTime,EmailAddress,FAX)" &
                                        "values (" &
                                        LedgerID & ",'" &
                                        Replace(txtName.Text.ToString(), "'", "''") & "','" &
                                        Replace(txtEmpCode.Text.ToString(), "'", "''") & "(EM)'," &
                                        Val(0) & "," &
                                        Val(0) & ",'" &
                                        Replace(txtPhone.Text.ToString(), "'", "''") & "','" &
                                        Replace(txtPhone.Text.ToString(), "'", "''") & "'," &
                                        Val(0) & "," &
                                        Val(0) & " ,'" &
                                        Replace(txtAddress.Text.ToString(), "'", "''") & "'," & 1 & ",'" &
                                        Format(dtpDOB.Value, "dd-MMM-yyyy") & "',1,1,'Debit(Customers, Assets)',0,0,0,0," &
                                        Val(txtCommision.Text) & ",'" &
                                        Replace(txtDrivingLicenceNumber.Text.ToString(), "'", "''") & "','LEDGER'," &
                                        Val(20) & ",0,N'" &
                                        Replace(txtName.Text.ToString(), "'", "''") & "',N'" &
                                        Replace(txtEmpCode.Text.ToString(), "'", "''") & "(EM)','',32,'0',0,0,0,'DEFAULT','1' ,0 , '', '',0,'" &
                                        Format(Date.Now, "dd-MMM-yyyy") & "',0,1 , '" &
                                        DCSApp.StrComputerName & "' , '" &
                                        Format(Date.Now, "dd-MMM-yyyy") & "','00:00:00','','')"
                    End If

                    ' The photo is saved here, before the employee statement executes further
                    ' down. It is keyed by the new EmpID and the code, and the placeholder picture
                    ' is skipped.
                    If Not IsDefaultEmployeeImage(pbEmployee.Image) Then
                        ImageSave.SaveImageBinary(intEmpID, txtEmpCode.Text.ToString(), "Employee", pbEmployee)
                    End If

                End If

            Else
                ' The row is found by the EmpID held in txtName.Tag, read through Val, so a
                ' missing or non-numeric tag gives 0. This update leaves blnStatus, Holidays and
                ' LID untouched, so the ledger link made at insert time is kept.
                StrSQL = "Update tblEmployee set Name = '" & Replace(txtName.Text.ToString(), "'", "''") & "'," &
                        "Address='" & Replace(txtAddress.Text.ToString(), "'", "''") & "'," &
                        "NameOfFather='" & Replace(txtFathersName.Text.ToString(), "'", "''") & "'," &
                        "PhNo='" & Replace(txtPhone.Text.ToString(), "'", "''") & "'," &
                        "MaritialStatus='" & MStrMarital_Status & "'," &
                        "NoOfFamilyMembers='" & Replace(txtNoOfFamilyMembers.Text.ToString(), "'", "''") & "'," &
                        "NameOFNominee='" & Replace(txtNominee.Text.ToString(), "'", "''") & "'," &
                        "Spouse='" & Replace(txtSpouseName.Text.ToString(), "'", "''") & "'," &
                        "SpouseEmployed=" & IIf(tgsSpouseEmployed.Checked, 1, 0) & "," &
                        "OwnerOfResidence=" & IIf(tgsOwnerOfResidence.Checked, 1, 0) & "," &
                        "PANNo='" & Replace(txtPanNo.Text.ToString(), "'", "''") & "'," &
                        "BloodGroup='" & Replace(txtBloodGroup.Text.ToString(), "'", "''") & "'," &
                        "Designation='" & Replace(txtDesignation.Text.ToString(), "'", "''") & "'," &
                        "Qualification='" & Replace(txtQualification.Text.ToString(), "'", "''") & "'," &
                        "Sex='" & MStrSex & "'," &
                        "DOB='" & Format(dtpDOB.Value, "dd/MMM/yyyy") & "'," &
                        "DOJ='" & Format(dtpDOJ.Value, "dd/MMM/yyyy") & "'," &
                        "DOI='" & Format(dtpDOI.Value, "dd/MMM/yyyy") & "'," &
                        "PensionAccNo='" & Replace(txtPensionAccNo.Text.ToString(), "'", "''") & "'," &
                        "GPFAccNo='" & Replace(txtGpfAccNo.Text.ToString(), "'", "''") & "'," &
                        "GSLIAccNo='" & Replace(txtGSLIAccNo.Text.ToString(), "'", "''") & "'," &
                        "LICPolicyNo='" & Replace(txtInsurancePolicyNo.Text.ToString(), "'", "''") & "'," &
                        "LICMonthlyPremium='" & Replace(txtInsurancemonthlypremium.Text.ToString(), "'", "''") & "'," &
                        "LICDateofMaturity='" & Format(dtpInsDateofMaturity.Value, "dd/MMM/yyyy") & "'," &
                        "CategoryID=" & cmbEmployeeeCategory.ItemData(cmbEmployeeeCategory.SelectedIndex) & "," &
                        "DateofPromotion='" & Format(dtpDateOfPromtotion.Value, "dd/MMM/yyyy") & "'," &
                        "DateofRetirement='" & Format(dtpDateofRetirement.Value, "dd/MMM/yyyy") & "'," &
                        "GISAccNo='" & Replace(txtGroupInsSchedNo.Text.ToString(), "'", "''") & "'," &
                        "BankAccNo='" & Replace(txtBankAccNo.Text.ToString(), "'", "''") & "'," &
                        "Commission=" & Val(txtCommision.Text.ToString()) & "," &
                        "CommissionAmt=" & Val(txtCommissionAmt.Text.ToString()) & "," &
                        "blnSalesStaff=" & IIf(tgsSalesMan.Checked, 1, 0) & "," &
                        "PhotoPath='" & Replace(imagepath & "", "'", "''") & "'," &
                        "InsCompany='" & Replace(txtInsuranceCompany.Text.ToString(), "'", "''") & "'," &
                        "EmpCode='" & Replace(txtEmpCode.Text.ToString(), "'", "''") & "'," &
                        "DrivingLicenceNo='" & Replace(txtDrivingLicenceNumber.Text.ToString(), "'", "''") & "'," &
                        "DrivingLicenceExpiry='" & Format(dtpDrivingLicenceNo.Value, "dd/MMM/yyyy") & "'," &
                        "PassportNo='" & Replace(txtPassportNumber.Text.ToString(), "'", "''") & "'," &
                        "PassportExpiry='" & Format(dtpPassportExpiry.Value, "dd/MMM/yyyy") & "'," &
                        "Active=" & IIf(tgsDeactivate.Checked, 1, 0) & "," &
                        "TargetAmount='" & Replace(txtTargetAmountForIncentive.Text.ToString(), "'", "''") & "'," &
                        "IncentivePer='" & Replace(txtIncentives.Text.ToString(), "'", "''") & "'," &
                        "SortOrder='" & Replace(txtSortID.Text.ToString(), "'", "''") & "'," &
                        "PWD='" & Replace(txtpwd.Text.ToString(), "'", "''") & "'," &
                        "EnrollNo='" & Replace(txtEnrollment.Text.ToString(), "'", "''") & "', " &
                        "salarypermonth=" & Val(txtSalaryPerMonth.Text) & " ," &
                        " UserID  = " & DCSApp.strUserID & "," &
                        "SystemName ='" & DCSApp.StrComputerName & "'," &
                        "LastUpdateDate ='" & Format(Now, "dd/MMM/yyyy") & "' " &
                        ",LastUpdateTime ='" & Format(Now, "HH:mm:ss") & "'" &
                        " where EmpID=" & Val(txtName.Tag.ToString())

                ' A real photo is first updated in place. If UpdateImageBinary reports no affected
                ' rows, it is inserted instead, which covers an employee saved earlier without a
                ' photo.
                If Not IsDefaultEmployeeImage(pbEmployee.Image) Then
                    If Not ImageSave.UpdateImageBinary(Val(txtName.Tag.ToString()), txtEmpCode.Text.ToString(), "Employee", pbEmployee) > 0 Then
                        ImageSave.SaveImageBinary(Val(txtName.Tag.ToString()), txtEmpCode.Text.ToString(), "Employee", pbEmployee)
                    End If
                End If
            End If
            ' Both branches end here with StrSQL holding either the insert or the update.
            cn.Execute(StrSQL)

            ' A RecordCount of 0 means no row was written, for example an update whose EmpID
            ' matches nothing. The Throw is caught below, so the user sees a second message and
            ' the ledger insert and reload are skipped.
            If cn.RecordCount = 0 Then
                MsgBox("Unable to update to  Database tables" & rs.Exception)
                Throw New Exception("Unable to update to  Database tables")
            End If
            ' The ledger insert runs only when adding with the staff-ledger toggle on, which is
            ' the only case where StrLedgerSQL was built. Its row count is not checked.
            If tgsStaffLedger.Checked And Not MblnEditMode Then cn.Execute(StrLedgerSQL)
            If Not MblnEditMode Then
                ' Adding keeps the window open, cleared for another entry. Editing closes it.
                Call Loadwindow(False, 0)
                If txtName.Enabled = True And txtName.Visible = True Then
                    txtName.Focus()
                End If
            Else
                Close()
            End If

            Me.Cursor = Cursors.Default
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when the picture's bytes equal those of the man resource image. Nothing
    ''' counts as not the default. The comparison uses the bytes ImageConverter produces rather than
    ''' pixels, so a look-alike picture encoded differently is treated as a real photo. The Using
    ''' block disposes the resource copy after each comparison.
    ''' </summary>
    Private Function IsDefaultEmployeeImage(ByVal img As System.Drawing.Image) As Boolean
        If img Is Nothing Then Return False
        Dim conv As New System.Drawing.ImageConverter()
        Using def As System.Drawing.Image = My.Resources.man
            Dim a As Byte() = CType(conv.ConvertTo(img, GetType(Byte())), Byte())
            Dim b As Byte() = CType(conv.ConvertTo(def, GetType(Byte())), Byte())
            Return a.SequenceEqual(b)
        End Using
    End Function

End Class
