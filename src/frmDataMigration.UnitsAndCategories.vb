' Copies the distinct unit names and category names from the Migratedata staging table into
' tblUnit and tblCategories, then writes each assigned key back onto every staging row that
' carries that name. Both functions follow the same path: read the distinct values, clear the
' target table when the amend toggle is off, then for each value reuse a row with the same name or
' insert a new one, and update Migratedata. They share the cn connection, the AddLog log and the
' pbSubMigration bar, which each one resets to zero when it starts. Database errors surface
' through cn.Exception and are logged without stopping the loop.
Partial Public Class frmDataMigration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds tblUnit from Migratedata and stamps UnitID on the staging rows. An exception thrown
    ''' while handling one unit skips only that unit.
    ''' </summary>
    Private Async Function FnCrateUnit() As Task
        Dim oRs As New sqlControl
        Try
            Dim lUnitId As Long
            Dim cQs As String
            Await AddLog("Fetching Unit list from temporary table", False)
            pbSubMigration.Value = 0
            ' Distinct with Order by gives one pass per unit name in sorted order, so each name is
            ' looked up or inserted once even when many staging rows use it.
            oRs.Open("Select Distinct Unit from Migratedata Order by Unit")
            If oRs.RecordCount > 0 Then
                ' The 30 extra steps leave room for the fixed 10 and 20 marks. For example, 5
                ' units give Maximum 35, the bar goes 10, then 20, then up to 25 in the loop, and
                ' jumps to 35 at the end.
                pbSubMigration.Maximum = oRs.RecordCount + 30
                pbSubMigration.Value = 10
                Await AddLog(oRs.RecordCount.ToString & " Unit fetched from temporary table", False)
                Application.DoEvents()
                ' With amend off, the table is emptied first, so every unit is inserted again.
                ' With amend on, existing rows stay and their IDs are reused.
                If tgsAmendData.Checked = False Then
                    Await AddLog("Deleting existing Unit (clear and fill is enabled)", False)
                    pbSubMigration.Value = 20
                    Application.DoEvents()
                    cn.Execute("delete from tblUnit ")
                    If cn.Exception <> "" Then
                        Await AddLog(cn.Exception & " [" & cn.QueryString & "]", True)
                    End If
                End If
                While Not oRs.eof()
                    Try
                        ' Doubling apostrophes keeps a name such as O'Neil inside the quoted
                        ' literal. Val turns an empty or non-numeric result into 0, which the next
                        ' test treats as no existing unit.
                        lUnitId = Val(GetTableValue("tblUnit", "UnitID", " Where UnitName='" & Replace(oRs("Unit"), "'", "''") & "'"))
                        If lUnitId <= 0 Then
                            ' The value from GetMaxID is used directly as the new key. The new
                            ' unit is its own default unit with conversion 1 and empty alternates.
                            lUnitId = GetMaxID("tblUnit", "UnitID", "")
                            cQs = "Insert Into tblUnit(UnitID,UnitName,DefaultUnitName,DefaultUnitConv,AlterUnitName,AlterUnitConv,Alter2UnitName,Alter2UnitConv,NoOfUnit) values " & _
                                    " (" & lUnitId & ",'" & Replace(oRs("Unit"), "'", "''") & "','" & Replace(oRs("Unit"), "'", "''") & "',1,'',0,'',1,1)"
                            cn.Execute(cQs)
                            If cn.Exception <> "" Then
                                Await AddLog(cn.Exception & " [" & Replace(oRs("Unit"), "'", "''") & "]", True)
                            End If
                        End If
                        ' This runs even when the insert logged an error, so the staging rows
                        ' still receive the ID chosen above.
                        cn.Execute("Update migratedata set UnitID = " & lUnitId & " where Unit  = '" & Replace(oRs("unit"), "'", "''") & "'")
                        If cn.Exception <> "" Then
                            Await AddLog(cn.Exception & " [" & Replace(oRs("Unit"), "'", "''") & "]", True)
                        End If
                        Await AddLog("Unit " & oRs("Unit") & " inserted", False)
                        ' The guard keeps Value below Maximum during the loop; only the final step
                        ' after the loop fills the bar.
                        If pbSubMigration.Maximum > pbSubMigration.Value + 1 Then pbSubMigration.Value = pbSubMigration.Value + 1
                        Application.DoEvents()
                    Catch ex As Exception
                        AddLog("Unit " & oRs("Unit") & " insertion failed", True)
                        If pbSubMigration.Maximum > pbSubMigration.Value + 1 Then pbSubMigration.Value = pbSubMigration.Value + 1
                        Application.DoEvents()
                    End Try
                    oRs.MoveNext()
                End While
            End If
            Await AddLog("Unit migration completed", False)
            pbSubMigration.Value = pbSubMigration.Maximum
            Application.DoEvents()
        Catch ex As Exception
            ' A failure outside the per-row handler, such as in the initial Open, ends the whole
            ' unit pass and is shown to the user as well as logged.
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Function

    ''' <summary>
    ''' Same flow as FnCrateUnit for categories: look up by Category name, insert with CatDiscPer 0
    ''' when missing, then stamp CategoryId on Migratedata.
    ''' </summary>
    Private Async Function FnCrateCategory() As Task
        Dim oRs As New sqlControl
        Dim lCatId As Long
        Dim cQs As String
        Try
            Await AddLog("Fetching catgory list from temporary table", False)
            pbSubMigration.Value = 0
            oRs.Open("Select Distinct Category from Migratedata Order by Category")
            If oRs.RecordCount > 0 Then
                pbSubMigration.Maximum = oRs.RecordCount + 30
                pbSubMigration.Value = 10
                Await AddLog(oRs.RecordCount.ToString & " catgory fetched from temporary table", False)
                Application.DoEvents()
                If tgsAmendData.Checked = False Then
                    Await AddLog("Deleting existing categories (clear and fill is enabled)", False)
                    pbSubMigration.Value = 20
                    Application.DoEvents()
                    ' Clearing happens only when the staging table yields at least one category,
                    ' so an empty Migratedata leaves existing categories untouched.
                    cn.Execute("delete from tblcategories ")
                    If cn.Exception <> "" Then
                        Await AddLog(cn.Exception & " [" & cn.QueryString & "]", True)
                    End If
                End If
                While Not oRs.eof()
                    Try
                        lCatId = Val(GetTableValue("tblCategories", "CategoryID", " Where Category='" & Replace(oRs("Category"), "'", "''") & "'"))
                        If lCatId <= 0 Then
                            lCatId = GetMaxID("tblCategories", "CategoryID", "")
                            cQs = "Insert Into tblCategories (CategoryID,Category,CatDiscPer) values (" & lCatId & ",'" & Replace(oRs("Category"), "'", "''") & "',0)"
                            cn.Execute(cQs)
                            If cn.Exception <> "" Then
                                Await AddLog(cn.Exception & " [" & Replace(oRs("Category"), "'", "''") & "]", True)
                            End If
                        End If
                        ' Every staging row whose Category text equals this value gets the same
                        ' ID, whether it was found or newly inserted.
                        cn.Execute("Update migratedata set CategoryId = " & lCatId & " where Category = '" & Replace(oRs("Category"), "'", "''") & "'")
                        If cn.Exception <> "" Then
                            Await AddLog(cn.Exception & " [" & Replace(oRs("Category"), "'", "''") & "]", True)
                        End If
                        Await AddLog("Category " & oRs("category") & " inserted", False)
                        If pbSubMigration.Maximum > pbSubMigration.Value + 1 Then pbSubMigration.Value = pbSubMigration.Value + 1
                        Application.DoEvents()
                    Catch ex As Exception
                        AddLog("Category " & oRs("category") & " insertion failed", True)
                        If pbSubMigration.Maximum > pbSubMigration.Value + 1 Then pbSubMigration.Value = pbSubMigration.Value + 1
                        Application.DoEvents()
                    End Try
                    oRs.MoveNext()
                End While
            End If
            Await AddLog("Category migration completed", False)
            ' The bar is forced to full here even if the per-row steps stopped short of Maximum.
            pbSubMigration.Value = pbSubMigration.Maximum
            Application.DoEvents()
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Function

End Class
