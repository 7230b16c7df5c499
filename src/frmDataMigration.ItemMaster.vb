' Links each distinct staged item in Migratedata to a tblItemMaster record, inserting records for
' item codes that have none and writing the ID back to the staged rows. New records take the
' manufacturer, HSN, category and unit IDs already on the staged rows. Progress and log lines go
' to the form's sub-migration bar and log grid, and a failing row is logged and skipped so the
' rest still run.
Imports ZensaNo.DataManager
Partial Public Class frmDataMigration
    Inherits System.Windows.Forms.Form

    Private Async Function fnCreateItemMaster() As Task
        Dim mcn As New sqlControl
        Try
            Await AddLog("Fetching item master details from temporary table", False)
            pbSubMigration.Value = 0

            ' Distinct over every listed column, so one item code with differing names or other
            ' values gives several rows; the first inserts the record and later ones find it by
            ' code and reuse its ID.
            mcn.Open("Select Distinct ItemCode,ItemName,ItemCodeUniCode,ItemNameUniCode,MnfId,HSNID,CategoryId,TaxClassId,BlnExpiry,rack,unit,UnitID from Migratedata Order by ItemName")
            If mcn.RecordCount > 0 Then
                ' With 50 rows the maximum is 80, leaving room for the fixed values 10 and 20 set
                ' before the loop.
                pbSubMigration.Maximum = mcn.RecordCount + 30
                pbSubMigration.Value = 10
                Await AddLog(mcn.RecordCount & " item details fetched from temporary table", False)
                Application.DoEvents()

                Dim lItemID As Long
                Dim strSQL As String

                ' Unchecked means clear and fill; items with a row in tblitemstock are kept, so
                ' the lookup below finds and reuses them.
                If tgsAmendData.Checked = False Then
                    Await AddLog("Deleting existing item (clear and fill is enabled)", False)
                    pbSubMigration.Value = 20
                    Application.DoEvents()
                    cn.Execute("Delete From tblItemMaster where itemid not in (select distinct itemid from tblitemstock)")
                    If cn.Exception <> "" Then
                        Await AddLog(cn.Exception & " [" & cn.QueryString & "]", True)
                    End If
                End If

                If mcn.RecordCount > 0 Then
                    pbSubMigration.Maximum = mcn.RecordCount + 30
                    Do While Not mcn.eof
                        Try
                            ' Matched on ItemCode alone; Val turns an empty or non-numeric result
                            ' into 0, which counts as not found.
                            lItemID = Val(GetTableValue("tblItemMaster", "ItemID", " Where ItemCode='" & Replace(mcn("ItemCode"), "'", "''") & "'"))
                            If lItemID <= 0 Then
                                lItemID = GetMaxID("tblItemMaster", "ItemID", "")
                                ' Only codes, names, unit, rack, expiry flag and the staged IDs
                                ' come from the row; the other columns get fixed defaults such as
                                ' PGID 1 and active status 1.
                                strSQL = "Insert Into tblItemMaster (ItemID,ItemCode,ItemName,ItemCodeUniCode,ItemNameUniCode,Manufacturer,CategoryID,PGID,HSNID,Unit,UNITID,ROL,MinQty,MinRate,MaxRate,Rack,AgentCommPer,Coolie,PLUNO,ProductType,ProductTypeID,Description,ActiveStatus,Notes,UPC,BatchMode,BlnExpiry,MNFID) " & _
                                    "values (" & lItemID & ",N'" & Replace(mcn("ItemCode"), "'", "''") & "',N'" & Replace(mcn("ItemName"), "'", "''") & "',N'" & Replace(mcn("ItemCodeUniCode"), "'", "''") & "',N'" & Replace(mcn("ItemNameUniCode"), "'", "''") & "'," & Val(mcn("MnfId")) & "," & Val(mcn("categoryId")) & ",1," & Val(mcn("HSNID")) & ",'" & Replace(mcn("Unit"), "'", "''") & "'," & Val(mcn("Unitid")) & ",0,0,0,0,'" & Replace(mcn("Rack"), "'", "''") & "' ,0,0,'','StockItem',0,'',1,'','','Batch With Multi MRP'," & Val(mcn("BlnExpiry")) & ", " & Val(mcn("Mnfid")) & ")"
                                cn.Execute(strSQL)
                                If cn.Exception <> "" Then
                                    Await AddLog(cn.Exception & " [" & Replace(mcn("ItemCode"), "'", "''") & "]", True)
                                    ' Throwing sends the row to the handler below, which logs it
                                    ' as not inserted and skips the staged-row update.
                                    Throw New Exception(cn.Exception)
                                End If
                            End If
                            ' Filters on code and name, so each distinct pair updates only its own
                            ' staged rows.
                            cn.Execute("Update migratedata set ItemId = " & lItemID & " where ItemCode =N'" & mcn("ItemCode").Replace("'", "''") & "'  and  ItemName =N'" & mcn("IteMName").Replace("'", "''") & "'")
                            If cn.Exception <> "" Then
                                Await AddLog(cn.Exception & " [" & Replace(mcn("ItemCode"), "'", "''") & "]", True)
                            End If
                            Await AddLog("Item :  " & mcn("ItemName").Replace("'", "''") & " created", False)
                            If pbSubMigration.Maximum > pbSubMigration.Value + 1 Then pbSubMigration.Value = pbSubMigration.Value + 1
                            ' Skipped when a step above throws, so the handler below advances the
                            ' cursor itself and the loop does not repeat the row.
                            mcn.MoveNext()
                            Application.DoEvents()

                        Catch ex As Exception
                            AddLog("Item :  " & mcn("ItemName").Replace("'", "''") & " could not be inserted. Please verify the integrity of the item.", True)
                            pbSubMigration.Value = pbSubMigration.Value + 1
                            Application.DoEvents()
                            mcn.MoveNext()
                        End Try
                    Loop
                End If
            End If

            Await AddLog("Item master migration completed", False)
            ' Fills the bar whatever number of steps the loop took, including when no rows were
            ' fetched.
            pbSubMigration.Value = pbSubMigration.Maximum
            Application.DoEvents()
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Function

End Class
