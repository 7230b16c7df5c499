' Copies batch rows from the Migratedata staging table into tblItemStock. Each staged row is
' looked up by ItemID and a key built from its batch code and MRP. A matching base-unit row
' (UnitID 0) has its rates and expiry overwritten, and otherwise a new row is inserted with zero
' quantity. Each batch's outcome is written to the migration log, and pbSubMigration tracks
' progress, reaching its maximum only after the loop.
Partial Public Class frmDataMigration
    Inherits Form

    ''' <summary>
    ''' Creates a batch (tblItemStock row) for every migrated row that has an item and a batch
    ''' code, keyed "BatchCode@MRP" as the items' batch mode 'Batch With Multi MRP' keys them, with
    ''' the row's rates and expiry. A batch the item already has gets the migrated rates instead.
    ''' </summary>
    Private Async Function FnCreateBatch() As Task
        Dim oRs As New sqlControl
        Try
            Await AddLog("Fetching batch list from temporary table", False)
            pbSubMigration.Value = 0
            ' Distinct covers the rates and expiry too, so one batch key with differing rates
            ' comes back as several rows. The first of these inserts, and each later one updates
            ' the same batch, so whichever is read last wins.
            oRs.Open("Select Distinct ItemID,BatchCode,MRP,Prate,Crate,Srate1,Srate2,Srate3,Srate4,Srate5,Expirydate,Unit from Migratedata Where ItemID > 0 And isnull(BatchCode,'') <> '' Order by BatchCode")
            If oRs.RecordCount > 0 Then
                ' With 5 batches, Maximum is 35 and the loop moves the bar from 10 to 15. The jump
                ' to 35 comes only at completion.
                pbSubMigration.Maximum = oRs.RecordCount + 30
                pbSubMigration.Value = 10
                Await AddLog(oRs.RecordCount.ToString & " batches fetched from temporary table", False)
                Application.DoEvents()
                Dim cnBatch As New sqlControl
                cnBatch.ShowExceptionAutomatically = False
                While Not oRs.eof
                    Dim strBatchCode As String = Trim(oRs("BatchCode") & "")
                    Dim strUnique As String = strBatchCode & "@" & Format(Val(oRs("MRP") & ""), "#0.000")
                    Try
                        cnBatch.AddParam("@ItemID", Val(oRs("ItemID") & ""))
                        cnBatch.AddParam("@BatchUnique", strUnique)
                        cnBatch.Open("Select ItemStockID From tblItemStock Where ItemID=@ItemID And BatchUnique=@BatchUnique And UnitID=0")
                        ' Any row found means update. Only UnitID 0 rows are matched, which is
                        ' also the UnitID the insert writes.
                        Dim blnExists As Boolean = Not cnBatch.eof
                        cnBatch.AddParam("@ItemID", Val(oRs("ItemID") & ""))
                        cnBatch.AddParam("@BatchUnique", strUnique)
                        For Each strField As String In {"MRP", "Prate", "Crate", "Srate1", "Srate2", "Srate3", "Srate4", "Srate5"}
                            cnBatch.AddParam("@" & strField, Val(oRs(strField) & ""))
                        Next
                        ' A missing or unparseable expiry falls back to a fixed date, so the
                        ' parameter is never null.
                        cnBatch.AddParam("@Expirydate", If(IsDate(oRs("Expirydate")), CDate(oRs("Expirydate")), CDate("01-Mar-2025")))
                        If blnExists Then
                            ' Only rates and expiry change. The existing batch code, unit and
                            ' quantity stay as they were.
                            cnBatch.Execute("Update tblItemStock Set MRP=@MRP,Prate=@Prate,Crate=@Crate,Srate1=@Srate1,Srate2=@Srate2,Srate3=@Srate3,Srate4=@Srate4,Srate5=@Srate5,Expirydate=@Expirydate Where ItemID=@ItemID And BatchUnique=@BatchUnique And UnitID=0")
                        Else
                            cnBatch.AddParam("@BatchCode", strBatchCode)
                            cnBatch.AddParam("@Unit1", oRs("Unit") & "")
                            cnBatch.AddParam("@itemStockGroupId", GetMaxID("tblItemStock", "ItemStockGroupId", ""))
                            ' New batches start with quantity 0, both conversion factors at 1, all
                            ' percentage fields at 0 and active status 1.
                            cnBatch.Execute("INSERT INTO tblItemStock(ItemID,BatchUnique,BatchCode,MRP,Prate,Crate,Srate1,Srate2,Srate3,Srate4,Srate5,Srate1Per,Srate2Per,Srate3Per,Srate4Per,Srate5Per,mrpper,Unit1Conv,Expirydate,SerialNo1,SerialNo2,SerialNo3,UnitID,DiscMode,Unit2Conv,Unit3Conv,Unit2BatchUnique,Unit3BatchUnique,Unit1,Unit2,Unit3,ActiveStatus,itemStockGroupId,qTY) " &
                                            "VALUES (@ItemID,@BatchUnique,@BatchCode,@MRP,@Prate,@Crate,@Srate1,@Srate2,@Srate3,@Srate4,@Srate5,0,0,0,0,0,0,1,@Expirydate,'','','',0,0,1,1,'','',@Unit1,'','',1,@itemStockGroupId,0)")
                        End If
                        ' An error recorded on cnBatch is logged with the batch key, and the loop
                        ' then carries on with the next row.
                        If cnBatch.Exception <> "" Then
                            Await AddLog(cnBatch.Exception & " [" & strUnique & "]", True)
                        Else
                            Await AddLog("Batch :  " & strUnique & IIf(blnExists, " updated", " created"), False)
                        End If
                    Catch ex As Exception
                        AddLog("Batch :  " & strUnique & " could not be created. " & ex.Message, True)
                    End Try
                    ' This stops one short of Maximum, so only the completion step fills the bar.
                    If pbSubMigration.Maximum > pbSubMigration.Value + 1 Then pbSubMigration.Value = pbSubMigration.Value + 1
                    Application.DoEvents()
                    oRs.MoveNext()
                End While
            End If
            Await AddLog("Batch migration completed", False)
            pbSubMigration.Value = pbSubMigration.Maximum
            Application.DoEvents()
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Function

End Class
