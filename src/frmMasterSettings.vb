''' <summary>
''' Edits the settings of one master record kept as a row of tblVchType. A caller first calls
''' Loadwindow, which fills the load-type and shortcut combo boxes. In edit mode, Loadwindow also
''' reads the row by ID, keeps that ID in lblmasterName.Tag, and calls SetVchSettings to build the
''' feature checklist for the row's master type before applying the saved feature selection.
''' btnSave_Click, also reached through F5, writes the name, shortcut, checked features and load
''' type back to the row whose ID is in the Tag. MblnEditMode, set by Loadwindow, decides whether
''' that update runs, and the form closes once the save passes its checks.
''' </summary>
Public Class frmMasterSettings

    ''' <summary>
    ''' Set only by Loadwindow. btnSave_Click runs its UPDATE only while this is True, so Loadwindow
    ''' must be called before the user can save.
    ''' </summary>
    Dim MblnEditMode As Boolean
    ''' <summary>
    ''' Connection used by btnSave_Click to run the UPDATE. After Execute, its RecordCount and
    ''' Exception are read to decide whether the save worked.
    ''' </summary>
    Dim cn As New sqlControl
    ''' <summary>
    ''' Reader used only by Loadwindow to fetch the existing tblVchType row in edit mode.
    ''' </summary>
    Dim rs As New sqlControl

    ''' <summary>
    ''' F5 works as a save shortcut. A form's KeyDown sees keys typed into its child controls only
    ''' when the form's KeyPreview is True.
    ''' </summary>
    Private Sub frmMasterSettings_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' The KeyEventArgs is passed where btnSave_Click expects EventArgs. btnSave_Click never
        ' reads either argument, so passing them does no harm.
        If e.KeyCode = Keys.F5 Then btnSave_Click(Me, e)
    End Sub

    ''' <summary>
    ''' Applies translated captions and then window colours. Each step has its own Try, so a failure
    ''' in one still lets the other run and the form still opens.
    ''' </summary>
    Private Sub frmMasterSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim lang As mylanguage = New mylanguage
        Try
            ' Walks the form's controls to set their text for the current language. Any error is
            ' only shown in a message box.
            lang.SetLanguageinForm(Me)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


        ' Kept apart from the language step above, so colouring is tried even when translation
        ' failed.
        Try
            Dim _WindowStyles As New WindowStyles
            _WindowStyles.changewindowColor(Me)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the feature checklist for one master type. Each AddItem call takes three values:
    ''' the caption shown to the user, a number, and a key string. btnSave_Click later turns the
    ''' checked entries into the GeneralSettings text through GetCheckedItemDataString. A type with
    ''' no matching Case leaves the list empty, so nothing is checked. Any exception, including one
    ''' from a Nothing MasterType, is caught and shown.
    ''' </summary>
    Sub SetVchSettings(ByVal MasterType As String)
        Try
            ' Clears the list first, so moving to another master type never mixes its features
            ' with the previous type's.
            lstFeatures.Items.Clear()
            ' The label is more than a display. btnSave_Click writes its upper-cased, trimmed text
            ' back as VchType, and refuses to save while it is blank.
            lblmasterName.Text = MasterType
            ' Matching is on the upper-cased text, so "Agent", "agent" and "AGENT" all pick the
            ' same Case.
            Select Case MasterType.ToUpper
                Case "ITEMMASTER"
                    ' Item-master features. The third argument of each entry is its setting key.
                    lstFeatures.AddItem("Manufacturer", 1, "blnmanufacturer")
                    lstFeatures.AddItem("Category", 2, "blnCategory")
                    lstFeatures.AddItem("Department", 2, "blnDepartment")
                    lstFeatures.AddItem("Product Group", 3, "blnProductGroup")
                    lstFeatures.AddItem("Unit", 4, "blnunit")
                    lstFeatures.AddItem("Unicode ItemCode", 5, "blnUnicodeItemcode")
                    lstFeatures.AddItem("Unicode ItemName", 6, "blnUnicodeItemName")
                    lstFeatures.AddItem("Product Description", 7, "blnProductDescription")
                    lstFeatures.AddItem("Product Type", 8, "blnProductType")
                    lstFeatures.AddItem("ROL", 9, "blnROL")
                    lstFeatures.AddItem("Part Number", 10, "blnPartNumber")
                    lstFeatures.AddItem("UAC/EAN", 11, "blnUAC")
                    lstFeatures.AddItem("Notes", 12, "blnNotes")
                    lstFeatures.AddItem("Image", 13, "blnImage")
                    lstFeatures.AddItem("Minimum Qty", 14, "blnMinimumqty")
                    lstFeatures.AddItem("Maximum Qty", 15, "blnMaximumqty")
                    lstFeatures.AddItem("MinimumRate", 16, "blnMinimumRate")
                    lstFeatures.AddItem("MaximumRate", 17, "blnMaximumRate")
                    lstFeatures.AddItem("Rack", 18, "blnRack")
                    lstFeatures.AddItem("AgentCommisssion", 19, "blnAgentCommission")
                    lstFeatures.AddItem("Additional Charge", 20, "blnAdditionalCharge")
                    lstFeatures.AddItem("Normal Item Single Barcode", 21, "blnNormalItemSingleBarcode")
                    lstFeatures.AddItem("BoardRate Product Single Barcode", 22, "blnBoardRateProductSingleBarcode")
                    lstFeatures.AddItem("Batch With Single MRP", 23, "blnBatchWithSingleMRP")
                    lstFeatures.AddItem("Batch With Multi MRP", 24, "blnBatchWithMultiMRP")
                    lstFeatures.AddItem("Batch With Multi MRP & Expiry", 25, "blnBatchWithMultiMRP&Expiry")
                Case "AGENT"
                    ' Agent features. Some keys, such as blnShowAddress and blnShowPhone, also
                    ' appear under other master types, which keep their own lists.
                    lstFeatures.AddItem("Address", 1, "blnShowAddress")
                    lstFeatures.AddItem("Location", 2, "blnShowLocation")
                    lstFeatures.AddItem("Phone", 3, "blnShowPhone")
                    lstFeatures.AddItem("Email", 4, "blnShowEmail")
                    lstFeatures.AddItem("Website", 5, "blnShowWebsite")
                    lstFeatures.AddItem("Bill Room Rent", 6, "blnShowBillRoomRent")
                    lstFeatures.AddItem("Bill Services", 7, "blnShowBillServices")
                Case "EMPLOYEE"
                    ' Employee features. Only the entries of the matched Case are loaded, so the
                    ' same key may appear in several blocks without clashing.
                    lstFeatures.AddItem("Address", 1, "blnShowAddress")
                    lstFeatures.AddItem("Designation", 2, "blnShowDesignation")
                    lstFeatures.AddItem("Phone", 3, "blnShowPhone")
                    lstFeatures.AddItem("Password", 4, "blnShowPassword")
                    lstFeatures.AddItem("EnrollNo", 5, "blnShowEnrollNo")
                    lstFeatures.AddItem("Category", 6, "blnShowCategory")
                    lstFeatures.AddItem("Staff Ledger", 7, "blnShowStaffLedger")
                    lstFeatures.AddItem("Pension Ac", 8, "blnShowPensionAc")
                    lstFeatures.AddItem("Insurance Company", 9, "blnShowInsuranceCompany")
                    lstFeatures.AddItem("Insurance Policy No", 10, "blnShowInsurancePolicyNo")
                    lstFeatures.AddItem("Insurance Monthly Amount", 11, "blnShowInsuranceMonthlyAmount")
                    lstFeatures.AddItem("Group Insurance Schedule No", 12, "blnShowGroupInsuranceScheduleNo")
                    lstFeatures.AddItem("GPF Ac No", 13, "blnShowGPFAcNo")
                    lstFeatures.AddItem("GSLI Acc No", 14, "blnShowGSLIAccNo")
                    lstFeatures.AddItem("Date of Join", 15, "blnShowDateofJoin")
                    lstFeatures.AddItem("Date of Birth", 16, "blnShowDateofBirth")
                    lstFeatures.AddItem("Insurance Maturity", 17, "blnShowInsuranceMaturity")
                    lstFeatures.AddItem("Date of Promotion", 18, "blnShowDateofPromotion")
                    lstFeatures.AddItem("Date of Increment", 19, "blnShowDateofIncrement")
                    lstFeatures.AddItem("Date of Retirement", 20, "blnShowDateofRetirement")
                    lstFeatures.AddItem("Salary Per Month", 21, "blnShowSalaryPerMonth")
                    lstFeatures.AddItem("Permissible Holidays", 22, "blnShowPermisibleHolidays")
                    lstFeatures.AddItem("Sort ID", 23, "blnShowSortID")
                    lstFeatures.AddItem("Employee Ledger", 24, "blnShowEmployeeLedger")
                    lstFeatures.AddItem("Target Amount", 25, "blnShowTargetAmount")
                    lstFeatures.AddItem("Incentive Percentage", 26, "blnShowIncentivePercentage")
                    lstFeatures.AddItem("Commision Percentage", 27, "blnShowCommisionPercentage")
                    lstFeatures.AddItem("Commision Amount", 28, "blnShowcommisionAmount")
                    lstFeatures.AddItem("Qualification", 29, "blnShowQualification")
                    lstFeatures.AddItem("No of Family Members", 30, "blnShowNOofFamilyMembers")
                    lstFeatures.AddItem("Father", 31, "blnShowFather")
                    lstFeatures.AddItem("Bloodgroup Amount", 32, "blnShowBloodGroup")
                    lstFeatures.AddItem("PanCard Amount", 33, "blnShowPanCard")
                    lstFeatures.AddItem("Driving Licence No", 34, "blnShowDrivingLicenceNo")
                    lstFeatures.AddItem("Passport No", 35, "blnShowPassportNo")
                    lstFeatures.AddItem("Marital Status", 36, "blnShowmaritalStatus")
                    lstFeatures.AddItem("Sex", 37, "blnShowSex")
                    lstFeatures.AddItem("Nominee", 38, "blnShowNominee")
                    lstFeatures.AddItem("Spouse", 39, "blnShowSpouse")
                    lstFeatures.AddItem("Spouse Employed", 40, "blnShowSpouseEmployed")
                    lstFeatures.AddItem("Owner Of Resident Licence No", 41, "blnShowOwnerofResidence")
                    lstFeatures.AddItem("Bank Acc No", 42, "blnShowBankAccNo")
                    lstFeatures.AddItem("Driving Licence Expiry", 43, "blnShowDrivinglicenceExp")
                    lstFeatures.AddItem("PassportExpiry", 44, "blnShowPassportExpiry")
                    lstFeatures.AddItem("Image", 45, "blnShowImage")
                Case "LEDGER"
                    ' Ledger features. The first two entries use the same text for caption and
                    ' key.
                    lstFeatures.AddItem("BlnBlockDuplicateMobileNo", 1, "BlnBlockDuplicateMobileNo")
                    lstFeatures.AddItem("BlnWarnDuplicateMobileNo", 1, "BlnWarnDuplicateMobileNo")
                    lstFeatures.AddItem("Unicode LedgerName", 1, "blnUnicodeName")
                    lstFeatures.AddItem("Unicode AliasName", 2, "blnUnicodeAliasName")
                    lstFeatures.AddItem("AccountGroupTree", 3, "blnAccountGroupTree")
                    lstFeatures.AddItem("AccountGroupList", 4, "blnAccountGroupList")
                    lstFeatures.AddItem("Bill Wise Discount", 5, "blnShowBillWiseDiscount")
                    lstFeatures.AddItem("Bank Ledger", 6, "blnShowBankLedger")
                    lstFeatures.AddItem("Wallet Ledger", 7, "blnShowWalletLedger")
                    lstFeatures.AddItem("Coupon Ledger", 8, "blnShowCouponLedger")
                    lstFeatures.AddItem("Trans Commission", 9, "blnShowTransCommission")
                    lstFeatures.AddItem("Opening Balance", 10, "blnShowOpeningBalance")
                    lstFeatures.AddItem("Opening Type", 11, "blnShowOpeningType")
                    lstFeatures.AddItem("Address", 12, "blnShowAddress")
                    lstFeatures.AddItem("Email", 13, "blnShowEmail")
                    lstFeatures.AddItem("Mobile Number", 14, "blnShowMobileNumber")
                    lstFeatures.AddItem("Land Phone", 15, "blnShowLandPhone")
                    lstFeatures.AddItem("Tax Registration No", 16, "blnShowTaxRegistrationNo")
                    lstFeatures.AddItem("Date of Birth", 17, "blnShowDateofBirth")
                    lstFeatures.AddItem("Credit Days", 18, "blnShowCreditDays")
                    lstFeatures.AddItem("Credit Amount", 19, "blnShowCreditAmount")
                    lstFeatures.AddItem("Customer Offer", 20, "blnShowCustomerCard")
                    lstFeatures.AddItem("Discount On Bill", 21, "blnShowDiscountOnBill")
                    lstFeatures.AddItem("TDS Percentage", 22, "blnShowTDSPercentage")
                    lstFeatures.AddItem("SMS Scheme", 23, "blnShowSMSScheme")
                    lstFeatures.AddItem("Send Welcome SMS", 24, "blnShowSendWelcomeSMS")
                    lstFeatures.AddItem("LedgerName Unicode", 25, "blnShowLedgerNameUnicode")
                    lstFeatures.AddItem("AliasName Unicode", 26, "blnShowAliasNameUnicode")
                    lstFeatures.AddItem("Contact Person", 27, "blnShowContactPerson")
                    lstFeatures.AddItem("Bank Account", 28, "blnShowBankAccount")
                    lstFeatures.AddItem("Driving LicenceNo", 29, "blnShowDrivingLicence")
                    lstFeatures.AddItem("HSNCODE", 30, "blnHSNCODE")
                Case "TAXCLASS"
                    ' Tax-class features.
                    lstFeatures.AddItem("BreakFast", 1, "blnShowBreakFast")
                    lstFeatures.AddItem("Lunch", 2, "blnShowLunch")
                    lstFeatures.AddItem("Dinner", 3, "blnShowDinner")
                Case "HSNCODE"
                    ' Features listed under the HSNCODE type.
                    lstFeatures.AddItem("Description", 1, "blnShowDescription")
                    lstFeatures.AddItem("CATEGORY", 2, "blnShowRoomCategory")
                    lstFeatures.AddItem("Location", 3, "blnShowLocation")
                    lstFeatures.AddItem("Phone", 4, "blnShowPhone")
                    lstFeatures.AddItem("Floor", 5, "blnShowFloor")
                    lstFeatures.AddItem("Amenities", 6, "blnShowAmenities")
                    lstFeatures.AddItem("Luxury Tax", 7, "blnShowLuxuryTax")
                    lstFeatures.AddItem("Full Rent Service Tax", 8, "blnShowFullRentServiceTax")
                    lstFeatures.AddItem("Service Tax", 9, "blnShowServiceTax")
                Case "CATEGORY"
                    ' Category features.
                    lstFeatures.AddItem("Room Type", 1, "blnShowRoomType")
                    lstFeatures.AddItem("No of Beds", 2, "blnShowNoOfBeds")
                    lstFeatures.AddItem("Pulse Rate of Phone Call", 3, "blnShowPulseRateOfPhoneCall")
                    lstFeatures.AddItem("Location", 4, "blnShowLocation")
                    lstFeatures.AddItem("Remarks", 5, "blnShowRemarks")
                    lstFeatures.AddItem("Amenities", 6, "blnShowAmenities")
                    lstFeatures.AddItem("Room Image", 6, "blnShowRoomImage")
                Case "MANUFACTURER"
                    ' The manufacturer type has a single feature.
                    lstFeatures.AddItem("Discount %", 1, "blnShowDiscountPer")
                Case "STATE"
                    ' State features.
                    lstFeatures.AddItem("State Type", 1, "blnShowStateType")
                    lstFeatures.AddItem("Country", 2, "blnShowCountry")

                Case "CURRENCY"
                    ' Currency features.
                    lstFeatures.AddItem("Major Symbol", 1, "blnShowMajorSymbol")
                    lstFeatures.AddItem("Minior Symbol", 2, "blnShowMiniorSymbol")
                    lstFeatures.AddItem("In Words Format", 3, "blnShowInwordFormat")

            End Select
            ' Every freshly built list starts fully checked. In edit mode, Loadwindow then applies
            ' the saved GeneralSettings through lstFeatures.SelectItem.
            SelectAllItemsInCheckBox()

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Checks entries one by one by index. On an empty list the loop bounds are 0 To -1, so the
    ''' body never runs.
    ''' </summary>
    Private Sub SelectAllItemsInCheckBox()
        Try
            For i As Integer = 0 To lstFeatures.Items.Count - 1
                lstFeatures.SetItemChecked(i, True)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Closes without saving. Nothing is written to tblVchType on this path.
    ''' </summary>
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validates the name label and load type, builds the UPDATE text by string concatenation, and
    ''' runs it through cn. On success the form closes. On any failure a message is shown and the
    ''' form stays open.
    ''' </summary>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        Try
            Dim strSQL, strVchSettingFields As String
            Dim MasterParentID As Integer
            strVchSettingFields = String.Empty
            ' Trim makes a label holding only spaces count as empty.
            If Trim(lblmasterName.Text.ToString) = "" Then
                MessageBox.Show("Please Enter Master Name.")
                lblmasterName.Focus()
                Exit Sub
            End If
            ' Load type is checked second, so when both are blank only the name message appears.
            If Trim(cboLoadType.Text.ToString) = "" Then
                MessageBox.Show("Please Enter load type.")
                cboLoadType.Focus()
                Exit Sub
            End If

            ' Both exit paths below reset the cursor to Default: the success path before closing,
            ' and the Catch block.
            Me.Cursor = Cursors.WaitCursor

            'Pick GeneralSettings fields
            strVchSettingFields = lstFeatures.GetCheckedItemDataString.ToString


            ' Outside edit mode no SQL is built or executed here.
            If MblnEditMode Then
                ' Tag holds the VchTypeID that Loadwindow read from the row. Val turns a
                ' non-numeric Tag into 0.
                MasterParentID = Val(lblmasterName.Tag)

                ' Every single quote in a text value is doubled so it stays inside its SQL
                ' literal; for example, O'Neil becomes O''Neil. VchType is stored trimmed and
                ' upper-cased. SortOrder is the ItemData of the chosen load type (Centre 0, Left
                ' 1, Maximixed 2, Individual Window 3), so choosing Left writes SortOrder='1'. The
                ' numeric fields pass through Val, so they are always numbers in the SQL.
                strSQL = "Update tblVchType set VchType='" & Trim(Replace(lblmasterName.Text.ToUpper, "'", "''")) & "',ParentID=" & Val(MasterParentID) & ",EasyKey='" & Replace(cboShortKey.Text, "'", "''") & "',GeneralSettings='" & Replace(strVchSettingFields, "'", "''") & "',SortOrder='" & Val(cboLoadType.ItemData(cboLoadType.SelectedIndex)) & "' Where VchTypeID = " & MasterParentID
                cn.Execute(strSQL)
            End If

            ' A RecordCount of 0 is treated as a failed update. The message appends the text of
            ' cn.Exception to help the user see the cause.
            If cn.RecordCount = 0 Then
                MsgBox("Unable to update to  Database tables" & cn.Exception)
                Dim ex As Exception = New Exception("Unable to update to  Database tables")
                ' Throwing sends control to the Catch block, which resets the cursor and shows a
                ' second message. Me.Close is skipped, so the user can correct the input and
                ' retry.
                Throw ex
            End If

            ' Reached only when the UPDATE reported a non-zero RecordCount.
            Me.Cursor = Cursors.Default
            Me.Close()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the shortcut combo box. Every entry is added with the same data values, so the visible
    ''' text itself is what btnSave_Click saves as EasyKey. The list is not cleared first, so each
    ''' call appends to whatever the combo already holds.
    ''' </summary>
    Private Sub SetShortKeys()
        Try

            cboShortKey.AddItem("Ctrl+A", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+B", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+C", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+D", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+F", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+G", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+J", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+L", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+M", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+N", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+O", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+P", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+Q", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+R", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+S", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+T", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+U", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+V", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+X", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+Y", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+Z", 0, 0, -1)

            cboShortKey.AddItem("Shift+A", 0, 0, -1)
            cboShortKey.AddItem("Shift+B", 0, 0, -1)
            cboShortKey.AddItem("Shift+C", 0, 0, -1)
            cboShortKey.AddItem("Shift+D", 0, 0, -1)
            cboShortKey.AddItem("Shift+E", 0, 0, -1)
            cboShortKey.AddItem("Shift+F", 0, 0, -1)
            cboShortKey.AddItem("Shift+G", 0, 0, -1)
            cboShortKey.AddItem("Shift+H", 0, 0, -1)
            cboShortKey.AddItem("Shift+I", 0, 0, -1)
            cboShortKey.AddItem("Shift+J", 0, 0, -1)
            cboShortKey.AddItem("Shift+K", 0, 0, -1)
            cboShortKey.AddItem("Shift+L", 0, 0, -1)
            cboShortKey.AddItem("Shift+M", 0, 0, -1)
            cboShortKey.AddItem("Shift+N", 0, 0, -1)
            cboShortKey.AddItem("Shift+O", 0, 0, -1)
            cboShortKey.AddItem("Shift+P", 0, 0, -1)
            cboShortKey.AddItem("Shift+Q", 0, 0, -1)
            cboShortKey.AddItem("Shift+R", 0, 0, -1)
            cboShortKey.AddItem("Shift+S", 0, 0, -1)
            cboShortKey.AddItem("Shift+T", 0, 0, -1)
            cboShortKey.AddItem("Shift+U", 0, 0, -1)
            cboShortKey.AddItem("Shift+V", 0, 0, -1)
            cboShortKey.AddItem("Shift+W", 0, 0, -1)
            cboShortKey.AddItem("Shift+X", 0, 0, -1)
            cboShortKey.AddItem("Shift+Y", 0, 0, -1)
            cboShortKey.AddItem("Shift+Z", 0, 0, -1)
            cboShortKey.AddItem("Shift+A", 0, 0, -1)
            cboShortKey.AddItem("Shift+B", 0, 0, -1)
            cboShortKey.AddItem("Shift+C", 0, 0, -1)
            cboShortKey.AddItem("Shift+D", 0, 0, -1)
            cboShortKey.AddItem("Shift+E", 0, 0, -1)
            cboShortKey.AddItem("Shift+F", 0, 0, -1)
            cboShortKey.AddItem("Shift+G", 0, 0, -1)
            cboShortKey.AddItem("Shift+H", 0, 0, -1)
            cboShortKey.AddItem("Shift+I", 0, 0, -1)
            cboShortKey.AddItem("Shift+J", 0, 0, -1)
            cboShortKey.AddItem("Shift+K", 0, 0, -1)
            cboShortKey.AddItem("Shift+L", 0, 0, -1)
            cboShortKey.AddItem("Shift+M", 0, 0, -1)
            cboShortKey.AddItem("Shift+N", 0, 0, -1)
            cboShortKey.AddItem("Shift+O", 0, 0, -1)
            cboShortKey.AddItem("Shift+P", 0, 0, -1)
            cboShortKey.AddItem("Shift+Q", 0, 0, -1)
            cboShortKey.AddItem("Shift+R", 0, 0, -1)
            cboShortKey.AddItem("Shift+S", 0, 0, -1)
            cboShortKey.AddItem("Shift+T", 0, 0, -1)
            cboShortKey.AddItem("Shift+U", 0, 0, -1)
            cboShortKey.AddItem("Shift+V", 0, 0, -1)
            cboShortKey.AddItem("Shift+W", 0, 0, -1)
            cboShortKey.AddItem("Shift+X", 0, 0, -1)
            cboShortKey.AddItem("Shift+Y", 0, 0, -1)
            cboShortKey.AddItem("Shift+Z", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+F1", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+F3", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+F4", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+F5", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+F6", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+F7", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+F8", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+F9", 0, 0, -1)
            cboShortKey.AddItem("Ctrl+F10", 0, 0, -1)
            cboShortKey.AddItem("Shift+F1", 0, 0, -1)
            cboShortKey.AddItem("Shift+F2", 0, 0, -1)
            cboShortKey.AddItem("Shift+F3", 0, 0, -1)
            cboShortKey.AddItem("Shift+F4", 0, 0, -1)
            cboShortKey.AddItem("Shift+F5", 0, 0, -1)
            cboShortKey.AddItem("Shift+F6", 0, 0, -1)
            cboShortKey.AddItem("Shift+F7", 0, 0, -1)
            cboShortKey.AddItem("Shift+F8", 0, 0, -1)
            cboShortKey.AddItem("Shift+F10", 0, 0, -1)
            cboShortKey.AddItem("Alt+F1", 0, 0, -1)
            cboShortKey.AddItem("Alt+F2", 0, 0, -1)
            cboShortKey.AddItem("Alt+F3", 0, 0, -1)
            cboShortKey.AddItem("Alt+F4", 0, 0, -1)
            cboShortKey.AddItem("Alt+F5", 0, 0, -1)
            cboShortKey.AddItem("Alt+F6", 0, 0, -1)
            cboShortKey.AddItem("Alt+F7", 0, 0, -1)
            cboShortKey.AddItem("Alt+F8", 0, 0, -1)
            cboShortKey.AddItem("Alt+F9", 0, 0, -1)
            cboShortKey.AddItem("Alt+F10", 0, 0, -1)
            ' "None" differs from the other entries only in passing an empty string as its data.
            cboShortKey.AddItem("None", 0, "", -1)
            ' Defaults to the first entry, Ctrl+A. In edit mode, Loadwindow then replaces the Text
            ' with the saved EasyKey.
            cboShortKey.SelectedIndex = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Entry point that the caller must use before showing the form. It fills both combo boxes and
    ''' then either loads the row with VchTypeID = RefId (edit mode) or clears the controls (new
    ''' mode). The flag is passed ByRef, but it is only copied into MblnEditMode and never written
    ''' back.
    ''' </summary>
    Public Sub Loadwindow(ByRef blnEditMode As Boolean, Optional ByVal RefId As Integer = 0)
        MblnEditMode = blnEditMode
        Try
            ' Clears the load types so repeated calls do not duplicate them. The ItemData values 0
            ' to 3 given here are what btnSave_Click stores as SortOrder.
            cboLoadType.Items.Clear()
            cboLoadType.AddItem("Centre", 0, "", -1)
            cboLoadType.AddItem("Left", 1, "", -1)
            cboLoadType.AddItem("Maximixed", 2, "", -1)
            cboLoadType.AddItem("Individual Window", 3, "", -1)
            ' Starts on Centre. In edit mode the saved SortOrder may replace this choice further
            ' down.
            cboLoadType.SelectedIndex = 0
            SetShortKeys()

            If MblnEditMode Then
                ' RefId is an Integer, so only a number can be concatenated into this query. The
                ' optional default of 0 looks up VchTypeID 0.
                rs.Open("select * from tblVchType where VchTypeID =" & RefId)
                ' If no row matches, the controls keep the defaults set above and the feature list
                ' is not rebuilt.
                If Not rs.eof Then
                    ' Keeping the ID in Tag is how btnSave_Click knows which row to update.
                    lblmasterName.Tag = rs.fields("VchTypeID")
                    lblmasterName.Text = rs.fields("VchType")
                    ' The saved SortOrder selects the matching load type, and an empty value keeps
                    ' Centre. VB's And evaluates both sides, so rs("SortOrder") is read even when
                    ' the list is empty.
                    If cboLoadType.Items.Count > 0 And rs("SortOrder").ToString <> "" Then cboLoadType.SelectItem(Val(rs("SortOrder").ToString))
                    ' Assigning Text shows the saved shortcut, even if that text is not one of the
                    ' listed entries.
                    cboShortKey.Text = rs.fields("EasyKey")
                    ' Must run before the next line. SetVchSettings clears the list, rebuilds it
                    ' and checks every entry, so applying the saved selection first would be wiped
                    ' out.
                    SetVchSettings(lblmasterName.Text)
                    ' Applies the stored GeneralSettings to the freshly built checklist.
                    lstFeatures.SelectItem(rs.fields("GeneralSettings"), True)
                End If
            Else
                ' New mode: Tag is reset to 0 and the label text is cleared, so btnSave_Click's
                ' blank-name check applies until a name is set.
                ClearControl()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the name label, its ID Tag and the shortcut text for a new record, then moves focus
    ''' to the load type. The feature list is left as it is.
    ''' </summary>
    Private Sub ClearControl()
        Try
            lblmasterName.Tag = 0
            lblmasterName.Text = ""
            cboShortKey.Text = ""
            If cboLoadType.Items.Count > 0 Then cboLoadType.ItemData(0)
            ' Focus moves to the load type, the first control the user is expected to change.
            cboLoadType.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub txtShortKey_KeyDown(sender As Object, e As KeyEventArgs) Handles cboShortKey.KeyDown

    End Sub

    Private Sub txtShortKey_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboShortKey.KeyPress

    End Sub


    ''' <summary>
    ''' Keeps every feature entry in step with the All box: checking it checks each entry, and
    ''' unchecking it clears each entry. Entries the user toggles one by one do not change the All
    ''' box.
    ''' </summary>
    Private Sub chkALL_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkALL.CheckedChanged
        Try
            ' Both branches loop by index over the current list, so an empty list makes this a
            ' no-op.
            If chkALL.Checked Then
                For i As Integer = 0 To lstFeatures.Items.Count - 1
                    lstFeatures.SetItemChecked(i, True)
                Next
            Else
                For i As Integer = 0 To lstFeatures.Items.Count - 1
                    lstFeatures.SetItemChecked(i, False)
                Next

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub lstFeatures_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstFeatures.SelectedIndexChanged

    End Sub

End Class
