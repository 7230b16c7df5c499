''' <summary>
''' The program's first window: the SQL Server to work on and the company to open,
''' listed from dcsStartup.tblCompany. A server without dcsStartup gets it from the program's
''' script, and a company without its database gets one from the template script, finished by the
''' command window's database update. The choice is kept in My.Settings (SQLServerName,
''' ConnectionString) and DCSApp, and the login opens. The company on the status strip shows it
''' again to change company.
''' </summary>
Public Class frmServerName

    ''' <summary>The server the company list was read from.</summary>
    Dim mServerName As String

    ''' <summary>
    ''' The program's connection string with this window's server and the given database, unpooled:
    ''' every sqlControl keeps its own connection open, more of them than a pool allows.
    ''' </summary>
    Private Function ServerConnectionString(ByVal strDatabase As String) As String
        Dim csb As New SqlConnectionStringBuilder(My.Settings.ConnectionString)
        csb.DataSource = Trim(txtServerName.Text)
        csb.InitialCatalog = strDatabase
        csb.Pooling = False
        Return csb.ConnectionString
    End Function

    ''' <summary>Lists the active companies of the server, creating dcsStartup on a server without it.</summary>
    Private Sub FillCompanies()
        mServerName = Trim(txtServerName.Text)
        cmbCompany.Items.Clear()
        Me.Cursor = Cursors.WaitCursor
        Using rs As New sqlControl(ServerConnectionString("master"))
            If rs.Exception = "" Then
                rs.Open("Select name From sys.databases Where name='dcsStartup'")
                If rs.eof Then
                    Dim strError As String = CreateDatabaseFromScript(ServerConnectionString("dcsStartup"), "dcsStartup.sql")
                    If strError <> "" Then MsgBox(strError, MsgBoxStyle.Critical)
                End If
                rs.Open("Select CompanyID, CompanyCode, CompanyName From dcsStartup.dbo.tblCompany Where isnull(Active,1)=1 Order By CompanyName")
                Do While Not rs.eof
                    cmbCompany.AddItem(rs("CompanyName") & "", rs("CompanyID"), rs("CompanyCode") & "")
                    rs.MoveNext()
                Loop
                cmbCompany.SelectItem(New SqlConnectionStringBuilder(My.Settings.ConnectionString).InitialCatalog)
                If cmbCompany.SelectedIndex < 0 And cmbCompany.Items.Count > 0 Then cmbCompany.SelectedIndex = 0
            End If
        End Using
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmServerName_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtServerName.Text = My.Settings.SQLServerName
        FillCompanies()
    End Sub

    Private Sub txtServerName_Validated(sender As Object, e As EventArgs) Handles txtServerName.Validated
        If Trim(txtServerName.Text) <> mServerName Then FillCompanies()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Try
            If cmbCompany.SelectedIndex < 0 Then
                MsgBox("Please select the company to open.", MsgBoxStyle.Exclamation)
                cmbCompany.Focus()
                Exit Sub
            End If
            Dim strCode As String = cmbCompany.ItemDataString(cmbCompany.SelectedIndex)
            Me.Cursor = Cursors.WaitCursor
            ' Disabled while it works: the message boxes of the database update let clicks through.
            Me.Enabled = False
            Dim blnNewDatabase As Boolean
            Using rs As New sqlControl(ServerConnectionString("master"))
                rs.ShowExceptionAutomatically = False
                rs.AddParam("@Name", strCode)
                rs.Open("Select name From sys.databases Where name=@Name")
                If rs.Exception <> "" Then Throw New Exception(rs.Exception)
                blnNewDatabase = rs.eof
            End Using
            ' The windows of the company open so far close, and its user is logged out.
            If DCSApp.UserName & "" <> "" Then
                LoadForm("LOGOUT", False, 0, False, 0, 0, False, False, Nothing, False, Nothing, "")
                DCSApp.UserName = ""
            End If
            My.Settings.SQLServerName = Trim(txtServerName.Text)
            My.Settings.ConnectionString = ServerConnectionString(strCode)
            mycn.ConnectionString = My.Settings.ConnectionString
            ' Saved now: the main window ends the program with End, which skips the save on exit.
            My.Settings.Save()
            If blnNewDatabase Then
                Dim strError As String = CreateDatabaseFromScript(My.Settings.ConnectionString, "Company.sql")
                If strError <> "" Then Throw New Exception(strError)
                ' The command window's database update finishes the new database, as on a version upgrade.
                frmCommandWindow.UpgradeDatabaseToThisVersion()
            End If
            DCSApp.SqlServerName = My.Settings.SQLServerName
            DCSApp.CompanyCode = strCode
            DCSApp.CompanyName = cmbCompany.Text
            Me.Cursor = Cursors.Default
            Me.Enabled = True
            frmlogin.Show()
            frmlogin.Focus()
            Me.Close()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Me.Enabled = True
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
