' Runs whichever data migration mMigrationType names when the migrate button is clicked. The Excel
' path can first clear the company's masters and transactions after the user confirms. It then
' migrates each kind of master in a fixed order, logging the step, updating the status label and
' advancing the progress bar. Finally it reloads the item master into the grid and writes a user
' activity entry. The IBIZ types hand off to MigrateFromTempTable54, and any caught exception is
' both logged and shown.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Math
Partial Public Class frmDataMigration
    Inherits Form

    ''' <summary>
    ''' Async Sub so the log writes can be awaited; each migration step is awaited, so it ends before
    ''' the next one starts, and every exception is caught below.
    ''' </summary>
    Private Async Sub btnMigrate_Click(sender As Object, e As EventArgs) Handles btnMigrate.Click
        ' If an awaited step throws, control jumps straight to the Catch, so none of the steps
        ' after it run in that click.
        Try
            Select Case mMigrationType

                Case "ExcelMigration"


                    ' The bar is reset to a 0 to 100 range, so each later checkpoint reads as a
                    ' percentage.
                    pbMigrate.Value = 0
                    pbMigrate.Maximum = 100

                    ' When tgsAmendData is unchecked the run is clear and fill, which needs
                    ' confirmation. Answering No fills the bar, explains where the option is, and
                    ' leaves before anything is cleared.
                    If tgsAmendData.Checked = False Then
                        If MsgBox("All masters and transactions will be cleared from the company. Are you sure to continue?", vbQuestion + vbYesNo) = vbNo Then
                            pbMigrate.Value = 100
                            MsgBox("You can change the option from the bottom left of the window and try again.")
                            Exit Sub
                        End If
                    End If


                    ' Clearing happens only in clear and fill mode. With amend mode on, existing
                    ' data stays and the steps below run against it.
                    If tgsAmendData.Checked = False Then
                        pbMigrate.Value = 10
                        Await AddLog("As clear and fill data enabled, we are clearing all masters and transactions in the company.", False)


                        lblMigrateStatus.Text = "Clearing Data"
                        Await fnClearTransation()
                        pbMigrate.Value = 20
                        lblMigrateStatus.Text = "Clearing Data"
                        Await fnClearTransation()

                    End If


                    ' Bindings and rows are removed so the grid stays empty until it is reloaded
                    ' after the last step.
                    dgvMigrationTable.DataBindings.Clear()
                    dgvMigrationTable.Rows.Clear()

                    pbMigrate.Value = 20

                    'Cost centre Creation
                    Await AddLog("Cost centre migrating.", False)


                    lblMigrateStatus.Text = "Cost centre migrating"
                    ' DoEvents lets the new label text and bar value repaint before the step
                    ' starts; the same pattern repeats for every step below.
                    Application.DoEvents()
                    Await FnCreateCostCentre()
                    Application.DoEvents()
                    pbMigrate.Value = 25

                    'Unit Creation
                    Await AddLog("Unit migrating.", False)

                    lblMigrateStatus.Text = "Unit migrating"
                    Application.DoEvents()
                    Await FnCrateUnit()
                    Application.DoEvents()
                    pbMigrate.Value = 30

                    'Category Creation
                    Await AddLog("Category migrating.", False)


                    lblMigrateStatus.Text = "Category migrating"
                    Application.DoEvents()
                    Await FnCrateCategory()
                    Application.DoEvents()
                    pbMigrate.Value = 30


                    'Tax class Creation
                    Await AddLog("Taxclass migrating.", False)

                    lblMigrateStatus.Text = "Taxclass migrating."
                    Application.DoEvents()
                    Await FnCrateTaxClassID()
                    Application.DoEvents()
                    pbMigrate.Value = 40

                    'Manufacturer Creation
                    Await AddLog("Manufacturer migrating.", False)

                    lblMigrateStatus.Text = "Manufacturer migrating."
                    Application.DoEvents()
                    Await FnCrateManufacture()
                    Application.DoEvents()
                    pbMigrate.Value = 50


                    'HSNCODE  Creation
                    Await AddLog("HSNCODE migrating.", False)


                    lblMigrateStatus.Text = "HSNCODE migrating."
                    Application.DoEvents()
                    Await FnCrateHSNCODE()
                    Application.DoEvents()
                    pbMigrate.Value = 60

                    'Item Master Creation
                    Await AddLog("Item Master migrating.", False)

                    lblMigrateStatus.Text = "Item Master migrating."
                    Application.DoEvents()
                    ' Item master runs only after the cost centre, unit, category, tax class,
                    ' manufacturer and HSN steps have finished, and batches only after it, because
                    ' each step is awaited in turn.
                    Await fnCreateItemMaster()
                    Application.DoEvents()
                    pbMigrate.Value = 70

                    'Batch Creation
                    Await AddLog("Batchcode migrating.", False)


                    lblMigrateStatus.Text = "Batchcode migrating."
                    Application.DoEvents()
                    Await FnCreateBatch()
                    Application.DoEvents()
                    pbMigrate.Value = 100


                    Await AddLog("Filling migrated data.", False)


                    lblMigrateStatus.Text = "Filling migrated data."
                    Application.DoEvents()
                    ' The grid is refilled with the item master sorted by item code, showing the
                    ' result of the run.
                    loadcontrol(dgvMigrationTable, "Select * from tblitemmaster order by itemcode", False, False, True, False)
                    dgvMigrationTable.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                    lblMigrateStatus.Text = "Migration completed"
                    Await AddLog("Migration Completed.", False)

                    MessageBox.Show("Migration Completed.", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

                    ' The activity entry is written only when every Excel step completed without
                    ' throwing.
                    writeuserlog(UserActivity.new_Entry, "DataMigration", "Migrated All Data", 0, 0, "DATAMIGRATION", 0, "DATAMIGRATION")


                ' These four types and the Dubai variant below all use MigrateFromTempTable54.
                ' None of the clearing, progress or logging steps above runs for them here.
                Case "IBIZ STD 5.4", "IBIZ ERP 2.7", "IBIZ PRO", "IBIZ ERP 4.5"
                    MigrateFromTempTable54()


                Case "IBIZ STD 5.4 Dubai"
                    MigrateFromTempTable54()

                ' Any other value reaches this branch, which only warns the user and logs the
                ' choice, so no data is touched.
                Case Else
                    MsgBox("Please select a valid migration type.", vbCritical)
                    Await AddLog("Chose Invalid Migreation Type", False)
            End Select
        Catch ex As Exception
            ' Unlike the progress entries above, this log call passes True as its second argument.
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

End Class
