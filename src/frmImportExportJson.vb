' Lets the user export one stock voucher to a JSON file with the .exim extension, or pick such a
' file to import. setwindow must be called before the form loads: it records the voucher identity
' and the mode, and the Load handler reads that mode to show or hide the Import button column
' before listing files from the saved folder. Export serializes a freshly built
' clstransactionStockJournal with Json.NET and writes it under a name whose underscore-separated
' parts the file list parses back. Clicking a file row deserializes it and compares its settings
' with DCSApp's. A later click on that row's Import button, with no mismatch, stores the file path
' in DCSApp.jsonGlobalFileName and closes the form.
Imports Newtonsoft.Json
Imports System.IO

Public Class frmImportExportJson
    Public Mtrans As clstransactionStockJournal
    Public MVchTypeID As Long
    Public MParentVchTypeID As Long
    Public MParentVchType As String
    Public MInvID As Long
    Public mVoucherNo As String
    Public MVchDate As String
    ''' <summary>
    ''' Set only by setwindow and read by the Load handler, so setwindow has to run before the form
    ''' is first shown; otherwise the Import column stays visible.
    ''' </summary>
    Public MBlnExport As Boolean
    ' Row whose details the labels currently show, or -1 when none.
    Private MDetailsRowIndex As Integer = -1
    ''' <summary>
    ''' Clears DCSApp.jsonGlobalFileName so that it holds a path only after dgvfiles_CellClick
    ''' accepts an Import. Parent type IDs 1 to 6 map to names used in the title and the export file
    ''' name. Any other ID leaves MParentVchType at its previous value.
    ''' </summary>
    Public Sub setwindow(ByVal InvID As Long, ByVal vchtypeID As Long, ByVal ParentVchtypeID As Long, ByVal blnExport As Boolean, ByVal VoucherNo As String, ByVal VchDate As String)
        DCSApp.jsonGlobalFileName = ""
        MVchTypeID = vchtypeID
        MParentVchTypeID = ParentVchtypeID
        MInvID = InvID
        mVoucherNo = VoucherNo
        MVchDate = VchDate
        Select Case MParentVchTypeID
            Case 1
                MParentVchType = "SALES"
            Case 2
                MParentVchType = "PURCHASE"
            Case 3
                MParentVchType = "SALESRETURN"
            Case 4
                MParentVchType = "PURCHASERETURN"
            Case 5
                MParentVchType = "DELIVERYNOTE"
            Case 6
                MParentVchType = "RECEIPTNOTE"
        End Select
        MBlnExport = blnExport
        If blnExport Then
            btnExport.Visible = True
            Me.Text = "Export Voucher [" & MParentVchType & "]"
            chkSrateasPrate.Visible = False
        Else
            Me.Text = "Import Voucher [" & MParentVchType & "]"
            btnExport.Visible = False
            chkSrateasPrate.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from every .exim file under txtBackupPath, subfolders included, then shows
    ''' the first row's details by calling dgvfiles_CellClick directly.
    ''' </summary>
    Private Sub listfilenames()
        Try
            dgvfiles.Rows.Clear()
            Dim files As List(Of FileInfo) = Get_Files(txtBackupPath.Text, SearchOption.AllDirectories, ".exim")
            For Each p In files
                Dim Fileparts() As String
                Dim objClsFileOperation As New mdlMain.ClsFileOperation
                Fileparts = p.Name.Split("_"c)
                Dim blnAlreadyCreated As Boolean = False
                Dim ReadJson = objClsFileOperation.FileOperation(p.FullName, True, "", False)
                ' A file is listed only when its text contains the //WAITING// marker;
                ' blnAlreadyCreated is False exactly in that case.
                If InStr(ReadJson, "//WAITING//") > 0 Then
                    blnAlreadyCreated = False
                Else
                    blnAlreadyCreated = True
                End If
                ' Needs at least four underscore-separated parts, as in the export name
                ' "A12_D_SALES_CCNAME.exim", which splits into A12, D, SALES and CCNAME.exim;
                ' parts 0 to 2 fill number, date and type, so an underscore inside the voucher
                ' number shifts these columns.
                If UBound(Fileparts) >= 3 And blnAlreadyCreated = False Then
                    dgvfiles.Rows.Add("")
                    dgvfiles.Item("filefullpath", dgvfiles.Rows.Count - 1).Value = p.FullName
                    dgvfiles.Item("vchNo", dgvfiles.Rows.Count - 1).Value = Fileparts(0)
                    dgvfiles.Item("vchdate", dgvfiles.Rows.Count - 1).Value = Fileparts(1)
                    dgvfiles.Item("vchType", dgvfiles.Rows.Count - 1).Value = Fileparts(2)
                    dgvfiles.Item("Costcentre", dgvfiles.Rows.Count - 1).Value = p.CreationTime
                End If

            Next
            ' The trailing blank row is never a file, and dgvfiles_CellClick ignores the last row
            ' through its Rows.Count - 1 check. With no matching files this blank row is row 0, so
            ' the call below does nothing.
            dgvfiles.Rows.Add("")
            dgvfiles.ClearSelection()
            ' Cell 1 is used because column 0, the full path, is hidden and cannot be made
            ' current. CurrentCell is set before the call because dgvfiles_CellClick reads the
            ' path from CurrentCell's row rather than from the event's row index.
            dgvfiles.CurrentCell = dgvfiles.Rows(0).Cells(1)
            dgvfiles.Rows(0).Selected = True
            dgvfiles_CellClick(dgvfiles, New DataGridViewCellEventArgs(1, 0))
        Catch ex As Exception
            MsgBox("Please choose a valid folder ..unable to get files " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Strips a leading * from ext and then prefixes one, so ".exim" and "*.exim" both give the
    ''' pattern *.exim. The optional word is matched case-insensitively against the full path, and
    ''' the empty default matches every file. On an exception the function ends without Return and
    ''' yields Nothing, so listfilenames' loop throws into its own handler and shows the folder
    ''' message.
    ''' </summary>
    Private Function Get_Files(ByVal directoryPath As String, ByVal recursive As SearchOption,
    ByVal ext As String, Optional ByVal with_word_in_filename As String = "") As List(Of FileInfo)

        Try
            Return Directory.GetFiles(directoryPath, "*" & If(ext.StartsWith("*"), ext.Substring(1), ext), recursive) _
                        .Where(Function(o)
                                   Return o.ToLower.Contains(with_word_in_filename.ToLower)
                               End Function).Select(Function(p) New IO.FileInfo(p)).ToList
        Catch ex As Exception
        End Try

    End Function
    Private Sub btnbrowsebackup1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbrowsebackup1.Click
        Try
            Dim backfolderpath As New FolderBrowserDialog
            backfolderpath.ShowNewFolderButton = True
            ' An empty path box is seeded with Backups\EXPORTIMPORT under the application
            ' directory, so the dialog opens there.
            If Trim(txtBackupPath.Text) = "" Then
                txtBackupPath.Text = My.Application.Info.DirectoryPath.ToString & "\Backups\EXPORTIMPORT"
            End If
            backfolderpath.RootFolder = Environment.SpecialFolder.MyComputer
            backfolderpath.SelectedPath = txtBackupPath.Text
            If backfolderpath.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtBackupPath.Text = backfolderpath.SelectedPath
            End If

            ' Runs whether or not the dialog was confirmed, so the current text is saved under
            ' JSONEXPORT and the list is refreshed even on Cancel; the Load handler calls the same
            ' key with False and takes the result as its path.
            AppSettingsManage("JSONEXPORT", True, txtBackupPath.Text)
            listfilenames()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub frmImportExportJson_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' The JSONEXPORT folder, with Backups under the application directory passed as the
            ' default.
            txtBackupPath.Text = AppSettingsManage("JSONEXPORT", False, My.Application.Info.DirectoryPath.ToString & "\Backups")
            ' Columns are built in code in a fixed order. listfilenames relies on index 1 being
            ' the first visible column and on these names when it fills rows.
            dgvfiles.Columns.Clear()
            Dim DataGridTextColumnFullFilePath As DataGridViewTextBoxColumn
            DataGridTextColumnFullFilePath = New DataGridViewTextBoxColumn()
            DataGridTextColumnFullFilePath.Width = 100
            DataGridTextColumnFullFilePath.Name = "filefullpath"
            DataGridTextColumnFullFilePath.HeaderText = "Filepath"
            DataGridTextColumnFullFilePath.Visible = False
            DataGridTextColumnFullFilePath.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            dgvfiles.Columns.Add(DataGridTextColumnFullFilePath)
            Dim DataGridTextColumnvchNo As DataGridViewTextBoxColumn
            DataGridTextColumnvchNo = New DataGridViewTextBoxColumn()
            DataGridTextColumnvchNo.Width = 100
            DataGridTextColumnvchNo.Name = "vchNo"
            DataGridTextColumnvchNo.HeaderText = "VoucherNo"
            DataGridTextColumnvchNo.Visible = True
            DataGridTextColumnvchNo.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            dgvfiles.Columns.Add(DataGridTextColumnvchNo)
            Dim DataGridTextColumnvchdate As DataGridViewTextBoxColumn
            DataGridTextColumnvchdate = New DataGridViewTextBoxColumn()
            DataGridTextColumnvchdate.Width = 100
            DataGridTextColumnvchdate.Name = "vchdate"
            DataGridTextColumnvchdate.HeaderText = "VoucherDate"
            DataGridTextColumnvchdate.Visible = True
            DataGridTextColumnvchdate.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            dgvfiles.Columns.Add(DataGridTextColumnvchdate)

            Dim DatagridtextcolumnVchtype As DataGridViewTextBoxColumn
            DatagridtextcolumnVchtype = New DataGridViewTextBoxColumn()
            DatagridtextcolumnVchtype.Width = 100
            DatagridtextcolumnVchtype.HeaderText = "VoucherType"
            DatagridtextcolumnVchtype.Name = "vchType"
            DatagridtextcolumnVchtype.Visible = True
            DatagridtextcolumnVchtype.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            dgvfiles.Columns.Add(DatagridtextcolumnVchtype)

            Dim Datagridcolumncreationdate As DataGridViewTextBoxColumn
            Datagridcolumncreationdate = New DataGridViewTextBoxColumn()
            Datagridcolumncreationdate.Width = 100
            Datagridcolumncreationdate.HeaderText = "CreationDate"
            Datagridcolumncreationdate.Name = "CostCentre"
            Datagridcolumncreationdate.Visible = True
            Datagridcolumncreationdate.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            dgvfiles.Columns.Add(Datagridcolumncreationdate)

            ' UseColumnTextForButtonValue makes each button cell's Value read as the column Text
            ' "Import", which is the string dgvfiles_CellClick compares against.
            Dim Datagridcolumnbutton As New DataGridViewButtonColumn
            Datagridcolumnbutton.Width = 100
            Datagridcolumnbutton.HeaderText = "Import"
            Datagridcolumnbutton.UseColumnTextForButtonValue = True
            Datagridcolumnbutton.Name = "Import"
            If MBlnExport = True Then
                Datagridcolumnbutton.Visible = False
            Else
                Datagridcolumnbutton.Visible = True
            End If
            Datagridcolumnbutton.Text = "Import"
            Datagridcolumnbutton.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            Datagridcolumnbutton.FlatStyle = FlatStyle.Flat
            Datagridcolumnbutton.CellTemplate.Style.BackColor = Color.CadetBlue
            dgvfiles.Columns.Add(Datagridcolumnbutton)
            dgvfiles.BackgroundColor = Me.BackColor
            Dim wwinedlemainr As New mdlMain.WindowStyles
            wwinedlemainr.changewindowColor(Me, TableLayoutPanelDCS1)
            ' Called only after the columns exist, since listfilenames fills them by name.
            listfilenames()
            lblTimeOrder.BackColor = Color.DarkGray
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ' The constructor loads the voucher; JsonCreatedSuccess on its Mysettings decides whether
        ' anything is written.
        Dim objclsStock As New clstransactionStockJournal(Val(MInvID), MVchTypeID, MParentVchTypeID)
        If objclsStock.Mysettings.JsonCreatedSuccess = False Then
            MsgBox("Export failed ", vbCritical)
        Else
            ' The whole object is serialized, including the Mysettings block that the import side
            ' compares with DCSApp.
            Dim jsonText As String = JsonConvert.SerializeObject(objclsStock)
            ' Removes backslashes, slashes, dots and spaces so the number fits in a file name; for
            ' example "A/12 .5" becomes "A125". A number made only of these characters becomes
            ' empty and is refused below.
            mVoucherNo = mVoucherNo.Replace("\", "").Replace("/", "").Replace(".", "").Replace(" ", "")
            If mVoucherNo = "" Then
                MsgBox("Please select a valid file to export", vbCritical)
            Else
                Dim objClsFileOperation As New mdlMain.ClsFileOperation
                ' The pattern No_Date_Type_CCNAME.exim gives the four underscore parts that
                ' listfilenames requires.
                Dim FileName As String = txtBackupPath.Text & "\" & mVoucherNo & "_" & MVchDate & "_" & MParentVchType & "_CCNAME" & ".exim"
                objClsFileOperation.FileOperation(FileName, False, jsonText, False)
                NotifyIcon("JSON export file saved to", FileName, 5000)
                listfilenames()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Left empty; clicks on the Import button are handled in dgvfiles_CellClick.
    ''' </summary>
    Private Sub dgvfiles_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvfiles.CellContentClick
    End Sub
    ''' <summary>
    ''' Handles both showing a file's details and accepting an import, so an Import click only works
    ''' once that row's details are loaded. The first Try accepts the import, and the second loads
    ''' the details.
    ''' </summary>
    Private Sub dgvfiles_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvfiles.CellClick
        Try
            Me.Cursor = Cursors.AppStarting
            ' Skips the trailing blank row and the header row (index -1). An Exit Sub inside Try
            ' still runs Finally, which restores the cursor.
            If dgvfiles.Rows.Count - 1 <= e.RowIndex Then Exit Sub
            If e.RowIndex < 0 Then
                Exit Sub
            End If
            Dim Selectedcell As String = dgvfiles.CurrentCell.Value
            ' An Import click on a row whose details are not shown falls through, so the block
            ' below loads that row's details first.
            If Selectedcell = "Import" And MDetailsRowIndex = e.RowIndex Then
                ' This checks the snapshot text left by the click that showed this row. Import goes
                ' ahead only when no mismatch name has been appended.
                If txtWarnings.Text = "READY TO DOWNLOAD" Then
                    DCSApp.jsonGlobalFileName = dgvfiles.Item("filefullpath", dgvfiles.CurrentCell.RowIndex).Value
                    Me.Close()
                    Exit Sub
                End If
                ' For example, a batch and tax mismatch leaves "READY TO DOWNLOADBatchTax", so the
                ' message shows that text right after "Kindly Correct".
                MsgBox("Kindly Correct" & txtWarnings.Text, vbCritical)
                Exit Sub
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        Finally
            Me.Cursor = Cursors.Default
        End Try
        ' Reached when the click was not on the Import button, when the Import row's details are
        ' not shown yet, or when the block above threw.
        Try
            Me.Cursor = Cursors.AppStarting
            If dgvfiles.Rows.Count - 1 <= e.RowIndex Then Exit Sub
            If e.RowIndex < 0 Then
                Exit Sub
            End If
            ' Reads the path from CurrentCell's row rather than e.RowIndex; listfilenames keeps
            ' the two equal for its direct call.
            Dim FileName As String = dgvfiles.Item("filefullpath", dgvfiles.CurrentCell.RowIndex).Value
            Dim objClsFileOperation As New mdlMain.ClsFileOperation
            Dim ReadJson As String = ""
            ReadJson = objClsFileOperation.FileOperation(FileName, True, "", False)

            ' Empty or malformed JSON throws here or at Mysettings. The exception is caught below,
            ' which puts its message in the warnings so Import is refused.
            Dim Mtransstockjournal As clstransactionStockJournal = JsonConvert.DeserializeObject(Of clstransactionStockJournal)(ReadJson)
            ' Starts from the ready text and appends a name for each setting that differs from
            ' DCSApp's. Only when nothing is appended does the Import check in the first block
            ' pass.
            Dim MFeatures As String = "READY TO DOWNLOAD"
            If Not Mtransstockjournal.Mysettings.blnBatchCode = DCSApp.blnBatchCode Then
                MFeatures = MFeatures & "Batch"
            End If
            If Not Mtransstockjournal.Mysettings.BlnCostCentre = DCSApp.BlnCostCentre Then
                MFeatures = MFeatures & "CostCentre"
            End If
            If Not Mtransstockjournal.Mysettings.BlnExpiry = DCSApp.BlnExpiry Then
                MFeatures = MFeatures & "Expiry"
            End If
            If Not Mtransstockjournal.Mysettings.blnunit = DCSApp.blnunit Then
                MFeatures = MFeatures & "Unit"
            End If

            If Not Mtransstockjournal.Mysettings.IntTaxmodeNONEVATGST = DCSApp.IntTaxmodeNONEVATGST Then
                MFeatures = MFeatures & "Tax"
            End If
            ' The exporting program's version must equal this one's exactly.
            If Not Mtransstockjournal.Mysettings.VersionNumber = DCSApp.VersionNumber Then
                MFeatures = MFeatures & "version"
            End If

            If Not Mtransstockjournal.Mysettings.BlnPriceList = DCSApp.BlnPriceList Then
                MFeatures = MFeatures & "Pricelist"
            End If
            txtExeVErsion.Text = Mtransstockjournal.Mysettings.VersionNumber
            txtSourceCompany.Text = Mtransstockjournal.Mysettings.CompanyCode
            txtVoucherType.Text = Mtransstockjournal.Mysettings.VoucherType
            txtFeatures.Text = Mtransstockjournal.Mysettings.IMPORTSTATUS
            txtWarnings.Text = MFeatures
            txtVchDate.Text = Mtransstockjournal.InvDate & "-" & Mtransstockjournal.BillTime
            txtVchNo.Text = Mtransstockjournal.InvNo
            ' A missing transItems list throws here and ends in the Catch below.
            txtNoOfItems.Text = Mtransstockjournal.transItems.Count
            txtvchValue.Text = Mtransstockjournal.BillAmt
            txtCompatiable.Text = ""
            ' Recorded only after every field is filled, so a row whose file fails to load never
            ' counts as shown.
            MDetailsRowIndex = e.RowIndex
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            txtWarnings.Text = ex.Message
            MDetailsRowIndex = -1
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Closes and disposes without touching DCSApp.jsonGlobalFileName, which keeps the empty value
    ''' set by setwindow.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub dgvfiles_CellValuePushed(ByVal sender As Object, ByVal e As DataGridViewCellValueEventArgs) Handles dgvfiles.CellValuePushed
    End Sub
End Class
