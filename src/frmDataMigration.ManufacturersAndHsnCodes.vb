' Builds two master tables from the Migratedata staging table. One method creates a manufacturer
' row for each distinct manufacturer name, and the other creates an HSN code row for each distinct
' HSN code and tax class pair. Each method first looks up an existing ID and inserts a new row
' under a GetMaxID value when none is found. It then writes that ID back into the matching staging
' rows as MNFID or HSNID. Both share the form's cn connection, the pbSubMigration progress bar,
' the AddLog log and the tgsAmendData toggle, and they log a failure on one record and carry on
' with the next.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports Tulpep.NotificationWindow

Partial Public Class frmDataMigration
    Inherits Form

    ''' <summary>
    ''' Reserves 30 progress steps beyond the record count: 10 after the fetch, 20 after the
    ''' optional delete, then one per name, and finally the bar is filled.
    ''' </summary>
    Private Async Function FnCrateManufacture() As Task

        Dim RsMigrate As New sqlControl
        Dim MnfID As Long
        Dim SqlQuery As String

        Try

            Await AddLog("Fetching manufacturer details from temporary table", False)
            pbSubMigration.Value = 0
            RsMigrate.Open("Select Distinct MNFName from Migratedata order by MNFName")
            If RsMigrate.RecordCount > 0 Then

                ' For example, 50 distinct names give a Maximum of 80, so the per-row steps run
                ' from 20 up towards 70 before the final jump to 80.
                pbSubMigration.Maximum = RsMigrate.RecordCount + 30
                pbSubMigration.Value = 10
                Await AddLog(RsMigrate.RecordCount.ToString + " manufacturer details fetched from temporary table", False)
                Application.DoEvents()

                ' When tgsAmendData is unchecked, the whole manufacturer table is emptied before
                ' refilling, so every name is re-inserted with a fresh ID.
                If tgsAmendData.Checked = False Then

                    Await AddLog("Deleting existing manufacturer (clear and fill is enabled)", False)
                    pbSubMigration.Value = 20
                    Application.DoEvents()
                    cn.Execute("delete from tblManufacturer ")
                    ' Execute reports errors through the cn.Exception text, so it is checked after
                    ' each call and logged with the query that failed.
                    If cn.Exception <> "" Then

                        Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)

                    End If

                End If

                Do While Not RsMigrate.eof

                    Try

                        ' Val turns an empty or non-numeric lookup result into 0, so a name not
                        ' yet in tblManufacturer falls into the insert branch.
                        MnfID = Val(GetTableValue("tblManufacturer", "Mnfid", " Where mnfName='" + Replace(RsMigrate.FieldValue("MNFNAME"), "'", "''") + "'"))

                        If MnfID <= 0 Then

                            MnfID = GetMaxID("tblManufacturer", "Mnfid", "")
                            SqlQuery = "Insert Into tblManufacturer " &
                                        "(mnfID,mnfName,DiscPer) " &
                                        "values " &
                                        "(" & MnfID & ",'" + Replace(RsMigrate.FieldValue("MNFNAME"), "'", "''") + "',0)"
                            cn.Execute(SqlQuery)

                            If cn.Exception <> "" Then

                                Await AddLog(cn.Exception + " [" + Replace(RsMigrate.FieldValue("MNFNAME"), "'", "''") + "]", True)

                            End If

                        End If

                        ' Runs for both found and newly inserted IDs, so every staging row with
                        ' this name carries the manufacturer ID used by later steps.
                        cn.Execute("Update migratedata set MNFID = " & MnfID & " where MNFNAme = '" & RsMigrate.FieldValue("MNFName").replace("'", "''") & "'")
                        If cn.Exception <> "" Then

                            Await AddLog(cn.Exception + " [" + Replace(RsMigrate.FieldValue("MNFNAME"), "'", "''") + "]", True)

                        End If
                        Await AddLog("Manufacturer " + RsMigrate.FieldValue("MNFName") + " created", False)

                        ' Setting a ProgressBar Value above Maximum throws, so the step is only
                        ' taken while there is room left.
                        If pbSubMigration.Maximum > pbSubMigration.Value + 1 Then

                            pbSubMigration.Value = pbSubMigration.Value + 1

                        End If
                        Application.DoEvents()

                    Catch ex As Exception

                        ' A failure on one name is logged and the loop still advances to the next
                        ' record.
                        AddLog("Manufacturer " + RsMigrate.FieldValue("MNFName") + " creation failed", True)
                        If pbSubMigration.Maximum > pbSubMigration.Value + 1 Then

                            pbSubMigration.Value = pbSubMigration.Value + 1

                        End If
                        Application.DoEvents()

                    End Try

                    RsMigrate.MoveNext()

                Loop
            Else

                'Don't do anything

            End If

            Await AddLog("Manufacturer migration completed", False)
            ' Fills the bar regardless of how many per-row steps were actually taken.
            pbSubMigration.Value = pbSubMigration.Maximum
            Application.DoEvents()

        Catch ex As Exception

            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

        End Try

    End Function

    ''' <summary>
    ''' Same pattern as the manufacturer step, but an HSN row is identified by the code together
    ''' with its tax class.
    ''' </summary>
    Private Async Function FnCrateHSNCODE() As Task

        Dim RsMigrate As New sqlControl
        Dim hsnID As Long
        Dim StrUniqueHsnCode As String
        Dim SqlQuery As String
        Dim TaxClassID As Long

        Try

            Await AddLog("Fetching hsn details from temporary table", False)
            pbSubMigration.Value = 0
            ' Distinct over both columns, so one code used with two tax classes yields two records
            ' and two HSN rows.
            RsMigrate.Open("Select Distinct HSNCODE ,TaxClassID  from Migratedata")
            If RsMigrate.RecordCount > 0 Then

                pbSubMigration.Maximum = RsMigrate.RecordCount + 30
                pbSubMigration.Value = 10
                Await AddLog(RsMigrate.RecordCount.ToString + " hsn details fetched from temporary table", False)
                Application.DoEvents()

                If tgsAmendData.Checked = False Then

                    Await AddLog("Deleting existing hsn codes(clear and fill is enabled)", False)
                    pbSubMigration.Value = 20
                    Application.DoEvents()
                    ' Only HSN codes not referenced from TblLedger are removed; referenced codes
                    ' stay and are found again by the lookup below instead of being re-inserted.
                    cn.Execute("delete from TblHSNCODE where hsnid nOT IN (sELECT HSNID FROM TBLLEDGER)")
                    If cn.Exception <> "" Then

                        Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)

                    End If

                End If

                Do While Not RsMigrate.eof

                    Try

                        ' CLng throws on a null or non-numeric tax class, which lands in the
                        ' per-row catch and skips that record.
                        TaxClassID = CLng(RsMigrate.FieldValue("TaxClassId"))
                        hsnID = Val(GetTableValue("tblHsnCode", "HSNID", " Where HsnCode='" + Replace(RsMigrate.FieldValue("HSNCODE"), "'", "''") + "' and TaxClassID = " & TaxClassID))

                        If hsnID <= 0 Then

                            hsnID = GetMaxID("TblHSNCODE", "HSNID", "")

                            ' The unique text is the code, a space and the tax class; for example,
                            ' code 1006 with tax class 3 gives "1006 3". The description column
                            ' simply repeats the code.
                            StrUniqueHsnCode = RsMigrate.FieldValue("HSNCODE") & " " & RsMigrate.FieldValue("taxclassid")
                            SqlQuery = "Insert Into tblHsnCode " &
                                        "(HSNID,HsnCode,HsnDecription,TaxClassID,HSNCodeUnique,StockOrService) " &
                                        "values " &
                                        "(" & hsnID & ",'" + Replace(RsMigrate.FieldValue("HSNCODE"), "'", "''") + "','" + Replace(RsMigrate.FieldValue("HSNCODE"), "'", "''") + "'," & TaxClassID & ",'" & Replace(StrUniqueHsnCode, "'", "''") & "','GOODS')"
                            cn.Execute(SqlQuery)

                            If cn.Exception <> "" Then

                                Await AddLog(cn.Exception + " [" + Replace(RsMigrate.FieldValue("HSNCODE"), "'", "''") + "]", True)

                            End If

                        End If
                        ' Matches on both code and tax class, so each staging row gets the HSNID
                        ' of its own pair.
                        cn.Execute("Update migratedata set HSNID = " & hsnID & " where HSNCODE = '" & Replace(RsMigrate.FieldValue("HSNCODE"), "'", "''") & "'  and  TaxClassID = " & TaxClassID)

                        If cn.Exception <> "" Then

                            Await AddLog(cn.Exception + " [" + Replace(RsMigrate.FieldValue("HSNCODE"), "'", "''") + "]", True)

                        End If

                        Await AddLog("HSN " + RsMigrate.FieldValue("HSNCODE") + " created", False)

                        If pbSubMigration.Maximum > pbSubMigration.Value + 1 Then

                            pbSubMigration.Value = pbSubMigration.Value + 1

                        End If
                        Application.DoEvents()

                    Catch ex As Exception

                        AddLog("HSN " + RsMigrate.FieldValue("HSNCODE") + " creation failed", True)
                        If pbSubMigration.Maximum > pbSubMigration.Value + 1 Then

                            pbSubMigration.Value = pbSubMigration.Value + 1

                        End If
                        Application.DoEvents()

                    End Try

                    RsMigrate.MoveNext()

                Loop
            Else
                'Don't do anything
            End If
            ' Logged after the loop, even if individual records failed.
            Await AddLog("HSN migration completed", False)
            pbSubMigration.Value = pbSubMigration.Maximum
            Application.DoEvents()

        Catch ex As Exception

            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

        End Try
    End Function

End Class
