' Drives the connection step and the page-to-page navigation of the migration wizard. The connect
' button clears the company list, queries the active companies for the selected migration type and
' client ID, fills cmbCompany and shows whether the connection opened.
' SetDefaultMigrationCellStyle keeps mMigrationType in step with the grid selection and sends the
' wizard back to the welcome page when the type changes. MoveForward uses that type and the
' current tab to choose the next page. LoadDataFromCompany runs the Excel import only for the
' Excel type, and editing the server name empties the company list.
Partial Public Class frmDataMigration
    Inherits System.Windows.Forms.Form

    Private Async Sub btnConnect_Click(sender As Object, e As EventArgs) Handles btnConnect.Click
        ' Clearing first keeps companies loaded from an earlier server or client out of the list.
        Await ClearCompany()

        Dim mConnectionString As String = SettingsConnectionString(cmbServer.Text, "DCSSTARTUP")
        Dim mServerDB As New sqlControl(mConnectionString)
        Try
            ' Val turns a missing or non-numeric Tag into 0. Quotes in the client ID are doubled,
            ' so O'Neil becomes O''Neil and stays inside the string literal.
            mServerDB.Open("Select companyid,companycode,companyname From tblCompany where applicationid=" & Val(dgvMigrationType.SelectedCells(0).Tag) & " and active=1 and clientid='" & txtClientID.Text.Replace("'", "''").ToString & "'")
            Do While Not mServerDB.eof
                ' Each row adds the name, the numeric id and the code; Val then CInt turns "12"
                ' into 12.
                cmbCompany.AddItem(mServerDB("companyname"), CInt(Val(mServerDB("companyid"))), mServerDB("companycode"), -1)
                mServerDB.MoveNext()
            Loop

            ' Status is judged from the connection state after the read loop, not from whether any
            ' rows came back.
            If mServerDB.connection.State = ConnectionState.Open Then
                Await AddLog("Connection established. ", False)
                picServerConnect.Image = My.Resources.DB_Connect
                lblServerConnectionStatus.Text = "Connection established"
            Else
                Await AddLog("Server Not Connected. ", True)
                picServerConnect.Image = My.Resources.DB_Disconnect
                lblServerConnectionStatus.Text = "Server Not Connected"
            End If

        Catch ex As Exception
            AddLog("Connection could not be established to server. " & ex.Message, True)
            MsgBox("Connection could not be established to server. " & ex.Message)
        Finally
            ' Runs on success and failure alike, so the connection is closed even when Open or the
            ' read throws.
            If mServerDB.connection IsNot Nothing Then
                mServerDB.connection.Close()
            End If
        End Try
    End Sub

    Private Async Function SetDefaultMigrationCellStyle() As Task
        If dgvMigrationType.SelectedCells.Count > 0 Then
            ' Only an actual change of type resets the wizard; picking the same type again keeps
            ' the current page and companies.
            If mMigrationType <> dgvMigrationType.SelectedCells(0).Value Then
                Await AddLog("Changed migration type", False)
                tabMigration.SelectedTab = tpgWelcome
                tpgWelcome.Select()
                Await ClearCompany()
                btnPrevious.Enabled = False
                btnNext.Enabled = True
            End If
            ' Stored on every call so MoveForward and LoadDataFromCompany always see the current
            ' selection.
            mMigrationType = dgvMigrationType.SelectedCells(0).Value

        Else
            ' An empty string is what MoveForward treats as no type chosen.
            mMigrationType = ""
        End If
    End Function

    Private Async Function MoveForward() As Task
        If mMigrationType <> "" Then
            If tabMigration.SelectedTab Is tpgWelcome Then
                ' The Excel type goes to the Excel page; the four IBIZ names and the Dubai variant
                ' all go to the connection page.
                Select Case mMigrationType
                    Case "ExcelMigration"
                        tabMigration.SelectedTab = tpgExcel
                        tpgExcel.Select()
                        Await AddLog("Chosen Excel Migreation", False)
                    Case "IBIZ STD 5.4", "IBIZ ERP 2.7", "IBIZ PRO", "IBIZ ERP 4.5"
                        tabMigration.SelectedTab = tpgConnection
                        tpgConnection.Select()
                        Await AddLog("Chosen " & mMigrationType & " Migreation", False)
                    Case "IBIZ STD 5.4 Dubai"
                        tabMigration.SelectedTab = tpgConnection
                        tpgConnection.Select()
                        Await AddLog("Chosen " & mMigrationType & " Migreation", False)
                    Case Else
                        MsgBox("Please select a valid migration type.", MsgBoxStyle.Critical)
                        Await AddLog("Chose Invalid Migreation Type", False)
                End Select
            ElseIf tabMigration.SelectedTab Is tpgExcel Then
                Await AddLog("Started Fetching Data From <" & cmbCompany.Text & ">", False)
                tabMigration.SelectedTab = tpgImportData
                tpgImportData.Select()
                btnImportData.Text = "Refresh Data From <" & cmbCompany.Text & ">"
                ' Next is enabled only when the label text contains this exact phrase, so
                ' rewording that message changes this check.
                If lblTempMigration.Text.Contains("Data found in temporary table") Then
                    btnNext.Enabled = True
                Else
                    btnNext.Enabled = False
                End If
                ' Lets the new tab repaint before the method returns.
                Application.DoEvents()
            ElseIf tabMigration.SelectedTab Is tpgConnection Then
                Await AddLog("Started Fetching Data From <" & cmbCompany.Text & ">", False)
                tabMigration.SelectedTab = tpgImportData
                tpgImportData.Select()
                ' The refresh button is hidden and the temp-table import is offered instead, with
                ' Next off.
                btnImportData.Visible = False
                btnImportToTempTable.Visible = True
                btnImportToTempTable.Enabled = True
                btnNext.Enabled = False
                Application.DoEvents()
            ElseIf tabMigration.SelectedTab Is tpgImportData Then
                Await AddLog("Entered Importing Process", False)
                tabMigration.SelectedTab = tpgMigrate
                tpgMigrate.Select()
            End If
        Else
            Await AddLog("Invalid migration type", True)
            MsgBox("Please select a valid migration type.", MsgBoxStyle.Critical)
        End If
    End Function

    Private Async Function LoadDataFromCompany() As Task
        Try
            ' Rows and columns are cleared in separate Try blocks, so a failure clearing rows
            ' still lets the columns be cleared; errors are ignored.
            dgvExcel.Rows.Clear()
        Catch ex As Exception

        End Try
        Try
            dgvExcel.Columns.Clear()
        Catch ex As Exception

        End Try
        ' The temp-table import stays disabled unless ImportFromExcel returns True.
        btnImportToTempTable.Enabled = False

        Select Case mMigrationType
            Case "ExcelMigration"
                Await AddLog("Staring excel migration", False)
                If ImportFromExcel() Then
                    btnImportToTempTable.Enabled = True
                End If
            Case Else
                Await AddLog(mMigrationType & " is not a valid migration type", False)
                MsgBox("Please select a valid migration type.", MsgBoxStyle.Critical)
        End Select
    End Function

    Private Async Sub cmbServer_TextChanged(sender As Object, e As EventArgs) Handles cmbServer.TextChanged
        ' Any edit to the server name drops the loaded companies, so the user must connect again.
        Await ClearCompany()
    End Sub

End Class
