' Runs the import-to-temporary-table step of the migration form, choosing an importer by the
' selected migration type. Excel imports go to their own routine. STD 5.4 and the ERP 2.7, PRO and
' ERP 4.5 types share the STD 5.4 importer, and the Dubai variant has its own. Each non-Excel
' branch logs progress, lets the UI repaint between steps, sizes the grid columns and then enables
' the Next and Open Migration buttons.
Imports Google.Apis.Drive.v3.Data
Partial Public Class frmDataMigration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The whole body sits inside the Try, so failures after an Await are still caught here rather
    ''' than escaping the Async Sub.
    ''' </summary>
    Private Async Sub btnImportToTempTable_Click(sender As Object, e As EventArgs) Handles btnImportToTempTable.Click
        Try
            Await AddLog("Staring import to temp table", False)
            ' The stored type must match one of these literal labels, or it falls to Case Else.
            Select Case mMigrationType
                Case "ExcelMigration"
                    ' Unlike the other branches, this one does not enable Next or Open Migration
                    ' here.
                    ImportToTempTableExcel()
                Case "IBIZ STD 5.4"
                    Await AddLog("Staring " & mMigrationType & " migration", False)
                    ' Lets pending paints run so the logged line shows before the synchronous
                    ' import holds the UI thread.
                    Application.DoEvents()
                    ImportFromStd54()
                    Application.DoEvents()
                    Await AddLog(mMigrationType & " migration completed", False)
                    Application.DoEvents()
                    Await AddLog("Loading temporary data", False)
                    Application.DoEvents()
                    Application.DoEvents()
                    ' AllCells measures every row, which can be slow on large tables.
                    dgvExcel.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                    Application.DoEvents()
                    Await AddLog("Temporary data loaded and filled", False)
                    Application.DoEvents()
                    ' Reached only if the import did not throw, so a failed import leaves these
                    ' buttons unchanged.
                    btnNext.Enabled = True
                    btnOpenMigration.Enabled = True
                Case "IBIZ ERP 2.7", "IBIZ PRO", "IBIZ ERP 4.5"
                    Await AddLog("Staring " & mMigrationType & " migration", False)
                    Application.DoEvents()
                    ImportFromStd54()
                    Application.DoEvents()
                    Await AddLog(mMigrationType & " migration completed", False)
                    Application.DoEvents()
                    Await AddLog("Loading temporary data", False)
                    Application.DoEvents()
                    Application.DoEvents()
                    dgvExcel.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                    Application.DoEvents()
                    Await AddLog("Temporary data loaded and filled", False)
                    Application.DoEvents()
                    btnNext.Enabled = True
                    btnOpenMigration.Enabled = True
                Case "IBIZ STD 5.4 Dubai"
                    Await AddLog("Staring " & mMigrationType & " migration", False)
                    Application.DoEvents()
                    ImportFromStd54Dubai()
                    Application.DoEvents()
                    Await AddLog(mMigrationType & " migration completed", False)
                    Application.DoEvents()
                    Await AddLog("Loading temporary data", False)
                    Application.DoEvents()
                    Application.DoEvents()
                    dgvExcel.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                    Application.DoEvents()
                    Await AddLog("Temporary data loaded and filled", False)
                    Application.DoEvents()
                    btnNext.Enabled = True
                    btnOpenMigration.Enabled = True
                Case Else
                    Await AddLog(mMigrationType & " is not a valid migration type", False)
                    MsgBox("Please select a valid migration type.", vbCritical)
            End Select
            ' Also logged after Case Else, when nothing was imported.
            Await AddLog("Import to temp table completed", False)
        Catch ex As Exception
            MsgBox("Import to temp table failed: " & ex.Message, vbCritical)
        End Try
    End Sub

End Class
