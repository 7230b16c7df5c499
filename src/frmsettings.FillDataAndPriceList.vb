' Loads the settings form's controls from the database and saves the price-list choices back.
' fillData walks every row of tblAppSettings and routes each stored value to one control by its
' key. fillCompanyDetails copies the first row of tblCompanyMaster into the company fields.
' insertpricelist first stores the price-list toggle as an app setting. It then either resets
' tblPriceList to its first list or writes each grid row's name and active flag to that table.
Partial Public Class frmsettings
    Inherits System.Windows.Forms.Form

    Public Sub fillData()

        Try
            ' Unlike fillCompanyDetails, this reads through an rs that is not declared in the
            ' method, so it shares that reader with the rest of the form. Rows come sorted by
            ' KeyName, so if a key appears twice the later row overwrites the control.
            rs.Open("Select valueName,KeyName from tblAppSettings  order by KeyName")


            Do While Not rs.eof
                ' Both sides are lowered, so key matching ignores case: a stored "BATCHCODEPREFIX"
                ' still fills txtBarcodeprefix. Keys with no Case are skipped silently.
                Select Case LCase(rs("KeyName").ToString)
                    Case LCase("BatchcodePrefix")
                        txtBarcodeprefix.Text = rs.fields("ValueName")
                    Case LCase("blnCustomercardOffers")
                        ' Val reads only the leading number. "1" or "1abc" turns the toggle on,
                        ' while "0", "", "true" or "2" turn it off. Every toggle below follows
                        ' this 1-means-on rule.
                        tgsCustomerCardOffers.Checked = IIf(Val(rs.fields("ValueName")) = 1, True, False)
                    Case LCase("BLNBATCHCODE")
                        tgsBarCode.Checked = IIf(Val(rs.fields("ValueName")) = 1, True, False)
                    Case LCase("blnlanguagerightToLeft")
                        tgsLanguageRightToleft.Checked = IIf(Val(rs.fields("ValueName")) = 1, True, False)
                    Case LCase("blnCostcentre")
                        tgsCostCentre.Checked = IIf(Val(rs.fields("ValueName")) = 1, True, False)
                    Case LCase("blnPriceList")
                        tgsPriceList.Checked = IIf(Val(rs.fields("ValueName")) = 1, True, False)
                    Case LCase("BlnArea")
                        tgsArea.Checked = IIf(Val(rs.fields("ValueName")) = 1, True, False)
                    Case LCase("BLNUnit")
                        tgsUnit.Checked = IIf(Val(rs.fields("ValueName")) = 1, True, False)
                    Case LCase("BLNUnicodeAutoConvert")
                        tgsUnicodeAutoConvert.Checked = IIf(Val(rs.fields("ValueName")) = 1, True, False)
                    Case LCase("BlnExpiry")
                        tgsExpiry.Checked = IIf(Val(rs.fields("ValueName")) = 1, True, False)
                    Case LCase("blnsms")
                        tgsSMS.Checked = IIf(Val(rs.fields("ValueName")) = 1, True, False)
                    Case LCase("BlnSerialNo")
                        tgsSerialNotracking.Checked = IIf(Val(rs.fields("ValueName")) = 1, True, False)
                    Case LCase("blnAgent")
                        tgsAgent.Checked = IIf(Val(rs.fields("ValueName")) = 1, True, False)
                    Case LCase("TaxAndDutiesSettings")
                        cmbTaxAndDuties.Text = rs.fields("ValueName")
                    Case LCase("CheckOutBillingMethod")
                    Case LCase("AvailableDevices")
                        ' The stored value is handed over as text. Which entry it picks is up to
                        ' lstMobiles' own SelectItem.
                        lstMobiles.SelectItem(rs.fields("ValueName").ToString)
                    Case LCase("FormatText")
                        cboFormatText.Text = rs.fields("ValueName")
                    Case LCase("Denominations")
                        txtDenominations.Text = rs.fields("ValueName")
                    Case LCase("Language")
                        cmbLanguage.Text = rs.fields("ValueName")
                    Case LCase("AlternateLanguage")
                        cmbAlternateLanguage.Text = rs.fields("ValueName")
                    Case LCase("LanguageTest")
                        txtLanguageTest.Text = rs.fields("ValueName")
                    Case LCase("CurrencyDecimals")
                        cmbCurrencyDecimals.Text = rs.fields("ValueName")
                    Case LCase("Inwords")
                        cmbInWords.Text = rs.fields("ValueName")
                    Case LCase("MajorCurrency")
                        txtMajorCurrency.Text = rs.fields("ValueName")
                    Case LCase("MajorCurrencySymbol")
                        txtMajorCurrencySymbol.Text = rs.fields("ValueName")
                    Case LCase("MinorCurrencySymbol")
                        txtMinorCurrencySymbol.Text = rs.fields("ValueName")
                    Case LCase("MinorCurrency")
                        txtMinorCurrency.Text = rs.fields("ValueName")
                    Case LCase("QtyDecimalFormat")
                        cmbQtyDecimalFormat.Text = rs.fields("ValueName")
                    Case LCase("MajorCurrencySymbol")
                        txtMajorCurrencySymbol.Text = rs.fields("ValueName")
                    Case LCase("MultiCurrency")
                        tgsMultiCurrency.Checked = IIf(Val(rs.fields("ValueName")) = 1, True, False)
                    Case LCase("MiddleEastCurrency")
                        tgsMiddleEastCurrency.Checked = IIf(Val(rs.fields("ValueName")) = 1, True, False)
                    Case LCase("DayBookPrefix")
                        tgsDayBookPrefix.Checked = IIf(Val(rs.fields("ValueName")) = 1, True, False)
                    Case LCase("VerticalStatementsOfAccounts")
                        tgsVerticalStatements.Checked = IIf(Val(rs.fields("ValueName")) = 1, True, False)
                    Case LCase("CommaSeparationFormatInAcounting")
                        cmbCommaSeparated.Text = rs.fields("ValueName")
                    Case LCase("DefaultDatePeriodForReports")
                        cmbDefaultDatePeriodForReport.Text = rs.fields("ValueName")
                    Case LCase("PasswordToSenDEmail")
                        txtPasswordofEmail.Text = rs.fields("ValueName")
                    Case LCase("EmailToSendMails")
                        txtEmailIDToSentMaills.Text = rs.fields("ValueName")
                    Case LCase("APIClientID")
                        txtAPIClientID.Text = rs.fields("ValueName")
                    Case LCase("SecretKey")
                        txtSecretKey.Text = rs.fields("ValueName")
                    Case "RegdMobileNo".ToLower
                        txtRegdMobNo.Text = rs.fields("ValueName")
                    Case LCase("CustomerAccountGroup")

                        ' The same stored value is passed to SelectItem with a second argument of
                        ' True. The supplier group list below follows the same pattern.
                        chkLCustomerAccGrps.SelectItem(rs.fields("ValueName"), True)
                    Case LCase("SupplierAccountGroup")
                        chkLSupplierAccgrps.SelectItem(rs.fields("ValueName"), True)
                    Case "CLOUDCOMPANYCODE".ToLower
                        ' An empty code leaves the toggle as it already was. A non-empty code
                        ' switches it on, keeps the code in Tag, and puts the code into the
                        ' toggle's on-state caption.
                        If rs.fields("ValueName") <> "" Then
                            tgsCloudSettings.Checked = True
                            tgsCloudSettings.Tag = rs.fields("ValueName")
                            tgsCloudSettings.OnText = "Connected to cloud database " & rs.fields("ValueName")
                        End If

                    Case "intBackupInterval".ToLower
                        ' The text is converted to an integer before it is passed on. "12" becomes
                        ' 12, and an empty or non-numeric value becomes 0.
                        cboBackupInterval.SelectItem(CInt(Val(rs.fields("ValueName"))))
                    Case "BLNAUTOBACKUP".ToLower
                        ' This uses the same 1-means-on rule as the toggles above, but sets a
                        ' CheckState. Any value other than 1 leaves the box unchecked.
                        chkAutobackup.CheckState = If(CInt(Val(rs.fields("ValueName"))) = 1, CheckState.Checked, CheckState.Unchecked)
                    Case "StrBackupString".ToLower
                        txtBackupPath1.Text = rs.fields("ValueName")
                    Case "StrBackupString2".ToLower
                        txtBackupPath2.Text = rs.fields("ValueName")
                    Case "StrBackupString3".ToLower
                        txtBackupPath3.Text = rs.fields("ValueName")
                    Case "StrBackupString4".ToLower
                        txtBackupPath4.Text = rs.fields("ValueName")
                End Select
                ' Advancing here is what lets the loop reach eof. Without it, the same row would
                ' be handled forever.
                rs.MoveNext()
            Loop
        Catch ex As Exception
            ' An error stops the walk at the failing row. Controls filled before it keep their new
            ' values, and the rows after it are not read.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Public Sub fillCompanyDetails()
        ' A local reader is used here, so the shared rs used by fillData is not moved.
        Dim rs As New sqlControl
        Try

            rs.Open("Select * from tblCompanyMaster")
            ' If there is no company row, the fields keep whatever they held before. Only the
            ' first row is read when there are several.
            If rs.RecordCount < 1 Then Exit Sub
            ' Only the first two columns go through ToString. The rest rely on Visual Basic's
            ' implicit conversion to String, which raises an error on a database null. Such a
            ' value stops filling at that field and shows its message.
            txtCompanyName.Text = rs.fields("CompanyName").ToString
            txtaddress.Text = rs.fields("Address").ToString
            txtCity.Text = rs.fields("City")
            cmbState.Text = rs.fields("StateOrProvince")
            Me.cmbCountry.Text = rs.fields("Country")
            txtPostalCode.Text = rs.fields("PostalCode")
            txtLandPhoneNumber.Text = rs.fields("PhoneNumber")
            txtMobileNumbers.Text = rs.fields("MobileNumber")
            txtFax.Text = rs.fields("FaxNumber")
            txtEmail.Text = rs.fields("Email_id")
            txtCStNum.Text = rs.fields("cst")
            txtcontactPersonName.Text = rs.fields("ContactPersonName")
            txtContactPersonUnicodeName.Text = rs("ContactPersonUnicodeName").ToString
            txtGStNumber.Text = rs.fields("kgst")
            ' Setting Text on the date pickers makes them parse the stored value as a date.
            dtpfyStart.Text = rs.fields("FyStartDate")
            dtpfyEnd.Text = rs.fields("FyEndDate")
            txtRegistrationNumbers.Text = rs.fields("RegNo")


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    Public Sub insertpricelist()
        Try
            ' The toggle is saved as 1 or 0 before tblPriceList is touched. If a later update
            ' fails, the setting has already changed.
            mdlMain.AppSettingsManage("blnPriceList", True, IIf(tgsPriceList.Checked = True, 1, 0))
            If tgsPriceList.Checked = False Then
                ' Switching price lists off deactivates every list except PLID 1. The next
                ' statement renames that list to SRate1 and keeps it active, so exactly one list
                ' remains usable.
                cn.Execute("update tblPriceList set ActiveStatus=0 where PLID>1 ")
                cn.Execute("update tblPriceList set pricelistName='SRate1', ActiveStatus=1 where PLID=1 ")
            ElseIf tgsPriceList.Checked = True Then

                ' Grid rows are matched to table rows by their PriceList cell, not by grid
                ' position. The position is used only for the two locked rows below.
                For i As Integer = 0 To dgvPricelist.Rows.Count - 1
                    Dim active As Integer
                    ' A null cell counts as inactive. Any other value is used as a Boolean, so a
                    ' checked box gives 1.
                    If IsDBNull(dgvPricelist.Rows(i).Cells("ActiveStatus").Value) = True Then
                        active = 0
                    ElseIf dgvPricelist.Rows(i).Cells("ActiveStatus").Value Then
                        active = 1
                    Else
                        active = 0
                    End If
                    ' The first grid row cannot be switched off. If the user unchecks it, it is
                    ' saved as active and a notice is shown.
                    If i = 0 And active = 0 Then
                        active = 1
                        MsgBox("Unable to Disable Default Sales Rate( Srate 1)", vbOKOnly + vbInformation)
                    End If
                    ' The seventh grid row (index 6) gets the same protection. If the grid has
                    ' fewer than seven rows, this check never runs.
                    If i = 6 And active = 0 Then
                        active = 1
                        MsgBox("Unable to Disable Default Sales Rate( MRP)", vbOKOnly + vbInformation)
                    End If
                    ' Single quotes are doubled, so a name such as O'Neil is stored exactly as
                    ' typed in the SQL text.
                    cn.Execute("update tblPriceList set PriceListName='" & dgvPricelist.Rows(i).Cells("PriceListName").Value.ToString.Replace("'", "''") & "',ActiveStatus=" & active & " where PriceList='" & dgvPricelist.Rows(i).Cells("PriceList").Value.ToString.Replace("'", "''") & "' ")

                Next
            End If
        Catch ex As Exception
            ' An error stops the loop. Rows already updated stay updated, and later rows are left
            ' unchanged.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
