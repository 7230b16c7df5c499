' Moves the user to the migration tab, picks the source .xls workbook, and copies distinct cost
' centre names from the temporary Migratedata table into tblCostCentre. For each distinct ccname,
' the cost centre step reuses an existing CCID or inserts a new one, then writes that id back onto
' every Migratedata row with that name. Progress goes to pbSubMigration and AddLog, and
' Application.DoEvents lets the form repaint between steps.
Imports System
Imports System.Data
Imports System.IO

Partial Public Class frmDataMigration
    Inherits Form

    Private Async Sub btnOpenMigration_Click(sender As Object, e As EventArgs) Handles btnOpenMigration.Click
        Try
            tabMigration.SelectedTab = tpgMigrate
            tpgMigrate.Select()
            Await AddLog("Opened Temporarly Imported Data For Migration.", False)
        Catch ex As Exception
            ' Visual Basic does not allow Await inside a Catch block, so this log call runs
            ' without being awaited.
            AddLog("Trying To Open Temporary Data Failed. " & ex.Message, True)
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Async Sub btnBrowseExcelFile_Click(sender As Object, e As EventArgs) Handles btnBrowseExcelFile.Click
        Try
            Dim fileName As String = ""
            Dim openFileDialog1 As New OpenFileDialog()
            openFileDialog1.Title = "Select Application Configration Files Path"
            openFileDialog1.InitialDirectory = "C:\"
            openFileDialog1.Filter = "xls files (*.xls)|*.xls"
            openFileDialog1.FilterIndex = 2
            openFileDialog1.RestoreDirectory = True

            If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                fileName = openFileDialog1.FileName
            End If

            ' If the dialog is cancelled, fileName stays empty and has no extension, so cancelling
            ' also shows this warning and exits.
            If Path.GetExtension(fileName).ToLower <> ".xls" Then
                MessageBox.Show("Please select xls file for migration process", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            txtExcelFile.Text = fileName
            Await AddLog("Selected excel file for migration", False)

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Async Function FnCreateCostCentre() As Task

        Dim rsMigrate As New sqlControl
        Dim ccId As Long
        Dim costCentreAddQuery As String

        Try
            Await AddLog("Fetching cost centre from temporary table", False)

            pbSubMigration.Value = 0
            'Continuing with Cost Centre
            rsMigrate.Open("Select Distinct ccname from Migratedata Order by ccname")
            If rsMigrate.RecordCount > 0 Then
                ' The extra 30 leaves room for the fixed steps at 10 and 20 before the per-row
                ' increments; for example, 5 names give a maximum of 35, and the rows move the bar
                ' from 20 up to 25.
                pbSubMigration.Maximum = CInt(rsMigrate.RecordCount + 30)
                pbSubMigration.Value = 10
                Await AddLog(rsMigrate.RecordCount.ToString & " cost centre fetched from temporary table", False)
                Application.DoEvents()

                ' When amend mode is off, this is clear and fill: every cost centre with ccid
                ' above 1 is deleted before reinserting.
                If tgsAmendData.Checked = False Then
                    Await AddLog("Deleting existing cost centre (clear and fill is enabled)", False)
                    pbSubMigration.Value = 20
                    Application.DoEvents()
                    ' cn reports failures through its Exception text rather than throwing, so each
                    ' Execute is followed by this check.
                    cn.Execute("delete from tblCostCentre where ccid>1")
                    If cn.Exception <> "" Then Await AddLog(cn.Exception & " [" & cn.QueryString & "]", True)
                End If

                Do While Not rsMigrate.eof()
                    Try
                        ' Quotes in the name are doubled to keep the SQL literal intact; a lookup
                        ' result that Val reads as 0 or less is treated as not found and leads to
                        ' an insert.
                        ccId = CLng(Val(GetTableValue("tblCostCentre", "CCID", " Where ccname='" & Replace(rsMigrate("ccname"), "'", "''") & "'")))
                        If ccId <= 0 Then
                            ccId = GetMaxID("tblCostCentre", "CCID", "")
                            costCentreAddQuery = "Insert into tblCostCentre(ccid,ccName,Description1,Description2,Description3) " & _
                            "Values (" & ccId & ",'" & Replace(rsMigrate("ccname"), "'", "''") & "','','','')"
                            cn.Execute(costCentreAddQuery)
                            If cn.Exception <> "" Then Await AddLog(cn.Exception & " [" & Replace(rsMigrate("ccname"), "'", "''") & "]", True)
                        End If

                        ' This runs for both reused and newly inserted ids, so every Migratedata
                        ' row with this name receives its CCID.
                        cn.Execute("Update migratedata set ccid = " & ccId & " where ccname= '" & Replace(rsMigrate("ccname"), "'", "''") & "'")
                        If cn.Exception <> "" Then Await AddLog(cn.Exception & " [" & Replace(rsMigrate("ccname"), "'", "''") & "]", True)

                        Await AddLog("CCName " & rsMigrate("ccname") & " inserted", False)
                        ' The increment stops one short of Maximum, because a ProgressBar throws
                        ' if Value exceeds Maximum.
                        If pbSubMigration.Maximum > pbSubMigration.Value + 1 Then pbSubMigration.Value = pbSubMigration.Value + 1
                        Application.DoEvents()
                    Catch ex As Exception
                        AddLog("CCName " & rsMigrate("ccname") & " insertion failed", True)
                        If pbSubMigration.Maximum > pbSubMigration.Value + 1 Then pbSubMigration.Value = pbSubMigration.Value + 1
                        Application.DoEvents()
                    End Try
                    rsMigrate.MoveNext()
                Loop
            End If

            Await AddLog("Cost Centre migration completed", False)
            ' The bar is filled to the end even when no rows were fetched.
            pbSubMigration.Value = pbSubMigration.Maximum
            Application.DoEvents()

        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Function

End Class
