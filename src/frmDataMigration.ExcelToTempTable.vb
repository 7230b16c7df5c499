' Copies every row of the dgvExcel grid into the MigrateData staging table, one INSERT per row,
' then reloads dgvExcel from that table. AddMigrateDataColumns runs first. The Excel step runs
' next, and only when txtExcelFile holds a path. MigrateData is emptied before the row loop, so
' the table ends up holding only this run's rows. The shared connection object cn reports each
' statement's failure through its Exception string, which is checked after every Execute. Progress
' is shown through pbTemp, lblImportStatus and AddLog, and btnNext is enabled only after the whole
' sequence finishes.
Imports System.Data.OleDb
Imports System.Net.Mail

Partial Public Class frmDataMigration
    Inherits Form

    Private Async Function ImportToTempTableExcel() As Task
        Try

            ' Starts as the success wording and becomes the error wording once any row fails; it
            ' is used only in the summary log line after the loop.
            Dim strText As String = " 'WITHOUT ANY ERRORS'"
            ' Holds the message from an exception caught for one row until it is logged after that
            ' row's Try block.
            Dim strFailedReason As String = ""
            ' Every row path below adds exactly one to the bar, so the extra 10 leaves headroom.
            ' For example, 50 rows give a Maximum of 60.
            pbTemp.Maximum = dgvExcel.Rows.Count + 10
            pbTemp.Value = 0


            lblImportStatus.Text = "Starting import to temporary table"
            Application.DoEvents()

            Await AddMigrateDataColumns()
            ' When the path box is empty, the loop below works on whatever dgvExcel already holds.
            If txtExcelFile.Text <> "" Then
                Await ExcelMigration(txtExcelFile.Text)

            End If
            dgvMigrationTable.Rows.Clear()
            dgvMigrationTable.Columns.Clear()
            ' A failed delete is logged but does not stop the import, so leftover rows could
            ' remain in MigrateData.
            cn.Execute("Delete from MigrateData")
            If cn.Exception <> "" Then


                Await AddLog(cn.Exception & " [" & cn.QueryString & "]", True)

            Else
                Await AddLog("Deleted temporary data from 'MigrateData'", False)
            End If


            Dim lngID As Long = 1, lngMaxId As Long = GetMaxID("tblItemMaster", "ItemID", "")

            pbTemp.Maximum = dgvExcel.Rows.Count + 10
            ' The bar restarts at 1 for the loop. With 50 rows it ends at 51, still below the
            ' Maximum of 60, so Value never exceeds Maximum.
            pbTemp.Value = 1

            For Each dgvrow As DataGridViewRow In dgvExcel.Rows
                ' Rows whose first cell has no value go to the final Else branch. There they count
                ' as errors but get no log entry.
                If dgvrow.Cells(0).Value IsNot Nothing Then
                    Dim ex As String

                    ' Column 14 feeds Expirydate. A missing value, or one IsDate cannot parse, is
                    ' replaced by the fixed fallback date, so the insert always receives a date
                    ' string.
                    If dgvrow.Cells(14).Value Is Nothing Then
                        ex = "01-Mar-2025"
                    Else
                        ex = dgvrow.Cells(14).Value.ToString
                    End If
                    If Not IsDate(ex) Then
                        ex = "01-Mar-2025"

                    End If
                    ' Convert.ToString turns Nothing into an empty string, so this check cannot
                    ' throw. A row with both code and name blank is logged as an error and
                    ' skipped.
                    If Convert.ToString(dgvrow.Cells(0).Value) & Convert.ToString(dgvrow.Cells(1).Value) = "" Then
                        pbTemp.Value += 1
                        ' The messages look cells up by the column names ItemCode, ItemName and
                        ' BatchCode, while the insert reads cells by position, so the grid needs
                        ' both.
                        lblImportStatus.Text = "Import failed for row number " & dgvrow.Index & " of item code : " & Convert.ToString(dgvrow.Cells("ItemCode").Value) & " ; item name : " & Convert.ToString(dgvrow.Cells("ItemName").Value) & " ; batch code : " & Convert.ToString(dgvrow.Cells("BatchCode").Value)

                        strText = " 'WITH ERRORS'"

                        Await AddLog(lblImportStatus.Text, True)
                        Application.DoEvents()
                        Continue For
                    End If
                    Try


                        Dim ack As Boolean = True

                        If ack = True Then
                            ' Automatic display is turned off here, and the outcome is read from
                            ' cn.Exception after Execute instead.
                            cn.ShowExceptionAutomatically = False
                            Dim strItemCode As String = dgvrow.Cells(0).Value.ToString
                            If strItemCode.Trim = "" Then strItemCode = dgvrow.Cells(0).Value.ToString
                            If strItemCode.Trim = "" Then MsgBox("blank itemcode")
                            ' Cells map in order: 0-1 code and name, 26-27 the Unicode pair, 2-4
                            ' category, manufacturer and description, 5 BlnExpiry, 6 PLUNo, 7
                            ' HSNCODE, 8-12 tax rates, 13 BatchCode, 15-16 rate flags, 17-25 QOH
                            ' through Srate5, and 28-30 rack, unit and ccname. Text cells double
                            ' any single quote to fit inside the literal. A flag becomes 1 only
                            ' when the cell reads Yes. Val keeps the leading number, so "12.5%"
                            ' gives 12.5 and "abc" gives 0. A cell holding Nothing throws on
                            ' ToString and lands in the Catch.
                            Dim Sql As String = "Insert into migratedata (ItemCode,ItemName,ItemCodeUniCode,ItemNameUniCode,Category,MnfName,Description,BlnExpiry,PLUNo,HSNCODE,VAT,CGSTTaxPer,SGSTTaxPer,IGSTTaxPer,CessPer," &
                                                "BatchCode,Expirydate,RateInclusive,RateInclusivePurchase,QOH,MRP,Prate,Crate,Srate1,Srate2,Srate3,Srate4,Srate5,rack,unit,ccname)  " &
                                                 "values (" & "N'" & strItemCode.Replace("'", "''").ToString & "'" & _
                                                ",N'" & Replace(dgvrow.Cells(1).Value.ToString, "'", "''") & "'" & _
                                                ",N'" & Replace(dgvrow.Cells(26).Value.ToString, "'", "''") & "'" & _
                                                ",N'" & Replace(dgvrow.Cells(27).Value.ToString, "'", "''") & "'" & _
                                                ",'" & dgvrow.Cells(2).Value.ToString.Replace("'", "''").ToString & "'" & _
                                                ",'" & Replace(dgvrow.Cells(3).Value.ToString, "'", "''") & "'" & _
                                                ",'" & Replace(dgvrow.Cells(4).Value.ToString, "'", "''") & "'," & _
                                                IIf(dgvrow.Cells(5).Value.ToString.Replace("'", "''").ToString = "Yes", 1, 0) & _
                                                "," & Val(dgvrow.Cells(6).Value.ToString) & ",'" & _
                                                Replace(dgvrow.Cells(7).Value.ToString, "'", "''") & "'," & _
                                                Val(dgvrow.Cells(8).Value.ToString) & "," & _
                                                Val(dgvrow.Cells(9).Value.ToString) & "," & _
                                                Val(dgvrow.Cells(10).Value.ToString) & "," & _
                                                Val(dgvrow.Cells(11).Value.ToString) & "," & _
                                                Val(dgvrow.Cells(12).Value.ToString) & ",'" & _
                                                Trim(Replace(dgvrow.Cells(13).Value.ToString, "'", "''")) & "','" & _
                                                ex & "'," & _
                                                   IIf(Trim(dgvrow.Cells(15).Value.ToString.Replace("'", "''").ToString) = "Yes", 1, 0) & "," & _
                                                    IIf(Trim(dgvrow.Cells(16).Value.ToString.Replace("'", "''").ToString) = "Yes", 1, 0) & "," & _
                                                Val(dgvrow.Cells(17).Value.ToString) & "," & Val(dgvrow.Cells(18).Value.ToString) & "," &
                                                Val(dgvrow.Cells(19).Value.ToString) & "," & Val(dgvrow.Cells(20).Value.ToString) & "," &
                                                Val(dgvrow.Cells(21).Value.ToString) & "," & Val(dgvrow.Cells(22).Value.ToString) & "," &
                                                Val(dgvrow.Cells(23).Value.ToString) & "," &
                                                Val(dgvrow.Cells(24).Value.ToString) & "," &
                                                Val(dgvrow.Cells(25).Value.ToString) & ",'" &
                                                Replace(dgvrow.Cells(28).Value.ToString, "'", "''") & "','" &
                                                Replace(dgvrow.Cells(29).Value.ToString, "'", "''") & "','" &
                                                Replace(dgvrow.Cells(30).Value.ToString, "'", "''") & "')"
                            cn.Execute(Sql)
                            If cn.Exception <> "" Then
                                pbTemp.Value += 1
                                strText = " 'WITH ERRORS'"
                                ' On failure, the label and the log show the statement error with
                                ' the item code. Continue For then moves to the next row.
                                lblImportStatus.Text = cn.Exception & " [" & dgvrow.Cells(0).Value.ToString.Replace("'", "''").ToString & "]"

                                Await AddLog(cn.Exception & " [" & dgvrow.Cells(0).Value.ToString.Replace("'", "''").ToString & "]", True)

                                Continue For


                            Else
                                pbTemp.Value += 1
                                ' Only this branch counts a row as staged. Its success message is
                                ' logged without the error flag.
                                lblImportStatus.Text = "Successfully imported for row number " & dgvrow.Index & " of item code : " & dgvrow.Cells("ItemCode").Value.ToString & " ; item name : " & dgvrow.Cells("ItemName").Value.ToString & " ; batch code : " & dgvrow.Cells("BatchCode").Value.ToString
                                Await AddLog(lblImportStatus.Text, False)
                                Application.DoEvents()
                            End If
                        Else
                            pbTemp.Value += 1
                            strText = " 'WITH ERRORS'"
                            lblImportStatus.Text = "Imported failed for MULTIUNITBATCHCODE item in row number " & dgvrow.Index & " of item code : " & dgvrow.Cells("ItemCode").Value.ToString & " ; item name : " & dgvrow.Cells("ItemName").Value.ToString & " ; batch code : " & dgvrow.Cells("BatchCode").Value.ToString
                            Await AddLog(lblImportStatus.Text, False)
                            Application.DoEvents()
                        End If
                    Catch ex2 As Exception
                        ' Any exception while building or running this row's insert is counted as
                        ' a failure, and the loop continues with the next row. The message is kept
                        ' for the log call below.
                        pbTemp.Value += 1
                        strText = " 'WITH ERRORS'"
                        lblImportStatus.Text = "Imported failed for row number " & dgvrow.Index & " of item code : " & Convert.ToString(dgvrow.Cells("ItemCode").Value) & " ; item name : " & Convert.ToString(dgvrow.Cells("ItemName").Value) & " ; batch code : " & Convert.ToString(dgvrow.Cells("BatchCode").Value)
                        strFailedReason = lblImportStatus.Text & " : " & ex2.Message
                        Application.DoEvents()
                    End Try
                    ' Logging happens outside the Try so caught failures are written with the
                    ' error flag. Clearing the reason afterwards keeps the next row from repeating
                    ' it.
                    If strFailedReason <> "" Then
                        Await AddLog(strFailedReason, True)
                        strFailedReason = ""
                    End If
                Else
                    pbTemp.Value += 1
                    strText = " 'WITH ERRORS'"
                    lblImportStatus.Text = "Import failed for row number " & dgvrow.Index
                    Application.DoEvents()

                End If

            Next


            lblImportStatus.Text = "Imported data to temporary table"
            ' The summary line carries strText, which marks whether any row failed.
            Await AddLog("Imported data to temporary table " & strText, False)
            pbTemp.Value = pbTemp.Maximum

            lblImportStatus.Text = "Loading Migrated Data"
            Await AddLog(lblImportStatus.Text, False)
            Application.DoEvents()
            ' dgvExcel is repopulated from MigrateData through loadcontrol, so from here on it
            ' shows the staged table rather than the spreadsheet rows.
            loadcontrol(dgvExcel, "Select * from MigrateData", False, False, True, False)
            dgvExcel.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            lblImportStatus.Text = "Loaded data from temporary table"
            Await AddLog(lblImportStatus.Text, False)
            Application.DoEvents()
            Await AddLog("Imported to temporary table", False)
            MessageBox.Show("Imported to temporary table", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' Per-row failures do not block this step; only an exception reaching the outer Catch
            ' keeps btnNext from being enabled.
            btnNext.Enabled = True

        Catch ex As Exception
            ' Any exception escaping the steps above ends the routine here. It is logged with the
            ' routine's tag and shown to the user.
            AddLog(Err.Description & " [ImportToTemporaryTable]", True)
            MsgBox(Err.Description, vbInformation + vbOKOnly)
        End Try
    End Function


End Class
