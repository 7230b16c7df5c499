' Backs up, restores, and enables, disables or deletes company databases on the SQL Server named
' in the settings. LoadWindow is the entry point. It calls server(), which opens the shared
' connection `con` to the startup database and fills two company combos and a settings grid from
' tblCompany; later commands in the form run on that connection. A backup has the server write a
' .bak file into the staging folder C:\SQLBK\<code>. The nested clsFile then zips that folder and
' copies the zip to the chosen .back file. A restore unzips the chosen archive into
' C:\SQLBK\RestoreFile, reads its file list, restores with MOVE into the restore folder and
' registers the company if it is new. Progress drives whichever progress bar belongs to the
' selected tab.
Imports System.IO
Imports System.IO.Compression
Imports System.Data.SqlClient
Imports DCSCustomControls

Public Class frmBackupManager
    ''' <summary>
    ''' Assigned by server() and reused by query, the restore file-list command and the grid
    ''' handlers, so server() must have run before any of them.
    ''' </summary>
    Dim con As SqlConnection
    Dim cmd As SqlCommand
    Dim dread As SqlDataReader
    ''' <summary>
    ''' LoadWindow turns these values into tab indexes: Backup opens page 0, Restore page 1 and
    ''' Settings page 2.
    ''' </summary>
    Enum BackupRestore
        Backup = 1
        Restore = 2
        Settings = 3
    End Enum

    ''' <summary>
    ''' Both fields are set by LoadWindow. server() reads mCompanyCode to preselect that company in
    ''' both combos.
    ''' </summary>
    Dim mOpenType As BackupRestore
    Dim mCompanyCode As String
    ''' <summary>
    ''' BackupFile holds the target folder and name of the next archive. RestoreFile holds the
    ''' chosen archive and the folder the restored data files go to. Both are built with the form,
    ''' so the default restore folder is created then.
    ''' </summary>
    Dim BackupFile As New clsFile
    Dim RestoreFile As New clsFile
    ''' <summary>
    ''' True while server() refills the grid, so CellClick and CellValueChanged skip their database
    ''' work while rows are being added.
    ''' </summary>
    Dim mblnOnLoad As Boolean = False

    Private Sub frmBackupManager_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Answering Yes disposes the form rather than hiding it.
            If MsgBox("Do you want to close backup manager", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Applies the shared window colours and hides the tab headers of TabControl1. Any error here
    ''' is swallowed.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim windowStyle As New WindowStyles
            windowStyle.changewindowColor(Me)
            Try
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            TabControl1.HideTabs = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdBackup_Click(sender As Object, e As EventArgs) Handles cmdBackup.Click
        ' InStr is 1-based and returns 0 when the text is absent. Any InstallationType that
        ' contains "CLIENT" in any letter case, such as "Client", blocks the backup.
        If InStr(1, My.Settings.InstallationType.ToString.ToUpper, "CLIENT") > 0 Then
            MsgBox("Unable to create backup form client system.", MsgBoxStyle.Information)
            Exit Sub
        End If
        DatabaseFunctionality("backup")
    End Sub
    Private Sub cmdrestore_Click(sender As Object, e As EventArgs) Handles cmdrestore.Click
        ' The restore uses the same client check, and it also shows the backup message.
        If InStr(1, My.Settings.InstallationType.ToString.ToUpper, "CLIENT") > 0 Then
            MsgBox("Unable to create backup form client system.", MsgBoxStyle.Information)
            Exit Sub
        End If
        DatabaseFunctionality("restore")
    End Sub

    Private Sub btnBrowseBackupPath_Click(sender As Object, e As EventArgs) Handles btnBrowseBackupPath.Click
        Try
            ' The default file name is built from the combo text, so a company must be chosen
            ' before the dialog opens.
            If cmbBackupDatabase.SelectedIndex < 0 Then
                MsgBox("Please select a company to continue.", MsgBoxStyle.Information)
                Exit Sub
            End If
            txtBackupPath.Text = BackupFile.OpenSaveFile(cmbBackupDatabase.Text, True)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub cmbBackupDatabase_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBackupDatabase.SelectedIndexChanged
        Try
            ' Passing False regenerates a timestamped default name for the new company without a
            ' dialog, and keeps the folder already chosen.
            txtBackupPath.Text = BackupFile.OpenSaveFile(cmbBackupDatabase.Text.ToString, False)
            lblBackupCompanyName.Text = cmbBackupDatabase.ItemName(cmbBackupDatabase.SelectedIndex)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub cmbRestoreDatabase_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbRestoreDatabase.SelectedIndexChanged
        Try
            lblrestoreCompanyName.Text = cmbRestoreDatabase.ItemName(cmbRestoreDatabase.SelectedIndex)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub btnBrowseRestoreFile_Click(sender As Object, e As EventArgs) Handles btnBrowseRestoreFile.Click
        Try
            If cmbRestoreDatabase.SelectedIndex < 0 Then
                MsgBox("Please select a company to continue.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' RestoreFile remembers the picked folder and name. The restore later reads
            ' RestoreFile.FullFileName, so the text box only displays the choice.
            txtRestoreFilePath.Text = RestoreFile.OpenRestoreFile(cmbRestoreDatabase.Text, True)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub btnBrowseRestorePath_Click(sender As Object, e As EventArgs) Handles btnBrowseRestorePath.Click
        Try
            ' The RestorePath setter creates the picked folder if it is missing.
            txtRestorePath.Text = RestoreFile.OpenRestorePath()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the company lists, preselects CompanyCode when it is given, proposes a backup file,
    ''' clears any earlier restore choice and opens the tab for OpenType. It returns False after
    ''' showing the error when any step throws, including the error that server() rethrows.
    ''' </summary>
    Public Function LoadWindow(OpenType As BackupRestore, CompanyCode As String) As Boolean
        Try
            mOpenType = OpenType
            mCompanyCode = CompanyCode
            server()
            ' Start of Parameter Window  ------------------------
            If mCompanyCode <> "" Then cmbBackupDatabase.Text = mCompanyCode
            ' The default name is the company code, then the date as ddMMMyyyy, then the time as
            ' HHmmss, then ".back", placed in the folder already held or in <startup>\Backup.
            txtBackupPath.Text = BackupFile.OpenSaveFile(cmbBackupDatabase.Text, False)
            txtRestoreFilePath.Text = ""
            ' Clearing both parts makes FullFileName empty until a restore archive is picked
            ' again.
            RestoreFile.FileName = ""
            RestoreFile.FilePath = ""
            ' This shows the default folder made in the clsFile constructor, or the last folder
            ' picked.
            txtRestorePath.Text = RestoreFile.RestorePath
            ' Progress checks tabMain.SelectedTab, so the tab chosen here decides which progress
            ' bar the operation moves.
            If mOpenType = BackupRestore.Backup Then
                tabMain.SelectedTab = tabMain.TabPages(0)
            ElseIf mOpenType = BackupRestore.Restore Then
                tabMain.SelectedTab = tabMain.TabPages(1)
            ElseIf mOpenType = BackupRestore.Settings Then
                tabMain.SelectedTab = tabMain.TabPages(2)
            End If
            Return True
            ' End of Parameter Window  ------------------------
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Opens a new connection to the startup database and replaces `con` with it. Every row with a
    ''' non-blank code goes into the grid, but only rows with ApplicationID 101 go into the two
    ''' combos. Errors are shown, the load flag is reset, and the exception is rethrown to the
    ''' caller.
    ''' </summary>
    Public Sub server()
        Try
            ' Set before the grid is cleared, because Rows.Add and the cell assignments below
            ' raise CellValueChanged.
            mblnOnLoad = True

            dgvSettings.DataBindings.Clear()
            dgvSettings.DataSource = Nothing
            dgvSettings.Rows.Clear()
            cmbBackupDatabase.Items.Clear()
            cmbRestoreDatabase.Items.Clear()

            dgvSettings.AllowUserToAddRows = False
            dgvSettings.ReadOnly = False

            ' The handlers address columns by position: 0 ApplicationID (editable), 1 code, 2
            ' name, 3 CompanyID (hidden, the key for updates) and 4 the Active checkbox
            ' (editable).
            dgvSettings.Columns.Clear()
            dgvSettings.Columns.Add("ApplicationID", "ApplicationID")
            dgvSettings.Columns.Add("CompanyCode", "CompanyCode")
            dgvSettings.Columns.Add("CompanyName", "CompanyName")
            dgvSettings.Columns.Add("CompanyID", "CompanyID")
            dgvSettings.Columns.Add(New DataGridViewCheckBoxColumn() With {.DataPropertyName = "Active"})

            For Each ccol As DataGridViewColumn In dgvSettings.Columns
                ccol.ReadOnly = True
            Next

            dgvSettings.Columns(0).ReadOnly = False

            dgvSettings.Columns(3).Visible = False
            dgvSettings.Columns(4).HeaderText = "Active"
            dgvSettings.Columns(4).ReadOnly = False

            con = New SqlConnection(SettingsConnectionString(My.Settings.SQLServerName, "DCSStartup"))
            con.Open()
            ' Rows whose Active is NULL become 1, so the Val test below shows them as checked.
            cmd = New SqlCommand("Update tblCompany  set Active=1 Where Active is null", con)
            Dim result = cmd.ExecuteNonQuery

            cmd = New SqlCommand("select ApplicationID,CompanyCode,CompanyName,companyid,Active from tblCompany  order by companycode ", con)
            dread = cmd.ExecuteReader
            While dread.Read
                ' A row with an empty company code appears in neither the combos nor the grid.
                If dread("companycode").ToString <> "" Then
                    ' This is a string comparison, so only an ApplicationID whose text is exactly
                    ' "101" reaches the combos.
                    If dread("ApplicationId").ToString = "101" Then
                        cmbBackupDatabase.Items.Add(New MyList(dread("companycode").ToString, dread("companyid").ToString, dread("companyname").ToString))
                        cmbRestoreDatabase.Items.Add(New MyList(dread("companycode").ToString, dread("companyid").ToString, dread("companyname").ToString))
                    End If
                    ' AllowUserToAddRows is False, so there is no placeholder row and RowCount - 1
                    ' is the row just added.
                    dgvSettings.Rows.Add()
                    dgvSettings.Rows(dgvSettings.RowCount - 1).Cells(0).Value = dread("ApplicationId").ToString
                    dgvSettings.Rows(dgvSettings.RowCount - 1).Cells(1).Value = dread("CompanyCode").ToString
                    dgvSettings.Rows(dgvSettings.RowCount - 1).Cells(2).Value = dread("CompanyName").ToString
                    dgvSettings.Rows(dgvSettings.RowCount - 1).Cells(3).Value = dread("companyid").ToString
                    ' Val gives 1 for an active row, which shows checked. Any other number shows
                    ' unchecked.
                    dgvSettings.Rows(dgvSettings.RowCount - 1).Cells(4).Value = IIf(Val(dread("Active")) = 1, True, False)
                End If
            End While
            ' The first entry is the fallback. SelectItem then moves both combos to the company
            ' given to LoadWindow, if there is one. Each selection change also regenerates the
            ' default backup name.
            If cmbBackupDatabase.Items.Count > 0 Then cmbBackupDatabase.SelectedIndex = 0
            If cmbRestoreDatabase.Items.Count > 0 Then cmbRestoreDatabase.SelectedIndex = 0
            If mCompanyCode <> "" Then
                cmbBackupDatabase.SelectItem(mCompanyCode)
                cmbRestoreDatabase.SelectItem(mCompanyCode)
            End If
            dgvSettings.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            ' The reader must be closed before other commands use `con`. Without that, later
            ' ExecuteNonQuery calls on the same connection fail while the reader is open.
            dread.Close()
            mblnOnLoad = False
        Catch ex As Exception
            MsgBox(ex.Message)
            mblnOnLoad = False

            ' Rethrowing lets LoadWindow return False and stops btnDelete from reporting success.
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Runs one non-query on `con` and moves the bar from 60 to 80. A CommandTimeout of 0 means no
    ''' time limit, so long BACKUP and RESTORE statements are not cut off. Any error is shown and
    ''' returned as False.
    ''' </summary>
    Private Function query(que As String) As Boolean
        Try
            Progress(True, 60)
            cmd = New SqlCommand(que, con)
            cmd.CommandTimeout = 0
            Progress(True, 70)
            cmd.ExecuteNonQuery()
            Progress(True, 80)
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    Private Shared Function SqlName(ByVal name As String) As String
        ' Brackets an identifier and doubles any closing bracket. For example, A]B becomes [A]]B].
        Return "[" & Replace(name, "]", "]]") & "]"
    End Function

    Private Shared Function SqlText(ByVal value As String) As String
        ' Doubles single quotes for use inside a quoted SQL literal, so O'Neil becomes O''Neil.
        ' The caller supplies the surrounding quotes.
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' A C:\ path as this machine opens it. Mono has no drive letters: there C:\ is the folder in
    ''' the SystemDrive environment variable (the server's C:\ when it runs on this machine), as
    ''' %SystemDrive% is C: on Windows.
    ''' </summary>
    Friend Shared Function LocalPath(ByVal value As String) As String
        ' Mid from position 3 drops the drive "C:". With SystemDrive "X:", "C:\SQLBK\A" becomes
        ' "X:\SQLBK\A". Only the client's own File and Directory calls go through here; paths
        ' placed in SQL text stay as C:\ because the server resolves them.
        If Type.GetType("Mono.Runtime") Is Nothing OrElse Environ("SystemDrive") = "" Then Return value
        Return Environ("SystemDrive") & Mid(value, 3)
    End Function

    ''' <summary>
    ''' Dispatches on "backup" or "restore". Any other text only resets the cursor. An early exit
    ''' from a validation step leaves the bar at the value it had reached.
    ''' </summary>
    Sub DatabaseFunctionality(ByVal str As String)
        Try
            If str = "backup" Then
                ProgressBar1.Visible = True
                Progress(True, 10)
                If cmbBackupDatabase.Text = "" Then
                    MsgBox("Select a company to backup", MsgBoxStyle.Information)
                    Exit Sub
                End If
                Progress(True, 20)
                If txtBackupPath.Text = "" Then
                    MsgBox("Select a filename to backup", MsgBoxStyle.Information)
                    Exit Sub
                End If
                Progress(True, 30)
                ' The target must be new, because CreateBakupFile copies onto it without
                ' overwriting.
                If File.Exists(txtBackupPath.Text) = True Then
                    MsgBox("File already exists. Please choose a new file to backup.", MsgBoxStyle.Information)
                    Exit Sub
                End If

                Progress(True, 50)
                'Backup Directory Creation:-
                Me.Cursor = Cursors.WaitCursor
                ' A file left from an earlier backup goes with the folder.
                If (Directory.Exists(LocalPath("C:\SQLBK\" & cmbBackupDatabase.Text.ToString))) Then
                    ' The whole staging folder is removed recursively, because CreateBakupFile
                    ' zips every file in it.
                    Directory.Delete(LocalPath("C:\SQLBK\" & cmbBackupDatabase.Text.ToString), True)
                End If
                If (Directory.Exists(LocalPath("C:\SQLBK\" & cmbBackupDatabase.Text.ToString)) = False) Then
                    Directory.CreateDirectory(LocalPath("C:\SQLBK\" & cmbBackupDatabase.Text.ToString))
                End If
                ' This check catches a folder that could not be created, for example when access
                ' to C:\SQLBK is denied.
                If Not (Directory.Exists(LocalPath("C:\SQLBK\" & cmbBackupDatabase.Text.ToString))) Then
                    MsgBox("Path not found. Could not create temporary file or directory for backup creation.")
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                Dim BackupFailure As Boolean = False
                If (File.Exists(LocalPath("C:\SQLBK\" & cmbBackupDatabase.Text.ToString & "\" & cmbBackupDatabase.Text.ToString & ".bak"))) Then
                    File.Delete(LocalPath("C:\SQLBK\" & cmbBackupDatabase.Text.ToString & "\" & cmbBackupDatabase.Text.ToString & ".bak"))
                End If
                ' For code ACC1 this sends: backup database [ACC1] to
                ' disk='C:\SQLBK\ACC1\ACC1.bak'. The server writes the file; the client reaches it
                ' through LocalPath.
                If query("backup database " & SqlName(cmbBackupDatabase.Text) & " to disk='" & SqlText("C:\SQLBK\" & cmbBackupDatabase.Text.ToString & "\" & cmbBackupDatabase.Text.ToString & ".bak") & "'") Then
                    ' The archive is written to BackupFile.FullFileName, the path last set by
                    ' OpenSaveFile. The text box shown in the messages mirrors that path.
                    If BackupFile.CreateBakupFile(cmbBackupDatabase.Text) = False Then
                        MsgBox("Failed to backup database. Could not create file to " & txtBackupPath.Text.ToString)
                        BackupFailure = True
                    Else
                        MsgBox("Backup process completed successfully. File copied to " & txtBackupPath.Text.ToString, MsgBoxStyle.Information)
                        writeuserlog(UserActivity.new_Entry, "BackUp", "Successfully completed backup process", 0, 0, DCSApp.CompanyCode, 0, "BACKUP DATABASE")
                        ProgressBar1.Visible = False
                    End If
                Else
                    MsgBox("Failed to backup database. Backup process aboted abnormally.")
                    BackupFailure = True
                End If
                ' Both failure paths reset the bar to 0, hide it and restore the cursor before
                ' leaving.
                If BackupFailure = True Then
                    Progress(True, 0)
                    ProgressBar1.Visible = False
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                Progress(True, 100)
                ProgressBar1.Visible = False
            ElseIf str = "restore" Then
                Progress(True, 10)
                Application.DoEvents()
                If File.Exists(txtRestoreFilePath.Text) = False Then
                    MsgBox("File not found. Please select a backup file.", MsgBoxStyle.Exclamation)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                ' The extension test ignores case. The file is opened as a zip archive whichever
                ' of the three extensions it has.
                If (Path.GetExtension(txtRestoreFilePath.Text).ToString.ToLower = ".back" Or Path.GetExtension(txtRestoreFilePath.Text).ToString.ToLower = ".zip" Or Path.GetExtension(txtRestoreFilePath.Text).ToString.ToLower = ".bac") Then
                Else
                    MsgBox("Please open a valid backup file to continue.")
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                Progress(True, 30)
                Application.DoEvents()

                Dim BakFilePath As String = ""
                ' This returns the database name taken from the .bak entry inside the archive, not
                ' the selected company. It also sets BakFilePath to the server-side C:\ path of
                ' the extracted file. An empty result means the archive was invalid or the user
                ' declined.
                Dim DBName = RestoreFile.CreateRestoreFile(cmbRestoreDatabase.Text.ToString, BakFilePath)
                Progress(True, 70)
                Application.DoEvents()

                If DBName = "" Then
                    MsgBox("Unable to restore database. Restore operation aborts unexpectedly.", MsgBoxStyle.OkOnly)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                Dim DBPath As String = txtRestorePath.Text.ToString
                If Mid(DBPath, Len(DBPath) - 1, 1) <> "\" Then
                    DBPath = DBPath + "\"
                End If
                Dim dat As String = ""
                Dim log As String = ""

                Dim blnRestoreStatus As Boolean = False
                Progress(True, 60)

                Application.DoEvents()
                ' FILELISTONLY returns one row for each database file in the backup, with its
                ' LogicalName and PhysicalName. The path is passed as a parameter.
                cmd = New SqlCommand("RESTORE FILELISTONLY FROM DISK = @BakFilePath", con)
                cmd.Parameters.AddWithValue("@BakFilePath", BakFilePath)
                cmd.CommandTimeout = 0
                Progress(True, 70)
                Dim fread As SqlDataReader = cmd.ExecuteReader
                Progress(True, 80)
                Dim cmd1 As SqlCommand = cmd.Clone
                cmd.Dispose()

                ' Mid is 1-based, so starting at Length - 2 takes the last three characters.
                ' "D:\Data\ACC1_Dat.mdf" yields MDF and counts as the data file; LDF or LOG marks
                ' the log. If several files match, the last one read wins.
                While fread.Read
                    If Mid(fread("physicalname"), fread("physicalname").ToString.Length - 2, 3).ToUpper = "DAT" Or Mid(fread("physicalname"), fread("physicalname").ToString.Length - 2, 3).ToUpper = "MDF" Then
                        dat = fread("logicalname").ToString
                    End If
                    If Mid(fread("physicalname"), fread("physicalname").ToString.Length - 2, 3).ToUpper = "LDF" Or Mid(fread("physicalname"), fread("physicalname").ToString.Length - 2, 3).ToUpper = "LOG" Then
                        log = fread("logicalname").ToString
                    End If
                End While
                ' The reader must be closed before query runs the RESTORE on the same connection.
                fread.Close()
                ' Both logical names are needed for the two MOVE clauses. If either is missing,
                ' the restore is skipped and the failure message below is shown.
                If (dat <> "" And log <> "") Then
                    ' MOVE places the files in the restore folder. For name ACC1 and folder
                    ' C:\DCSData\SRV\ they become C:\DCSData\SRV\ACC1_Dat.mdf and
                    ' C:\DCSData\SRV\ACC1_Log.ldf, instead of the paths recorded inside the
                    ' backup.
                    If query("RESTORE DATABASE " & SqlName(DBName) & " FROM disk='" & SqlText(BakFilePath) & "' With Move '" & SqlText(dat) & "' TO '" & SqlText(DBPath & DBName & "_Dat.mdf") & "', Move '" & SqlText(log) & "' TO '" & SqlText(DBPath & DBName & "_Log.ldf") & "' ") Then
                        ' This deletes the extracted .bak files so the next restore starts from an
                        ' empty staging folder.
                        RestoreFile.ClearRestoreFiles()
                        Progress(True, 100)
                        blnRestoreStatus = True
                        Dim newid = 0
                        Dim conStr = SettingsConnectionString(My.Settings.SQLServerName, "dcsStartup")
                        Dim cnt As New sqlControl(conStr)
                        ' A company row is added only when no row has this code. Existing rows are
                        ' left unchanged.
                        cnt.Open("Select * from tblCompany Where CompanyCode='" & SqlText(DBName) & "' ")
                        If cnt.eof Then
                            ' The new id is the highest id plus 1, but never below 301. A maximum
                            ' of 305 gives 306, and a maximum of 120 gives 121, which is raised to
                            ' 301.
                            cnt.Open("Select max(companyid)+1 as companyid from tblcompany")
                            If cnt.eof Then
                                newid = 301
                            Else
                                newid = cnt("companyid")
                            End If
                            If newid <= 300 Then newid = 301
                            Dim clientID = DCSApp.ClientID
                            If clientID = "" Then clientID = "DEFAULT"
                            ' The database name fills both the code and the name. Active 1 and
                            ' ApplicationID 101 mean the combos list the company after the next
                            ' server() run.
                            conStr = ("INSERT INTO tblCompany (CompanyID, CompanyCode, CompanyName, Lock,Application,ApplicationID,ACTIVE,ClientID) VALUES (" & newid & ", '" & SqlText(DBName) & "', '" & Replace(DBName, "'", "''") & "', '0','IBizNexera',101,1,'" & SqlText(clientID) & "')")
                            cnt.Execute(conStr)
                        End If
                        MsgBox("Restored database successfully.", MsgBoxStyle.Information)
                        writeuserlog(UserActivity.new_Entry, "Restore", "Successfully completed restore process", 0, 0, DCSApp.CompanyCode, 0, "RESTORE DATABASE")
                        ProgressBar2.Visible = False
                    End If
                End If
                ' Shown after any failure past the file-list step. A failed query has already
                ' shown the server's error.
                If blnRestoreStatus = False Then
                    MsgBox("Database could not be restored.", MsgBoxStyle.Information)
                End If


            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Only TabPage1 and TabPage2 of tabMain have bars, so on any other tab the call does nothing.
    ''' DoEvents lets the form repaint between steps, since the work runs on the UI thread.
    ''' </summary>
    Private Sub Progress(ByVal blnShow As Boolean, Optional ByVal Value As Integer = 0)
        If tabMain.SelectedTab Is TabPage1 Then
            If blnShow = False Then
                ProgressBar1.Visible = False
            Else
                If blnShow = True Then
                    ProgressBar1.Visible = True
                End If
                ProgressBar1.Value = Value
                ProgressBar1.BringToFront()
                Application.DoEvents()
            End If
        ElseIf tabMain.SelectedTab Is TabPage2 Then
            If blnShow = False Then
                ProgressBar2.Visible = False
            Else
                If blnShow = True Then
                    ProgressBar2.Visible = True
                End If
                ProgressBar2.Value = Value
                ProgressBar2.BringToFront()
                Application.DoEvents()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Set by CellClick and read by btnDelete, so the delete acts on the last clicked row.
    ''' </summary>
    Dim strcompanyCode As String = ""
    Dim IntCompanyId As Integer
    ''' <summary>
    ''' Copies the clicked row's code, name and id for the delete button. Header clicks (row -1) and
    ''' clicks during a reload are ignored.
    ''' </summary>
    Private Sub dgvSettings_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSettings.CellClick
        Try
            If mblnOnLoad Then Exit Sub
            If e.RowIndex >= 0 Then
                lblCompanyCode.Text = ""
                lblCompanyCode.Text = dgvSettings(1, e.RowIndex).Value
                lblCompanyName.Text = ""
                lblCompanyName.Text = dgvSettings(2, e.RowIndex).Value
                strcompanyCode = dgvSettings(1, e.RowIndex).Value
                ' Column 3 holds the id as text, so this assignment converts it to Integer.
                IntCompanyId = dgvSettings(3, e.RowIndex).Value
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Active is written from three events: leaving the cell, clicking it and changing its value.
    ''' Each one writes 1 if the cell is checked and 0 otherwise, keyed by the hidden CompanyID
    ''' through Val.
    ''' </summary>
    Private Sub dgvSettings_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSettings.CellLeave
        Try
            If e.ColumnIndex = 4 Then
                Dim cmd As New SqlCommand("Update tblcompany set Active=" & IIf(dgvSettings.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = True, 1, 0) & " Where CompanyID=" & Val(dgvSettings(3, e.RowIndex).Value))
                cmd.Connection = con
                Dim n = cmd.ExecuteNonQuery
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub dgvSettings_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvSettings.CellMouseClick
        Try
            ' Mouse clicks on the header row (index -1) are excluded before the cell is read.
            If e.ColumnIndex = 4 AndAlso e.RowIndex >= 0 Then
                Dim cmd As New SqlCommand("Update tblcompany set Active=" & IIf(dgvSettings.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = True, 1, 0) & " Where CompanyID=" & Val(dgvSettings(3, e.RowIndex).Value))
                cmd.Connection = con
                Dim n = cmd.ExecuteNonQuery
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub dgvSettings_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSettings.CellValueChanged
        Try
            If mblnOnLoad Then Exit Sub
            ' An ApplicationID edit is stored through Val, so "101abc" is stored as 101. A value
            ' other than 101 removes the company from the combos on the next reload.
            If e.ColumnIndex = 0 Then
                Dim cmd As New SqlCommand("Update tblcompany set applicationid=" & Val(dgvSettings(e.ColumnIndex, e.RowIndex).Value) & " Where CompanyID=" & Val(dgvSettings(3, e.RowIndex).Value))
                cmd.Connection = con
                Dim n = cmd.ExecuteNonQuery
            End If
            If e.ColumnIndex = 4 Then
                Dim cmd As New SqlCommand("Update tblcompany set Active=" & IIf(dgvSettings.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = True, 1, 0) & " Where CompanyID=" & Val(dgvSettings(3, e.RowIndex).Value))
                cmd.Connection = con
                Dim n = cmd.ExecuteNonQuery
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The delete runs in this order: permission check, confirmation, password dialog, DROP
    ''' DATABASE, removal of the tblCompany row matching both code and id, then a reload. If the
    ''' drop throws, the row is kept.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If CheckUserPermission(UserActivity.Delete_Entry, "Delete Company", False, "") = False Then Exit Sub
        Try
            Dim cnt As New sqlControl
            If strcompanyCode <> "" Then
                Dim result = MsgBox("You are going to delete a company Data files. Deleting a company will cause removel of all data entered in the company. You wont be able to recover it any more. take Backups before Deleting. Are you sure you want to delete the selected company : " & strcompanyCode & " if 'Yes', You can't retrive selected company , if you need to for further use please backup and delete", MsgBoxStyle.Critical + MsgBoxStyle.YesNo)
                If result = MsgBoxResult.No Then Exit Sub
                frmpassword.ShowDialog()
                If frmpassword.BlnPasswordSuccess = False Then Exit Sub
                ' The code is bracket-quoted through SqlName, so a code containing ] stays a
                ' single identifier.
                cnt.Execute("Drop DATABASE  " + SqlName(strcompanyCode))
                Dim conStr = SettingsConnectionString(My.Settings.SQLServerName, "dcsStartup")
                Dim cnt1 As New sqlControl(conStr)
                cnt1.Execute("Delete from tblcompany where companyCode = '" & SqlText(strcompanyCode) & "' and companyId = " & IntCompanyId)
                server()
                MessageBox.Show("selected Company and all its data successfully deleted")
            Else
                MessageBox.Show("Please select company to delete")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnBrowseBackupPath_MouseHover(sender As Object, e As EventArgs) Handles btnBrowseBackupPath.MouseHover
        ToolTip1.SetToolTip(btnBrowseBackupPath, "Click here to select the the path to save backup")
    End Sub

    Private Sub cmdBackup_MouseHover(sender As Object, e As EventArgs) Handles cmdBackup.MouseHover
        ToolTip1.SetToolTip(cmdBackup, "Click here to create the backup in the specified path")
    End Sub

    Private Sub btnBrowseRestoreFile_MouseHover(sender As Object, e As EventArgs) Handles btnBrowseRestoreFile.MouseHover
        ToolTip1.SetToolTip(btnBrowseRestoreFile, "Click here to select the location of the backup file")
    End Sub

    Private Sub btnBrowseRestorePath_MouseHover(sender As Object, e As EventArgs) Handles btnBrowseRestorePath.MouseHover
        ToolTip1.SetToolTip(btnBrowseRestorePath, "Click here to select the location of the data file to be stored")
    End Sub

    Private Sub cmdrestore_Click1(sender As Object, e As EventArgs) Handles cmdrestore.Click

    End Sub

    Private Sub cmdrestore_MouseHover(sender As Object, e As EventArgs) Handles cmdrestore.MouseHover
        ToolTip1.SetToolTip(cmdrestore, "Click here to restore the data")
    End Sub

    Private Sub txtBackupPath_TextChanged(sender As Object, e As EventArgs) Handles txtBackupPath.TextChanged

    End Sub

    Private Sub btnSettingsbackup_Click(sender As Object, e As EventArgs) Handles btnSettingsbackup.Click
        ' These three buttons switch TabControl1 pages and set the header to match.
        TabControl1.SelectedIndex = 0
        lblHeader.Text = "Database Configuration Tool [BACKUP DATABASE]"
        cmdBackup.Focus()
    End Sub
    Public Sub btnSettingsRestore_Click(sender As Object, e As EventArgs) Handles btnSettingsRestore.Click
        TabControl1.SelectedIndex = 1
        lblHeader.Text = "Database Configuration Tool [RESTORE DATABASE]"
        cmdrestore.Focus()
    End Sub
    Public Sub btnSettings_Click(sender As Object, e As EventArgs) Handles Button3.Click
        TabControl1.SelectedIndex = 2
        lblHeader.Text = "Database Configuration Tool [ENABLE DISABLE DELETE COMPANIES]"
        dgvSettings.Focus()
    End Sub

    Private Sub btnBrowseRestorePath_Click_1(sender As Object, e As EventArgs) Handles btnBrowseRestorePath.Click

    End Sub

    ''' <summary>
    ''' Holds a folder, a file name and a restore folder. The FilePath setter adds a trailing
    ''' backslash, so FullFileName is a plain join: "D:\B" and "x.back" give "D:\B\x.back".
    ''' </summary>
    Friend Class clsFile
        Dim MyFileName As String = ""
        Dim MyFilePath As String = ""

        Dim MyRestorePath As String
        Friend Property FileName As String
            Get
                Return MyFileName
            End Get
            Set(value As String)
                MyFileName = value
            End Set
        End Property
        Friend Property FilePath As String
            Get
                Return MyFilePath
            End Get
            Set(value As String)
                MyFilePath = value
                ' An empty path stays empty, so FullFileName is then just the file name.
                If MyFilePath.Length > 0 Then
                    If MyFilePath.Substring(MyFilePath.Length - 1, 1) <> "\" Then
                        MyFilePath = MyFilePath + "\"
                    End If

                End If
            End Set
        End Property
        Friend ReadOnly Property FullFileName As String
            Get
                Return FilePath + FileName
            End Get
        End Property
        Friend Property RestorePath As String
            Get
                Return MyRestorePath
            End Get
            Set(value As String)
                ' Creates the folder when it is missing and stores the trimmed value. If creation
                ' fails, the path becomes "" and the error is shown.
                Try
                    If Trim(value) <> "" Then
                        If System.IO.Directory.Exists(value) = False Then
                            System.IO.Directory.CreateDirectory(value)
                        End If
                    End If
                    MyRestorePath = Trim(value)
                Catch ex As Exception
                    MyRestorePath = ""
                    MsgBox(ex.Message)
                End Try
            End Set
        End Property

        Friend Sub New()
            MyFileName = ""
            MyFilePath = ""
            ' The server name loses its . , / \ and ? characters, so "SRV01\SQLEXPRESS" gives
            ' C:\DCSData\SRV01SQLEXPRESS. The assignment through the property below creates that
            ' folder.
            MyRestorePath = "C:\DCSData\" & My.Settings.SQLServerName.Replace(".", "").Replace(",", "").Replace("/", "").Replace("\", "").Replace("?", "")
            FileName = ""
            FilePath = ""
            RestorePath = "C:\DCSData\" & My.Settings.SQLServerName.Replace(".", "").Replace(",", "").Replace("/", "").Replace("\", "").Replace("?", "")
        End Sub
        ''' <summary>
        ''' Without a dialog, this keeps the current folder, or uses &lt;startup&gt;\Backup, and
        ''' makes a fresh timestamped name. With a dialog, it proposes the current name and takes
        ''' back whatever path the dialog holds. The dialog result is not checked, so after Cancel
        ''' the proposed name stays in effect.
        ''' </summary>
        Friend Function OpenSaveFile(ByVal DBName As String, ByVal blnOpenDialog As Boolean) As String
            If Directory.Exists(Application.StartupPath & "\Backup") = False Then
                Directory.CreateDirectory(Application.StartupPath & "\Backup")
            End If
            If blnOpenDialog = False Then
                If FilePath = "" Then
                    FilePath = Application.StartupPath & "\Backup"
                End If
                FileName = DBName & Now.ToString("ddMMMyyyy") & Now.ToString("HHmmss") & ".back"
            Else
                Dim SFDialog1 As New SaveFileDialog
                SFDialog1.InitialDirectory = FilePath
                If FilePath <> "" Then
                    SFDialog1.InitialDirectory = FilePath
                Else
                    SFDialog1.InitialDirectory = Application.StartupPath & "\Backup"
                End If
                SFDialog1.CheckPathExists = True
                SFDialog1.AddExtension = True
                SFDialog1.OverwritePrompt = True
                SFDialog1.SupportMultiDottedExtensions = False
                SFDialog1.ValidateNames = True
                SFDialog1.Title = "Backup File Name"
                If FileName = "" Then
                    SFDialog1.FileName = DBName & Now.ToString("ddMMMyyyy") & Now.ToString("HHmmss") & ".back"
                Else
                    SFDialog1.FileName = FileName
                End If
                SFDialog1.Filter = "Backup File|*.back"
                SFDialog1.ShowDialog()
                FilePath = Path.GetDirectoryName(SFDialog1.FileName)
                FileName = Path.GetFileName(SFDialog1.FileName)
            End If
            ' If no folder is known, the name is cleared too, so FullFileName returns "".
            If FilePath = "" Then
                FileName = ""
            End If
            ' The name must start with the company code (case-sensitive). A chosen "mybak.back"
            ' for ACC1 becomes "ACC1mybak.back".
            If FileName.Length >= DBName.Length Then
                If FileName.Substring(0, DBName.Length) <> DBName Then
                    FileName = DBName + FileName
                End If
            Else
                If FileName <> "" Then
                    FileName = DBName + FileName
                End If
            End If
            Return FullFileName
        End Function
        ''' <summary>
        ''' Works only when the staging .bak exists. The zip is named after FileName minus its last
        ''' five characters (".back"), so "ACC1X.back" gives C:\SQLBK\ACC1X.zip. The zip sits beside
        ''' the zipped folder rather than inside it. The zip is copied to FullFileName, then the zip
        ''' and the .bak are removed. The result is whether the target now exists.
        ''' </summary>
        Public Function CreateBakupFile(ByVal DBName As String) As Boolean
            Try
                'Creates a zip file of the database in the specified location.
                Dim bfile As String = ""
                If File.Exists(LocalPath("C:\SQLBK\" & DBName.ToString & "\" & DBName.ToString & ".bak")) Then
                    bfile = LocalPath("C:\SQLBK\" & FileName.Substring(0, FileName.Length - 5) & ".zip")
                    If bfile = "" Then
                        Return False
                    End If
                    ' The archive contains every file in the staging folder. DatabaseFunctionality
                    ' empties that folder first, so the archive holds the one .bak.
                    System.IO.Compression.ZipFile.CreateFromDirectory(LocalPath("C:\SQLBK\" & DBName.ToString), bfile)
                    File.Copy(bfile, FullFileName.ToString)
                    File.Delete(bfile)
                    File.Delete(LocalPath("C:\SQLBK\" & DBName.ToString & "\" & DBName.ToString & ".bak"))
                End If
                Return File.Exists(FullFileName)
            Catch ex As Exception
                MsgBox(ex.Message)
                Return False
            End Try
        End Function
        ''' <summary>
        ''' DBName and blnOpenDialog are not read. The dialog always starts in
        ''' &lt;startup&gt;\Backup and filters on *.back.
        ''' </summary>
        Friend Function OpenRestoreFile(ByVal DBName As String, ByVal blnOpenDialog As Boolean) As String
            Dim OFDialog1 As New OpenFileDialog
            OFDialog1.InitialDirectory = FilePath
            OFDialog1.InitialDirectory = Application.StartupPath & "\Backup"
            OFDialog1.CheckPathExists = True
            OFDialog1.AddExtension = True
            OFDialog1.SupportMultiDottedExtensions = False
            OFDialog1.ValidateNames = True
            OFDialog1.Title = "Restore File Name"
            OFDialog1.FileName = ""
            OFDialog1.Filter = "Backup File|*.back"
            OFDialog1.ShowDialog()
            FilePath = Path.GetDirectoryName(OFDialog1.FileName)
            FileName = Path.GetFileName(OFDialog1.FileName)
            Return FullFileName
        End Function
        Friend Function OpenRestorePath() As String
            Dim FBDialog1 As New FolderBrowserDialog
            Dim Result As DialogResult
            FBDialog1.ShowNewFolderButton = True
            FBDialog1.Description = "Choose a folder for restoring the company"
            FBDialog1.RootFolder = Environment.SpecialFolder.MyComputer
            ' The dialog opens at the current restore folder only if that folder exists. Its
            ' result is not checked, so the setter receives whatever SelectedPath holds.
            If Directory.Exists(RestorePath) = True Then FBDialog1.SelectedPath = RestorePath
            Result = FBDialog1.ShowDialog()
            RestorePath = FBDialog1.SelectedPath
            Return RestorePath
        End Function
        ''' <summary>
        ''' Recreates the empty staging folder C:\SQLBK\RestoreFile, checks the restore folder and
        ''' the archive, and scans the archive entries. If no entry is named &lt;selected
        ''' code&gt;.bak, the user is asked whether to restore the archive's own database, and No
        ''' aborts. After extraction, BakFilePath gets the server-side C:\ path, and the database
        ''' name found in the archive is returned.
        ''' </summary>
        Friend Function CreateRestoreFile(ByVal dbname As String, ByRef BakFilePath As String) As String
            Try
                Dim EntryFound As Boolean = False
                Dim realDBName As String = ""
                Try
                    If Directory.Exists(LocalPath("C:\SQLBK\RestoreFile")) Then Directory.Delete(LocalPath("C:\SQLBK\RestoreFile"), True)
                    Directory.CreateDirectory(LocalPath("C:\SQLBK\RestoreFile"))
                Catch ex As Exception
                End Try
                If Not Directory.Exists(LocalPath("C:\SQLBK\RestoreFile")) Then Return ""
                If System.IO.Directory.Exists(RestorePath) Then
                    If File.Exists(FullFileName) Then
                        Dim zipfile As String = FullFileName
                        Dim archive As New System.IO.Compression.ZipArchive(System.IO.File.Open(zipfile, FileMode.Open))
                        Try
                            For Each entry In archive.Entries
                                ' The comparison ignores case, so ACC1.BAK matches the selected
                                ' company acc1.
                                If entry.Name.ToUpper = (dbname & ".bak").ToUpper Then EntryFound = True
                                ' The database name is the .bak entry name without its extension,
                                ' so "ACC1.bak" gives "ACC1". With several .bak entries, the last
                                ' one wins.
                                If entry.Name.Substring(entry.Name.Length - 4, 4).ToUpper = ".bak".ToUpper Then realDBName = entry.Name.Substring(0, entry.Name.Length - 4)
                            Next
                        Catch ex As Exception
                            archive.Dispose()
                        End Try
                        If EntryFound = False Then
                            If realDBName = "" Then Return ""
                            Dim result As MsgBoxResult = MsgBox("Backup set belongs to another company " & realDBName & ". Are you sure to restore the backup as a new company or restore to the actual company.", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                            If result = MsgBoxResult.No Then
                                archive.Dispose()
                                Return ""
                            End If
                        End If
                        Try
                            ' Extraction goes into the folder recreated above. ExtractToDirectory
                            ' throws if a file already exists there, and that is why the folder is
                            ' emptied first.
                            archive.ExtractToDirectory(LocalPath("C:\SQLBK\RestoreFile"))
                            archive.Dispose()
                        Catch ex As Exception
                            archive.Dispose()
                        End Try
                    Else
                        MsgBox("Restore file not found. Please select a valid restore file.")
                        Return ""
                    End If
                Else
                    MsgBox("Restore path not found. Please select a valid restore path.")
                    Return ""
                End If
                ' An archive with no .bak entry returns "" here even after extraction, and
                ' DatabaseFunctionality then aborts.
                If realDBName = "" Then Return ""
                BakFilePath = "C:\SQLBK\RestoreFile\" & realDBName & ".bak"
                Return realDBName
            Catch ex As Exception
                MsgBox(ex.Message)
                Return ""
            End Try
        End Function
        Friend Sub ClearRestoreFiles()
            ' Deletes only the files directly inside the staging folder. The folder itself and any
            ' subfolders remain.
            For Each s As String In Directory.GetFiles(LocalPath("C:\SQLBK\RestoreFile"))
                File.Delete(s)
            Next
        End Sub
    End Class
End Class
