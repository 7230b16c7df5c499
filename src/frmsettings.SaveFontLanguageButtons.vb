' Saves the settings window in one pass: the options go to AppSettingsManage by key name, then the
' company profile and price lists are written, then the font and colours go into My.Settings. The
' steps run in a fixed order inside one Try, so an exception stops the remaining steps, and
' whatever was saved before it stays saved. The font dialog fills the same font name and size
' boxes that the save reads later.
Partial Public Class frmsettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves every tab but the mobile app one (btnSaveAppSettings): the options fillData loads
    ''' (tblAppSettings), the company profile, the price lists, and the font and colours (My.Settings).
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            ' The wait cursor is reset on both the success path and the error path, so neither
            ' path leaves it showing.
            Me.Cursor = Cursors.WaitCursor
            ' Turns a toggle's Checked state into the text "1" or "0", the same encoding used for
            ' chkAutobackup further down.
            Dim Tgs = Function(t As JCS.ToggleSwitch) IIf(t.Checked, "1", "0")
            AppSettingsManage("BatchcodePrefix", True, txtBarcodeprefix.Text)
            AppSettingsManage("blnCustomercardOffers", True, Tgs(tgsCustomerCardOffers))
            AppSettingsManage("BLNBATCHCODE", True, Tgs(tgsBarCode))
            AppSettingsManage("blnlanguagerightToLeft", True, Tgs(tgsLanguageRightToleft))
            AppSettingsManage("blnCostcentre", True, Tgs(tgsCostCentre))
            AppSettingsManage("BlnArea", True, Tgs(tgsArea))
            AppSettingsManage("BLNUnit", True, Tgs(tgsUnit))
            AppSettingsManage("BLNUnicodeAutoConvert", True, Tgs(tgsUnicodeAutoConvert))
            AppSettingsManage("BlnExpiry", True, Tgs(tgsExpiry))
            AppSettingsManage("blnsms", True, Tgs(tgsSMS))
            AppSettingsManage("BlnSerialNo", True, Tgs(tgsSerialNotracking))
            AppSettingsManage("blnAgent", True, Tgs(tgsAgent))
            AppSettingsManage("TaxAndDutiesSettings", True, cmbTaxAndDuties.Text)
            AppSettingsManage("FormatText", True, cboFormatText.Text)
            AppSettingsManage("Denominations", True, txtDenominations.Text)
            AppSettingsManage("Language", True, cmbLanguage.Text)
            AppSettingsManage("AlternateLanguage", True, cmbAlternateLanguage.Text)
            AppSettingsManage("LanguageTest", True, txtLanguageTest.Text)
            AppSettingsManage("CurrencyDecimals", True, cmbCurrencyDecimals.Text)
            AppSettingsManage("Inwords", True, cmbInWords.Text)
            AppSettingsManage("MajorCurrency", True, txtMajorCurrency.Text)
            AppSettingsManage("MajorCurrencySymbol", True, txtMajorCurrencySymbol.Text)
            AppSettingsManage("MinorCurrency", True, txtMinorCurrency.Text)
            AppSettingsManage("MinorCurrencySymbol", True, txtMinorCurrencySymbol.Text)
            AppSettingsManage("QtyDecimalFormat", True, cmbQtyDecimalFormat.Text)
            AppSettingsManage("MultiCurrency", True, Tgs(tgsMultiCurrency))
            AppSettingsManage("MiddleEastCurrency", True, Tgs(tgsMiddleEastCurrency))
            AppSettingsManage("DayBookPrefix", True, Tgs(tgsDayBookPrefix))
            AppSettingsManage("VerticalStatementsOfAccounts", True, Tgs(tgsVerticalStatements))
            AppSettingsManage("CommaSeparationFormatInAcounting", True, cmbCommaSeparated.Text)
            AppSettingsManage("DefaultDatePeriodForReports", True, cmbDefaultDatePeriodForReport.Text)
            AppSettingsManage("PasswordToSenDEmail", True, txtPasswordofEmail.Text)
            AppSettingsManage("EmailToSendMails", True, txtEmailIDToSentMaills.Text)
            AppSettingsManage("APIClientID", True, txtAPIClientID.Text)
            AppSettingsManage("SecretKey", True, txtSecretKey.Text)
            AppSettingsManage("CustomerAccountGroup", True, chkLCustomerAccGrps.GetCheckedItemDataString())
            AppSettingsManage("SupplierAccountGroup", True, chkLSupplierAccgrps.GetCheckedItemDataString())
            ' With nothing selected, SelectedIndex is -1 and ItemData cannot be read, so no backup
            ' interval is passed in that case.
            If cboBackupInterval.SelectedIndex >= 0 Then AppSettingsManage("intBackupInterval", True, cboBackupInterval.ItemData(cboBackupInterval.SelectedIndex))
            AppSettingsManage("BLNAUTOBACKUP", True, IIf(chkAutobackup.Checked, "1", "0"))
            AppSettingsManage("StrBackupString", True, txtBackupPath1.Text)
            AppSettingsManage("StrBackupString2", True, txtBackupPath2.Text)
            AppSettingsManage("StrBackupString3", True, txtBackupPath3.Text)
            AppSettingsManage("StrBackupString4", True, txtBackupPath4.Text)
            ' insertcompanydetails catches its own exceptions and shows its own message box, so a
            ' failed company save does not reach the Catch below, and the "Settings saved" message
            ' still appears afterwards.
            insertcompanydetails()
            insertpricelist()
            My.Settings.FontName = txtFontName.Text
            ' Val reads only the leading number, so "12.5" gives 12.5 and non-numeric text gives
            ' 0.
            My.Settings.FontSize = CSng(Val(txtFontSize.Text))
            My.Settings.MyBGColor = lblwindowBlackColor.BackColor
            My.Settings.MyContrastColor = lblContrastBackColor.BackColor
            My.Settings.MyTitlebarColor = lblTitleBarColor.BackColor
            My.Settings.MyButtonHOverColor = lblButtonHover.BackColor
            ' Writes the values assigned above to the user settings store. Without it they would
            ' last only until the application closes.
            My.Settings.Save()
            Me.Cursor = Cursors.Default
            MsgBox("Settings saved", MsgBoxStyle.Information)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' Any failure before this point leaves the settings that were already written in
            ' place. Only the steps after the failing one are skipped.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Picks the application font; the font labels open the same dialog.
    ''' </summary>
    Private Sub BtnFont_Click(sender As Object, e As EventArgs) Handles BtnFont.Click, txtFontName.Click, txtFontSize.Click
        Try
            Dim dlg As New FontDialog
            ' Starts the dialog on the current choice. Non-numeric size text gives a size of 0,
            ' which the Font constructor rejects with an exception, and that exception is shown by
            ' the Catch below.
            dlg.Font = New Font(txtFontName.Text, CSng(Val(txtFontSize.Text)))
            If dlg.ShowDialog() = DialogResult.OK Then
                txtFontName.Text = dlg.Font.Name
                ' Font.Size is a Single and is turned into text on assignment, so a size of 9.75
                ' appears as "9.75" and is read back by Val when saving.
                txtFontSize.Text = dlg.Font.Size
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the language file creator (frmMultiLanguage on this window's table).
    ''' </summary>
    Private Sub btCReateLanguage_Click(sender As Object, e As EventArgs) Handles btCReateLanguage.Click
        LoadForm("UNICODE LANGUAGE EDITOR", False, 0, False, 0, 0, False, False, Nothing, False, Nothing, "")
    End Sub

End Class
