' Handles the events of the settings form's grids, buttons, toggles and links. The voucher-type
' grid is filled from a self-join of tblVchType and given a Status check box column and a Settings
' button column. Clicking those cells either flips ActiveStatus in the database or opens that
' type's settings form. The mobile-app handlers use a separate startup database reached through
' SettingsConnectionString: checking registration lists devices, checking devices rewrites their
' authorisation, and saving app settings creates or drops a cloud database for the CD key. On a
' server role, saving then records sync status and starts an upload program.
Imports System.Web
Imports System.Drawing
Imports System.IO
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System.Web.HttpUtility
Partial Public Class frmsettings
    Inherits System.Windows.Forms.Form

    Private Sub fillVchtypegrid()
        Try
            ' Each type is joined to its parent through ParentID. A row whose name differs from
            ' its parent's name gets a "  >  " prefix, and the sort by ParentID then VchTypeID
            ' groups children under their parent. For example, a parent "Sales" that is its own
            ' parent shows as "Sales", and a child "Cash Sales" shows as "  >  Cash Sales".
            rs.bind("SELECT   tblVchType_1.VchType AS Parent, " & _
                " CASE WHEN tblVchType.VchType = tblVchType_1.VchType THEN '' ELSE '  >  ' END + tblVchType.VchType AS VoucherType, tblVchType.VchTypeID, tblVchType.ActiveStatus, tblVchType.ParentID" & _
                " FROM  tblVchType INNER JOIN  tblVchType AS tblVchType_1 ON tblVchType.ParentID = tblVchType_1.VchTypeID" & _
                " ORDER BY tblVchType.ParentID, tblVchType.VchTypeID, Parent", dgvVouchertype)
            ' The check box column is bound to ActiveStatus through DataPropertyName and inserted
            ' at index 2. CellClick reads cells by position (2 for status, 3 for the button, 4 for
            ' the type ID), so these insert positions must stay in step with it.
            Dim column As New DataGridViewCheckBoxColumn
            column.HeaderText = "Status"
            column.Width = 48
            column.Name = "checkBoxColumn"
            column.DataPropertyName = "ActiveStatus"
            dgvVouchertype.Columns.Insert(2, column)
            Dim column1 As New DataGridViewButtonColumn
            column1.HeaderText = "Settings"
            column1.Width = 48
            column1.Name = "ButtonColumn"
            ' With UseColumnTextForButtonValue set, every button shows the column's Text,
            ' "Settings", whatever the cell holds.
            column1.UseColumnTextForButtonValue = True
            column1.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            column1.FlatStyle = FlatStyle.Standard
            column1.CellTemplate.Style.BackColor = Color.Red
            column1.Text = "Settings"
            dgvVouchertype.Columns.Insert(3, column1)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.MySettings.Default.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub dgvVouchertype_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvVouchertype.CellClick
        Try
            Dim l_lngRow As Integer = Convert.ToInt64(dgvVouchertype.CurrentCell.RowIndex)
            ' Returns before any update or form load when column 3 of the clicked row holds
            ' Nothing.
            If IsNothing(dgvVouchertype.Rows(l_lngRow).Cells(3).Value) Then Exit Sub

            Dim l_Vchtype As Integer = Convert.ToInt64(dgvVouchertype.Rows(l_lngRow).Cells(4).Value)

            If dgvVouchertype.CurrentCell.ColumnIndex = 2 Then
                ' A DBNull status is read as 0, so the toggle writes 0 only when the stored value
                ' is 1. For example, 1 becomes 0, while 0 or DBNull becomes 1.
                Dim ismarked As Long = IIf(IsDBNull(dgvVouchertype.Rows(l_lngRow).Cells(2).Value), 0, dgvVouchertype.Rows(l_lngRow).Cells(2).Value)
                If ismarked = 1 Then
                    cn.Execute("update tblVchType set ActiveStatus=0 where VchTypeID=" & l_Vchtype)
                Else
                    cn.Execute("update tblVchType set ActiveStatus=1 where VchTypeID=" & l_Vchtype)
                End If
            ElseIf dgvVouchertype.CurrentCell.ColumnIndex = 3 Then
                ' The cursor shows AppStarting while LoadForm opens the "VCHTYPE" form for this
                ' type ID. It is put back afterwards.
                Me.Cursor = Cursors.AppStarting
                Call LoadForm("VCHTYPE", True, l_Vchtype, False, 0, 0, False, False, Nothing, False, Nothing, "")
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.MySettings.Default.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub tabSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabSettings.Click
        ' Skips rebinding when bindstatus is 1, so bindgrid runs on a tab-strip click only while
        ' bindstatus holds any other value.
        If bindstatus = 1 Then Exit Sub
        bindgrid()
    End Sub
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub tgsBarCode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tgsBarCode.CheckedChanged
        ' The batch panel's visibility simply follows the barcode toggle.
        If tgsBarCode.Checked = True Then
            tplBatch.Visible = True
        Else
            tplBatch.Visible = False
        End If
    End Sub

    Private Sub cmdChangeMasterUniCodeValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub txtSearchSettings_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearchSettings.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Pressing Enter takes the same path as clicking the text box's button.
                txtSearchSettings_TButtonClick(sender, e)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.MySettings.Default.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub txtSearchSettings_TButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchSettings.TButtonClick
        Try
            ' Continues only when the search box has focus. The Enter path passes this check
            ' because the key was pressed in that box.
            If Me.ActiveControl.Name <> txtSearchSettings.Name Then
                Exit Sub
            End If
            ' The explorer's search handler runs first, and only then is the typed text copied
            ' into the quick-search box.
            frmExplorer.btnSearch_Click(sender, e)
            frmQuickSearch.txtSearch.Text = txtSearchSettings.Text
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.MySettings.Default.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub txtSearchSettings_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchSettings.TextChanged
    End Sub
    Private Sub tabSettings_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabSettings.SelectedIndexChanged
    End Sub

    Private Sub tgsPriceList_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tgsPriceList.CheckedChanged
        If tgsPriceList.Checked = True Then
            dgvPricelist.Visible = True
        Else
            dgvPricelist.Visible = False
        End If
        ' The feature flag overrides the toggle: when pricelist is off, both the grid and the
        ' toggle are hidden, whichever state the toggle is in.
        If SoftwareFEatures.pricelist = False Then
            dgvPricelist.Visible = False
            tgsPriceList.Visible = False
        End If
    End Sub

    Private Sub tgsMiddleEastCurrency_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tgsMiddleEastCurrency.CheckedChanged
    End Sub

    Private Sub CmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdClose.Click
        ' The form is closed first and then disposed.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmbLanguage_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLanguage.SelectedIndexChanged
        ' Looks for a .mdb file named after the selected language under Resources\Language in the
        ' startup folder. A missing file only raises a warning; the selection itself is left
        ' unchanged.
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\Resources\Language\" & cmbLanguage.Text & ".mdb") = False Then
            MsgBox("Language file not exists", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Return
        End If
    End Sub

    Private Sub dgvVouchertype_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvVouchertype.CellContentClick
        Try
            Dim l_lngRow As Integer = Convert.ToInt64(dgvVouchertype.CurrentCell.RowIndex)
            If IsNothing(dgvVouchertype.Rows(l_lngRow).Cells(3).Value) Then Exit Sub
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.MySettings.Default.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try


    End Sub


    Private Sub linkYOutube_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkYOutube.LinkClicked
        Dim YouTubeUrl As String = "https://www.youtube.com/watch?v="
        YouTubeUrl &= "_HYYJelTExE"
        Process.Start(YouTubeUrl)


    End Sub
    Private Sub buttonCheckMObileRegistration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCheckMObileRegistration.Click
        Try
            ' Registration data lives in the startup database on the report server, not in the
            ' company database.
            Dim cnstring As String = SettingsConnectionString(My.Settings.ReportServerIP, "DB_NexeraConnectStartup")
            Dim rs As New sqlControl(cnstring)
            ' Single quotes in the CD key and mobile number are doubled so they stay inside the
            ' SQL literals. Status reads WAITING when blnauthorised is 0 and REGD for any other
            ' value.
            rs.Open("SELECT   UniqueID,IMEINO, case blnauthorised  when 0 then 'WAITING' else 'REGD' END  as Status FROM tblMobileDetails  INNER JOIN     dbo.tblLogin ON dbo.tblMobileDetails.ID = dbo.tblLogin.ID WHERE      (dbo.tblLogin.CDkey = '" & Replace(DCSApp.CDKEY, "'", "''") & "')" & _
            " AND (dbo.tblLogin.RegdMobileNo ='" & txtRegdMobNo.Text.Replace("'", "''") & "')")
            ' Each device is added with its IMEI as the text, its UniqueID as item data and its
            ' status. These ID values are what lstMobiles_SelectedIndexChanged writes back. Any
            ' error is swallowed, so the list keeps whatever rows were added before the error and
            ' no message appears.
            lstMobiles.Items.Clear()
            Do While Not rs.eof
                lstMobiles.AddItem(rs("IMEINO"), CInt(rs("UniqueID")), rs("Status"))
                rs.MoveNext()
            Loop
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ToggleSwitch1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tgsCloudSettings.CheckedChanged

        ' The Resume Next is replaced at once by the GoTo, so errors in this handler reach
        ' MyErrorHandler.
        On Error Resume Next

        On Error GoTo MyErrorHandler

        ' Acts only while the tab at index 9 is selected.
        If tabSettings.SelectedIndex <> 9 Then Exit Sub
        ' A Nothing key becomes "" so that ToUpper has a string to work on. In VB, "" = Nothing is
        ' True, so an empty key is treated like a missing one and, like "DEMO", makes the toggle
        ' switch back off. Setting Checked to False fires this event again, and on that pass the
        ' inner branch is skipped.
        If DCSApp.CDKEY = Nothing Then DCSApp.CDKEY = ""
        If DCSApp.CDKEY = Nothing Or DCSApp.CDKEY.ToUpper = "DEMO" Then
            If tgsCloudSettings.Checked = True Then
                MsgBox("Mobile app can be registered for valid CD Key only. Kindly purchase a CD Key and register for activating mobile app.")
                tgsCloudSettings.Checked = False
                Exit Sub
            End If
        End If
        Exit Sub
MyErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub
    Sub nexeraUpload()
        ' Resume Next lets each failing statement be passed over so the next one still runs. This
        ' covers the SQL calls and the final Start.
        On Error Resume Next
        Dim myProcess = New Process()
        Dim rs2 As New sqlControl
        rs2.Open("select TableName,status from tblMobileSyncStatus where TableName='NexeraUpload'")
        ' When the toggle is on, the program path is set, every sync row except the upload row is
        ' deleted, and the upload row is updated to Started or inserted as Started. The
        ' tblusermaster update writes each userName back unchanged. When the toggle is off, no
        ' FileName is set, so Start raises an error that Resume Next passes over and no process is
        ' launched.
        If tgsCloudSettings.Checked = True Then
            myProcess.StartInfo.FileName = Application.StartupPath & "\NexeraUpload.exe"
            rs.Execute("delete from tblMobileSyncStatus where TableName<>'NexeraUpload'")
            If Not rs2.eof() Then
                rs.Execute("update tblMobileSyncStatus set status='Started' where TableName='NexeraUpload'")
                rs.Execute("Update tblusermaster set userName = userName ")
            Else
                rs.Execute("Insert into tblmobileSyncStatus (TableName, Status, ActionDate, ActionTime ) values ('NexeraUpload','Started',getdate(),getdate())")
                rs.Execute("Update tblusermaster set userName = userName ")
            End If
        Else

            If Not rs2.eof() Then
                rs.Execute("update tblMobileSyncStatus set status='Stoped' where TableName='NexeraUpload'")
            Else
                rs.Execute("Insert into tblmobileSyncStatus (TableName, Status, ActionDate, ActionTime ) values ('NexeraUpload','Stoped',getdate(),getdate())")
            End If
        End If
        Dim isupload As Boolean = myProcess.Start()
    End Sub
    Private Sub btnSaveAppSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveAppSettings.Click
        On Error Resume Next

        On Error GoTo MyErrorHandler

        If tabSettings.SelectedIndex <> 9 Then Exit Sub
        If DCSApp.CDKEY = Nothing Then DCSApp.CDKEY = ""
        If DCSApp.CDKEY = Nothing Or DCSApp.CDKEY.ToUpper = "DEMO" Then
            If tgsCloudSettings.Checked = True Then
                MsgBox("Mobile app can be registered for valid CD Key only. Kindly purchase a CD Key and register for activating mobile app.")
                tgsCloudSettings.Checked = False
                Exit Sub
            End If
        End If
        ' Builds the cloud database name from the CD key without hyphens and the company code. For
        ' example, key "AB-CD" with company code "01" gives "DB_ABCD_01".
        Dim dbname As String = "DB_" & DCSApp.CDKEY.Replace("-", "") & "_" & DCSApp.CompanyCode
        DCSApp.CLOUDCOMPANYCODE = dbname
        ' The literal form doubles quotes for use inside strings. The identifier form wraps the
        ' name in brackets and doubles any "]".
        Dim dbnameLiteral As String = dbname.Replace("'", "''")
        Dim dbnameIdentifier As String = "[" & dbname.Replace("]", "]]") & "]"
        Dim cnstring As String = SettingsConnectionString(My.Settings.ReportServerIP, "DB_NexeraConnectStartup")
        Dim rs2 As New sqlControl(cnstring)
        Dim ID As Integer
        ' ID stays 0 when no login row matches this mobile number and CD key. In that case the
        ' handler stops before any database is created.
        If tgsCloudSettings.Checked = True Then '' check mobile regd mobile number registerd for that cdkey or not
            rs2.Open("Select ID from tbllogin where RegdMobileNo='" & txtRegdMobNo.Text.Replace("'", "''") & "' AND CdKey='" & Replace(DCSApp.CDKEY, "'", "''") & "'")
            If Not rs2.eof() Then ID = rs2("ID")
            If ID = 0 Then MsgBox("Mobile Number is not registered for mobile app.Kindly install app and register", MsgBoxStyle.Information) : Exit Sub
            ' The database is created only when sysdatabases has no row with that name, so saving
            ' again reuses an existing one.
            rs2.Open(" Select Name FROM master.dbo.sysdatabases WHERE name='" & dbnameLiteral & "' ")
            '''' create db only IF DB not exists
            If rs2.eof() Then rs2.Execute("CREATE DATABASE " & dbnameIdentifier & " ON  PRIMARY  ( NAME = N'" & dbnameLiteral & "_data', FILENAME = N'c:\Program Files (x86)\Microsoft SQL Server\MSSQL11.DCSSQL12\MSSQL\DATA\" & dbnameLiteral & ".mdf' , SIZE =5048KB , MAXSIZE = UNLIMITED, FILEGROWTH = 1024KB )" & _
                                    "LOG ON  ( NAME = N'" & dbnameLiteral & "_log', FILENAME = N'c:\Program Files (x86)\Microsoft SQL Server\MSSQL11.DCSSQL12\MSSQL\DATA\" & dbnameLiteral & "_log.ldf' , SIZE = 1024KB , MAXSIZE = 2048GB , FILEGROWTH = 10%)  ")
            ' Stops when sqlControl reports an error from the lookup or the create.
            If rs2.Exception <> "" Then Exit Sub
            '' insert into login details table
            rs2.Execute("  Update tblLoginDetail set CompanyCode ='" & dbnameLiteral & "',CompanyNAme='" & txtCompanyName.Text.Replace("'", "''") & "' where CompanyCode ='" & dbnameLiteral & "' AND  ID=" & ID)
            If rs2.RecordCount = 0 Then
                rs2.Execute("  INSERT INTO [dbo].[tblLoginDetail]" & _
                              "            ([ID]  " & _
                              "         ,[CompanyCode] ,CompanyNAme          )" & _
                              "            VALUES (" & ID & ",'" & dbnameLiteral & "','" & txtCompanyName.Text.Replace("'", "''") & "')")
            End If
            ' The success message, the saved setting and the toggle's Tag and OnText all depend on
            ' the last statement reporting at least one row.
            If rs2.RecordCount > 0 Then
                MsgBox("Cloud Company database has been created", MsgBoxStyle.Information)
                AppSettingsManage("CLOUDCOMPANYCODE", True, dbname)
                tgsCloudSettings.Tag = dbname
                tgsCloudSettings.OnText = "Connected to cloud database " & dbname

            End If
        Else '' app mobile app not selected
            ' Turning the toggle off offers to drop the database. Only a Yes answer drops it and
            ' clears the saved cloud code, Tag and OnText.
            If DCSApp.CDKEY IsNot Nothing And DCSApp.CDKEY.ToUpper <> "DEMO" Then
                If MsgBox("Do you want to drop cloud databases " & dbname.ToString, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    rs2.Execute("  drop database  " & dbnameIdentifier & "")
                    AppSettingsManage("CLOUDCOMPANYCODE", True, "")
                    tgsCloudSettings.Tag = ""
                    tgsCloudSettings.OnText = "Cloud database removed"
                End If
            End If
        End If
        ' Only the SERVER_WITH_LIMITEDCLIENTS role saves the cloud values and runs the upload.
        ' Other roles get only a message.
        If DCSApp.MyWorkingRole = WorkingRoles.SERVER_WITH_LIMITEDCLIENTS Then
            savecloudsettingsvalues()
            Call nexeraUpload()
        Else
            MsgBox("Please go to server system and configure Mobile upload. Currently settings saved for future use", MsgBoxStyle.Information)

        End If
        Exit Sub
' A failed step shows its error and stops the steps after it.
MyErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)

    End Sub

    Private Sub txtRegdMobNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRegdMobNo.TextChanged

    End Sub

    Private Sub txtRegdMobNo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRegdMobNo.Validated
        ' The mobile number is stored as an app setting once the box passes validation on losing
        ' focus.
        AppSettingsManage("RegdMobileNo", True, txtRegdMobNo.Text)

    End Sub

    Private Sub lstMobiles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstMobiles.SelectedIndexChanged
        ' Every listed device is first set to unauthorised, and then only the checked ones are set
        ' back to 1. For example, with items 5, 7 and 9 and only 5 and 9 checked, all three get 0
        ' and then 5 and 9 get 1. The checked-ID string is placed straight into IN(...), so it
        ' must be a comma-separated list of numbers. When it is empty, the second update is
        ' skipped.
        Dim uniqueIds As String = ""
        uniqueIds = lstMobiles.GetCheckedItemdata()
        Dim cnstring As String = SettingsConnectionString(My.Settings.ReportServerIP, "DB_NexeraConnectStartup")
        Dim rs1 As New sqlControl(cnstring)
        Dim i As Integer
        For i = 0 To lstMobiles.Items.Count - 1
            rs1.Execute("update tblMobileDetails set blnauthorised=0 where UniqueID =" & lstMobiles.ItemData(i))
        Next
        If uniqueIds = "" Then
        Else
            rs1.Execute("update tblMobileDetails set blnauthorised=1 where UniqueID in(" & uniqueIds & ")")
        End If
        ' The same checked-ID string is saved as the AvailableDevices setting.
        AppSettingsManage("AvailableDevices", True, lstMobiles.GetCheckedItemdata())

    End Sub

    Private Sub cmbCountry_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCountry.SelectedIndexChanged

    End Sub

    Private Sub CmdClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdClose.MouseHover
        ' Each hover handler shows its tooltip against its own control as the owner window.
        ToolTip1.Show("Click here to close the window", CType(CmdClose, IWin32Window))
    End Sub

    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        ToolTip1.Show("Click here to show the available offers of the customer", CType(btnSave, IWin32Window))

    End Sub

    Private Sub buttonCheckMObileRegistration_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonCheckMObileRegistration.MouseHover
        ToolTip1.Show("Click here to show the available devices registered with this mobile number", CType(buttonCheckMObileRegistration, IWin32Window))

    End Sub

    Private Sub btnSaveAppSettings_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveAppSettings.MouseHover
        ToolTip1.Show("Click here to save mobile app settings", CType(btnSaveAppSettings, IWin32Window))

    End Sub

    Private Sub btCReateLanguage_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCReateLanguage.MouseHover
        ToolTip1.Show("Click here to create the selected language file", CType(btCReateLanguage, IWin32Window))

    End Sub

    Private Sub BtnFont_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFont.MouseHover
        ToolTip1.Show("Click here to change the font", CType(BtnFont, IWin32Window))

    End Sub

    Private Sub dgvSettings_CellStyleChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSettings.CellStyleChanged
    End Sub

    Private Sub dgvSettings_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvSettings.MouseHover

    End Sub

    Private Sub btnbrowsebackup1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbrowsebackup1.Click
        Try
            Dim oFolder As New FolderBrowserDialog
            oFolder.ShowNewFolderButton = True
            ' An empty path is set to a Backups folder under the application directory before the
            ' dialog opens, so the dialog starts there. If the dialog is cancelled, that default
            ' stays in the text box.
            If Trim(txtBackupPath1.Text) = "" Then
                txtBackupPath1.Text = My.Application.Info.DirectoryPath.ToString & "\Backups"
            End If
            oFolder.RootFolder = System.Environment.SpecialFolder.MyComputer
            oFolder.SelectedPath = txtBackupPath1.Text
            If oFolder.ShowDialog() = DialogResult.OK Then
                txtBackupPath1.Text = oFolder.SelectedPath
                Dim fName As System.Environment.SpecialFolder = oFolder.RootFolder
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.MySettings.Default.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub dgvPricelist_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPricelist.CellClick

    End Sub

    Private Sub dgvPricelist_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPricelist.CellValueChanged

    End Sub

    Private Sub dgvPricelist_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvPricelist.ColumnHeaderMouseClick

    End Sub

    Private Sub tgsMultiCurrency_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tgsMultiCurrency.CheckedChanged
    End Sub
End Class
