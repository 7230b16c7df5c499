''' <summary>
''' Creates a company: a new company database named by its code, made as the server window makes
''' one on an empty server (the program's company script, then the command window's database
''' update), given its name and financial year in tblCompanyMaster, and registered in
''' dcsStartup.tblCompany as a restore registers one, so the login lists it.
''' </summary>
Public Class frmCompanySettings

    Private Sub frmCompanySettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The default year is the open company's; without one, April to March as in the template.
            Dim dtStart As Date = DCSApp.FyStartDate
            If dtStart.Year < 1900 Then dtStart = New Date(IIf(Today.Month >= 4, Today.Year, Today.Year - 1), 4, 1)
            dtpFyStart.Value = dtStart
            txtCompanyName.Text = ""
            txtCompanyCode.Text = ""
            Dim ws As New WindowStyles
            ws.changewindowColor(Me)
            Dim l As New mylanguage
            Try
                l.SetLanguageinForm(Me)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>The year ends the day before the same date a year on.</summary>
    Private Sub dtpFyStart_ValueChanged(sender As Object, e As EventArgs) Handles dtpFyStart.ValueChanged
        dtpFyEnd.Value = dtpFyStart.Value.Date.AddYears(1).AddDays(-1)
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If CheckUserPermission(UserActivity.new_Entry, "CreateCompany") = False Then Exit Sub
        Dim strName As String = Trim(txtCompanyName.Text), strCode As String = Trim(txtCompanyCode.Text)
        Try
            If strName = "" Then
                MessageBox.Show("Please Enter Company Name.")
                txtCompanyName.Focus()
                Exit Sub
            End If
            ' The code names the database, so it is kept to letters, digits and underscores.
            If Not System.Text.RegularExpressions.Regex.IsMatch(strCode, "^[A-Za-z][A-Za-z0-9_]{0,49}$") Then
                MessageBox.Show("Please Enter a Company Code of letters, digits and _ , starting with a letter.")
                txtCompanyCode.Focus()
                Exit Sub
            End If
            Using rs As New sqlControl
                For Each strSQL As String In {"Select CompanyCode From dcsStartup.dbo.tblCompany Where CompanyCode=@Code", "Select name From sys.databases Where name=@Code"}
                    rs.AddParam("@Code", strCode)
                    rs.Open(strSQL)
                    If Not rs.eof Then
                        MessageBox.Show("Company Code Exists.")
                        txtCompanyCode.Focus()
                        Exit Sub
                    End If
                Next
            End Using

            Me.Cursor = Cursors.WaitCursor
            Dim csb As New SqlConnectionStringBuilder(My.Settings.ConnectionString)
            csb.InitialCatalog = strCode
            Dim strError As String = CreateDatabaseFromScript(csb.ConnectionString, "Company.sql")
            If strError <> "" Then Throw New Exception(strError)
            ' The database update works on the program's connection, pointed at the new database meanwhile.
            Dim strOpen As String = My.Settings.ConnectionString
            My.Settings.ConnectionString = csb.ConnectionString
            Try
                frmCommandWindow.UpgradeDatabaseToThisVersion()
            Finally
                My.Settings.ConnectionString = strOpen
            End Try

            ' The new company's own profile: name, code and financial year.
            Using cnNew As New sqlControl(csb.ConnectionString)
                For Each strSQL As String In {"Update tblCompanyMaster Set CompanyName=@Name, CompanyCode=@Code, FystartDate=@Start, FyEndDate=@End",
                                              "Insert Into tblCompanyMaster (CompanyId, CompanyName, CompanyCode, FystartDate, FyEndDate) Values (1, @Name, @Code, @Start, @End)"}
                    cnNew.AddParam("@Name", strName)
                    cnNew.AddParam("@Code", strCode)
                    cnNew.AddParam("@Start", dtpFyStart.Value.Date)
                    cnNew.AddParam("@End", dtpFyEnd.Value.Date)
                    cnNew.Execute(strSQL)
                    If cnNew.RecordCount > 0 Then Exit For
                Next
                If cnNew.RecordCount = 0 Then Throw New Exception("Unable to update to  Database tables" & cnNew.Exception)
            End Using

            ' Registered as frmBackupManager registers a restored company: the next id, at least
            ' 301, ApplicationID 101 and active.
            Dim lngID As Long
            Using cnt As New sqlControl
                cnt.Open("Select max(companyid)+1 as companyid from dcsStartup.dbo.tblcompany")
                If Not cnt.eof Then lngID = Val(cnt("companyid") & "")
                If lngID <= 300 Then lngID = 301
                cnt.AddParam("@ID", lngID)
                cnt.AddParam("@Code", strCode)
                cnt.AddParam("@Name", strName)
                cnt.AddParam("@ClientID", IIf(DCSApp.ClientID & "" = "", "DEFAULT", DCSApp.ClientID))
                cnt.Execute("INSERT INTO dcsStartup.dbo.tblCompany (CompanyID, CompanyCode, CompanyName, Lock, Application, ApplicationID, ACTIVE, ClientID) VALUES (@ID, @Code, @Name, '0', 'IBizNexera', 101, 1, @ClientID)")
                If cnt.RecordCount = 0 Then Throw New Exception("Unable to update to  Database tables" & cnt.Exception)
            End Using
            writeuserlog(UserActivity.new_Entry, strCode, "Create Company " & strName, 0, 0, strCode, lngID, "CREATECOMPANY")
            Me.Cursor = Cursors.Default
            MsgBox("Company " & strName & " created. Log in again and choose it to open it.", MsgBoxStyle.Information)
            Me.Close()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub frmCompanySettings_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F5 Then btnSave_Click(Me, e)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
