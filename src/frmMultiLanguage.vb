' Loads a table of control texts into a grid, shows its English captions and lets the user fill in
' translated columns, either by hand or through the translator, then writes them back by ID.
' Clicking a table in lstTables calls LoadForm, which fills the grid and stores the table name in
' mTableName. btnSave_Click relies on that name, so a table must be loaded before saving. The
' translate-all handler repeats the load, translate and save steps for every listed table. Other
' handlers create per-language database files, reload the table list and translate item codes and
' names in tblItemmaster, all using the language kept in DCSApp.Strlanguage.
Imports System.io
Imports System.Security.Cryptography
Imports DCSCustomControls
Imports ZensaNo.DCS
Public Class frmMultiLanguage
  
    Dim ArabicInput As InputLanguage
    Private EnglishInput As InputLanguage
    Private Malayalaminput As InputLanguage
    Private mcONNECTIONsTRING As String
    ''' <summary>
    ''' Name of the table most recently loaded by LoadForm, used as the target of the UPDATE
    ''' statements in btnSave_Click.
    ''' </summary>
    Private mTableName As String

    Private Sub frmMultiLanguage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failing step is skipped rather than stopping the load, so the table list is still
        ' filled even if setting the language fails.
        On Error Resume Next
        Dim mWindowStyles As WindowStyles
        mWindowStyles = New WindowStyles
        Call mWindowStyles.changewindowColor(Me)
        dgv.AllowUserToAddRows = False
        ' The language choices come from the translator's own list, so the text later passed to
        ' translate matches a name it knows.
        cmbLanguage.Items.AddRange(GoogleTranslator.Translator.Languages.ToArray)
        ' Preselects the language already stored for the application.
        cmbLanguage.SelectedItem = DCSApp.Strlanguage
       Dim cm As new AccessControl
        cm.GetTableList(lstTables)

    End Sub
    ''' <summary>
    ''' Rebuilds the grid from the given table. The query's column order fixes the grid indexes used
    ''' everywhere else in the form: 0 ID, 2 ControlCaption, 4 ControlEnabledText, 5
    ''' ControlDisabledText, and 8 to 12 the localized LCaption, LinlineText, LTooltiptext,
    ''' LEnabledText and LdisabledText.
    ''' </summary>
    Sub LoadForm(TableName As String)
        Try
            mTableName = TableName
            Dim cm As New AccessControl
            ' The table name is concatenated into the SQL as given.
            cm.Open("Select ID,ControlName,ControlCaption,ControlToolTip,ControlEnabledText,ControlDisabledText,ControlInlineText,Maxlength,LCaption,LinlineText,LTooltiptext,LEnabledText,LdisabledText From " & TableName & " Order by ControlCaption")
            dgv.DataSource = cm.sqlDT
            ' Editing starts only on F2, so clicking cells while browsing does not open an editor.
            dgv.EditMode = DataGridViewEditMode.EditOnF2
            ' Of the first eight columns only column 2, the English caption, stays visible. It
            ' acts as the reference text beside the editable localized columns.
            dgv.Columns(0).Visible = False
            dgv.Columns(1).Visible = False
            dgv.Columns(3).Visible = False
            dgv.Columns(4).Visible = False
            dgv.Columns(5).Visible = False
            dgv.Columns(6).Visible = False
            dgv.Columns(7).Visible = False
            dgv.ReadOnly = False
            Dim r As DataGridViewRow
            ' The source columns 0 to 7 are locked per cell and the localized columns 8 to 12 are
            ' left editable. The grid itself is set editable first so these per-cell flags take
            ' effect.
            For i As Integer = 0 To dgv.Rows.Count - 1
                r = dgv.Rows(i)
                r.Cells(0).ReadOnly = True
                r.Cells(1).ReadOnly = True
                r.Cells(2).ReadOnly = True
                r.Cells(3).ReadOnly = True
                r.Cells(4).ReadOnly = True
                r.Cells(5).ReadOnly = True
                r.Cells(6).ReadOnly = True
                r.Cells(7).ReadOnly = True
                r.Cells(8).ReadOnly = False
                r.Cells(9).ReadOnly = False
                r.Cells(10).ReadOnly = False
                r.Cells(11).ReadOnly = False
                r.Cells(12).ReadOnly = False
            Next
        Catch ex As Exception
            ' Errors such as a table missing one of the selected columns are shown and leave the
            ' grid as it was before the failed load.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub dgv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick
        If dgv.SelectedRows.Count < 0 Then Exit Sub
    End Sub

    Private Sub dgv_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellEndEdit
        Dim mAccessControl As AccessControl
        mAccessControl = New AccessControl
    End Sub

    Private Sub lstTables_Click(sender As Object, e As EventArgs) Handles lstTables.Click
        ' Loads whichever table is selected in the list. The translate-all handler also calls this
        ' directly after changing the selection.
        LoadForm(lstTables.Text.ToString)
    End Sub

    ''' <summary>
    ''' Translates the loaded rows from English into the selected language. The caption (col 2) goes
    ''' to LCaption (col 8), the enabled text (col 4) to LEnabledText (col 11) and the disabled text
    ''' (col 5) to LdisabledText (col 12). Results stay in the grid until Save is pressed.
    ''' </summary>
    Private Sub btnTranslate_Click(sender As Object, e As EventArgs) Handles btnTranslate.Click
        Dim t As New GoogleTranslator.Translator
        Dim i As Integer
        Dim Translatedtext As String = String.Empty
        Dim MyList As String = Nothing
        If cmbLanguage.Text = "" Then Exit Sub
        Try
            For i = 0 To dgv.Rows.Count - 1
                Cursor = Cursors.WaitCursor
                ' The status label is repainted with Update for each row, because the loop runs on
                ' the UI thread and the label would otherwise not redraw until the loop ends.
                _lblStatus.Text = "Translating... " & dgv.Item(2, i).Value
                _lblStatus.Update()
                Translatedtext = t.translate(dgv.Item(2, i).Value, "English", cmbLanguage.Text, False)
                ' A translator error is reported per field and leaves that cell unchanged, and the
                ' loop continues with the next field.
                If t.Error Is Nothing Then
                    dgv.Item(8, i).Value = Translatedtext
                Else
                    MessageBox.Show(t.Error.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                Translatedtext = ""
                ' Blank enabled or disabled source texts are not sent to the translator.
                ' Translatedtext stays empty, so an empty string is written to the target cell
                ' when no error is pending.
                If Trim("" & dgv.Item(4, i).Value) <> "" Then
                    Translatedtext = t.translate(dgv.Item(4, i).Value, "English", cmbLanguage.Text, False)
                End If

                If t.Error Is Nothing Then
                    dgv.Item(11, i).Value = Translatedtext
                Else
                    MessageBox.Show(t.Error.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If

                Translatedtext = ""
                If Trim("" & dgv.Item(5, i).Value) <> "" Then
                    Translatedtext = t.translate(dgv.Item(5, i).Value, "English", cmbLanguage.Text, False)
                End If
                If t.Error Is Nothing Then
                    dgv.Item(12, i).Value = Translatedtext
                Else
                    MessageBox.Show(t.Error.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs after success or failure and reports the translator's TranslationTime in whole
            ' milliseconds.
            _lblStatus.Text = String.Format("Translated in {0} mSec", CInt(t.TranslationTime.TotalMilliseconds))
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Writes the five localized columns of every grid row back to mTableName, matching rows by the
    ''' hidden ID in column 0.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            ' Storing the selected language here keeps the application setting in line with the
            ' texts just saved.
            DCSApp.Strlanguage = cmbLanguage.SelectedItem
            Dim cmd As New AccessControl
            Dim i As Integer
            For i = 0 To dgv.Rows.Count - 1
                ' Prefixing with "" turns a null cell into an empty string, and Replace doubles
                ' single quotes so, for example, O'Neil is stored as O''Neil. Val turns the ID
                ' cell into a number, and a non-numeric value gives 0.
                cmd.Execute("Update " & mTableName & " Set LCaption='" & Replace("" & dgv.Item(8, i).Value, "'", "''") & "', LinlineText='" & Replace("" & dgv.Item(9, i).Value, "'", "''") & "', LTooltiptext='" & Replace("" & dgv.Item(10, i).Value, "'", "''") & "', LEnabledText='" & Replace("" & dgv.Item(11, i).Value, "'", "''") & "', LdisabledText='" & Replace("" & dgv.Item(12, i).Value, "'", "''") & "' Where ID=" & Val(dgv.Item(0, i).Value) & " ")
            Next i
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Handles both Click and SelectedIndexChanged so the stored language follows the combo box.
    ''' </summary>
    Private Sub cmbLanguage_Click(sender As Object, e As EventArgs) Handles cmbLanguage.Click, cmbLanguage.SelectedIndexChanged
        ' Only a change made while the combo box has focus is stored. A change made in code, such
        ' as the preselection in Load, is ignored.
        If Not Me.ActiveControl.Name = cmbLanguage.Name Then Exit Sub
        DCSApp.Strlanguage = cmbLanguage.Text        
    End Sub

    ''' <summary>
    ''' Stores the chosen language and refills lstTables from the database, disabling the button
    ''' while the list loads.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Button1.Enabled = False
            DCSApp.Strlanguage = cmbLanguage.Text
            Cursor = Cursors.WaitCursor
            Dim cm As New AccessControl
            cm.GetTableList(lstTables)
            Cursor = Cursors.Default
            Button1.Enabled = True
            MsgBox("done")
        Catch ex As Exception
            Cursor = Cursors.Default
            Button1.Enabled = True
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the translate, then save cycle for every table in lstTables. Each table is selected,
    ''' loaded through lstTables_Click, translated with translate1 and saved through btnSave_Click
    ''' before the next one is selected.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles bttranslateall.Click
        Dim t As New GoogleTranslator.Translator
        Dim i, i2 As Integer
        Dim Translatedtext As String = String.Empty
        Dim MyList As String = Nothing
        If cmbLanguage.Text = "" Then Exit Sub
        Try
            For i2 = 0 To lstTables.Items.Count - 1
                ' Selecting the item first is what makes lstTables.Text, and so the table LoadForm
                ' opens and mTableName, refer to this table.
                lstTables.SetSelected(i2, True)
                lstTables_Click(sender, e)
                For i = 0 To dgv.Rows.Count - 1
                    Cursor = Cursors.WaitCursor
                    _lblStatus.Text = "Translating... " & dgv.Item(2, i).Value
                    _lblStatus.Update()
                    ' Waits one second before each row's translation requests, spacing out calls
                    ' to the translation service across a long run.
                    System.Threading.Thread.Sleep(1000)
                    Translatedtext = t.translate1(dgv.Item(2, i).Value, "English", cmbLanguage.Text, False)
                    If t.Error Is Nothing Then
                        dgv.Item(8, i).Value = Translatedtext
                    Else
                        MessageBox.Show(t.Error.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                    Translatedtext = ""
                    If Trim("" & dgv.Item(4, i).Value) <> "" Then
                        Translatedtext = t.translate1(dgv.Item(4, i).Value, "English", cmbLanguage.Text, False)
                    End If

                    If t.Error Is Nothing Then
                        dgv.Item(11, i).Value = Translatedtext
                    Else
                        MessageBox.Show(t.Error.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                    Translatedtext = ""
                    If Trim("" & dgv.Item(5, i).Value) <> "" Then
                        Translatedtext = t.translate1(dgv.Item(5, i).Value, "English", cmbLanguage.Text, False)
                    End If
                    If t.Error Is Nothing Then
                        dgv.Item(12, i).Value = Translatedtext
                    Else
                        MessageBox.Show(t.Error.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                Next
                ' Saving inside the outer loop is required, because loading the next table
                ' replaces both the grid and mTableName.
                btnSave_Click(sender, e)
            Next i2
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            _lblStatus.Text = String.Format("Translated in {0} mSec", CInt(t.TranslationTime.TotalMilliseconds))
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Makes sure the database files for the chosen language and for English exist, then calls
    ''' CreateLanguageFile for a fixed list of forms. Some forms appear in the list more than once.
    ''' </summary>
    Private Sub btnCReateTables_Click(sender As Object, e As EventArgs) Handles btnCReateTables.Click
        Try
            ' English is the source language, so no separate table set is built for it. The
            ' comparison is against the exact text "English".
            If cmbLanguage.Text = "English" Then
                MsgBox("Language selected is english. Conversion aborted", MsgBoxStyle.Information)
                Exit Sub
            End If
            DCSApp.Strlanguage = cmbLanguage.Text
            btnCReateTables.Enabled = False
            Cursor = Cursors.WaitCursor
            DCSApp.Strlanguage = cmbLanguage.Text
            ' A missing language file is created by copying model.mdb. If the language is Arabic,
            ' for example, the copy is Resources\Language\Arabic.mdb under the startup folder.
            ' CreateDirectory has no effect when the folder already exists.
            If Not My.Computer.FileSystem.FileExists(Application.StartupPath & "\Resources\Language\" & DCSApp.Strlanguage & ".mdb") Then
                My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\Resources\Language")
                My.Computer.FileSystem.CopyFile(Application.StartupPath & "\Resources\Language\model.mdb", Application.StartupPath & "\Resources\Language\" & DCSApp.Strlanguage & ".mdb", True)
            End If
            If Not My.Computer.FileSystem.FileExists(Application.StartupPath & "\Resources\Language\english.mdb") Then
                My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\Resources\Language")
                My.Computer.FileSystem.CopyFile(Application.StartupPath & "\Resources\Language\model.mdb", Application.StartupPath & "\Resources\Language\english.mdb", True)
            End If
            ' Builds a Jet OLEDB connection string that points at the selected language's file.
            mcONNECTIONsTRING = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\Resources\Language\" & DCSApp.Strlanguage & ".mdb;Persist Security Info=True;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
            Dim mycontrol As New mylanguage
            mycontrol.CreateLanguageFile(frmDashBoard)
            mycontrol.CreateLanguageFile(frmgiftVoucherView)
            mycontrol.CreateLanguageFile(frmVouchertype)
            mycontrol.CreateLanguageFile(frmBatchShifting)
            mycontrol.CreateLanguageFile(frmBackupManager)
            mycontrol.CreateLanguageFile(frmMessagingMaster)
            mycontrol.CreateLanguageFile(frmOffers)
            mycontrol.CreateLanguageFile(frmtransaction)
            mycontrol.CreateLanguageFile(frmInwardtransaction)
            mycontrol.CreateLanguageFile(frmRepacking)
            mycontrol.CreateLanguageFile(frmOnlineSales)
            mycontrol.CreateLanguageFile(frmTouchEntry)
            mycontrol.CreateLanguageFile(frmStates)
            mycontrol.CreateLanguageFile(frmCategory)
            mycontrol.CreateLanguageFile(frmDepartment)
            mycontrol.CreateLanguageFile(frmChangePassword)
            mycontrol.CreateLanguageFile(frmCounterMaster)
            mycontrol.CreateLanguageFile(frmCashCounter)
            mycontrol.CreateLanguageFile(frmAgent)
            mycontrol.CreateLanguageFile(frmArea)
            mycontrol.CreateLanguageFile(frmcashDesk)
            mycontrol.CreateLanguageFile(frmtransaction)
            mycontrol.CreateLanguageFile(frmCommandWindow)
            mycontrol.CreateLanguageFile(frmCompanySettings)
            mycontrol.CreateLanguageFile(frmCostCentre)
            mycontrol.CreateLanguageFile(frmCurrency)
            mycontrol.CreateLanguageFile(FrmCurrencyExchage)
            mycontrol.CreateLanguageFile(frmEditWindow)
            mycontrol.CreateLanguageFile(frmEmployee)
            mycontrol.CreateLanguageFile(frmEmployeeCategory)
            mycontrol.CreateLanguageFile(frmExplorer)
            mycontrol.CreateLanguageFile(frmItemMaster)
            mycontrol.CreateLanguageFile(frmItemBatch)
            mycontrol.CreateLanguageFile(frmItemAnalysis)
            mycontrol.CreateLanguageFile(frmSubwindow)
            mycontrol.CreateLanguageFile(frmsubWindowLedger)
            mycontrol.CreateLanguageFile(frmLedger)
            mycontrol.CreateLanguageFile(frmMasterSettings)
            mycontrol.CreateLanguageFile(frmTaxClass)
            mycontrol.CreateLanguageFile(frmReceiptGST)
            mycontrol.CreateLanguageFile(frmRegistration)
            mycontrol.CreateLanguageFile(frmReportDesigner)
            mycontrol.CreateLanguageFile(frmMyreports)
            mycontrol.CreateLanguageFile(frmSubwindow)
            mycontrol.CreateLanguageFile(frmsubWindowLedger)
            mycontrol.CreateLanguageFile(frmTaxMode)
            mycontrol.CreateLanguageFile(frmHsnCode)
            mycontrol.CreateLanguageFile(frmsettings)
            mycontrol.CreateLanguageFile(frmProductGroup)
            mycontrol.CreateLanguageFile(frmManufacturer)
            mycontrol.CreateLanguageFile(frmCategory)
            mycontrol.CreateLanguageFile(frmDepartment)
            mycontrol.CreateLanguageFile(frmSearchFast)
            mycontrol.CreateLanguageFile(frmProductGroup)
            mycontrol.CreateLanguageFile(frmServerName)
            mycontrol.CreateLanguageFile(frmSplash)
            mycontrol.CreateLanguageFile(frmUser)
            mycontrol.CreateLanguageFile(frmUserGroup)
            mycontrol.CreateLanguageFile(frmDataMigration)
            mycontrol.CreateLanguageFile(frmDeviceIntegration)
            mycontrol.CreateLanguageFile(frmBarCode)
            mycontrol.CreateLanguageFile(frmBoardRate)
            mycontrol.CreateLanguageFile(frmTaxMode)
            mycontrol.CreateLanguageFile(frmMyreports)
            mycontrol.CreateLanguageFile(frmStates)
            mycontrol.CreateLanguageFile(frmUnit)
            mycontrol.CreateLanguageFile(frmAccountsGroup)
            mycontrol.CreateLanguageFile(frmRepacking)
            mycontrol.CreateLanguageFile(frmBatchDeactivator)
            mycontrol.CreateLanguageFile(frmcustomerpointsSettling)
            mycontrol.CreateLanguageFile(frmGroupItem)
            mycontrol.CreateLanguageFile(frmChequeRegister)
            mycontrol.CreateLanguageFile(frmOffers)
        Catch ex As Exception
            MsgBox((ex.Message))
            Cursor = Cursors.Default
        End Try
        ' These steps run after the Try block whether or not an exception occurred, so the button
        ' is re-enabled and the completion message appears in both cases.
        Cursor = Cursors.Default
        btnCReateTables.Enabled = True
        MsgBox("Language table creation over. Next step is fill the tables and translate the values to language", MsgBoxStyle.Information)


    End Sub
    ''' <summary>
    ''' After confirmation, walks tblItemmaster in ItemCode order and stores translated versions of
    ''' each item's code and name in the Unicode columns. It translates into DCSApp.Strlanguage, not
    ''' the current combo box text.
    ''' </summary>
    Private Sub cmdConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConvert.Click
        If MsgBox(" Do you want to convert itemname and codes automatically to regional languages", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Try
            cmdConvert.Enabled = False
            Dim cm As New sqlControl
            Dim t As New GoogleTranslator.Translator
            cm.Open("Select * from tblItemmaster Order by ItemCode")
            Dim cm2 As New sqlControl
            While Not cm.eof
                ' The N prefix marks the literals as Unicode so non-Latin results are kept. Quotes
                ' in the translated text are doubled, while ItemID is concatenated as read.
                cm2.Execute("update tblItemmaster set itemCodeUniCode=N'" & Replace(t.translate1(cm("ItemCode"), "English", DCSApp.Strlanguage, False), "'", "''") & "', ItemNameUniCode=N'" & Replace(t.translate1(cm("Itemname"), "English", DCSApp.Strlanguage, False), "'", "''") & "' where ItemID=" & cm("ItemID"))
                cm.MoveNext()
            End While
            MsgBox("Done")
            cmdConvert.Enabled = True
        Catch ex As Exception
            ' The button is re-enabled on both the success path and the error path, so a failed
            ' run can be retried.
            cmdConvert.Enabled = True
            MsgBox(ex.Message)
        End Try

    End Sub

  
    Private Sub lstTables_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTables.SelectedIndexChanged

    End Sub
End Class
