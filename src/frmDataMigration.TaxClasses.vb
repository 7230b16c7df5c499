' Builds tax class records from the distinct rate combinations in the Migratedata staging table
' and writes each combination's TaxClassID back onto the matching staging rows. FnCrateTaxClassID
' reads the combinations through its own sqlControl, while every delete, insert and update goes
' through the form's shared cn connection, whose Exception text is checked after each Execute.
' When the amend toggle is off, tblTaxClass is emptied before the first insert. Progress goes to
' pbSubMigration and AddLog, with Application.DoEvents letting the form repaint between rows.
' SqlNumber formats each numeric value placed into the SQL text.
Imports ZensaNo.DevExpress.Spreadsheet
Imports ZensaNo.DocumentFormat.OpenXml.Office2010.Excel
Imports ZensaNo.DocumentFormat.OpenXml.Wordprocessing
Imports System.Data.OleDb
Imports ZensaNo.DocumentFormat.OpenXml
Imports ZensaNo.DevExpress.Data.Extensions

Partial Public Class frmDataMigration
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' A failure on one combination is logged and the loop moves to the next row. Any other
    ''' exception ends the run with a log entry and a message box.
    ''' </summary>
    Private Async Function FnCrateTaxClassID() As Task

        Dim cnMigLocal As sqlControl
        cnMigLocal = New sqlControl
        Dim taxname As String
        Dim taxclassid As Int64
        Dim strsqlinsert As String

        Try

            Await AddLog("Fetching tax class details from temporary table")

            pbSubMigration.Value = 0

            ' Distinct over seven columns, so two rows that differ only in a GST rate come back as
            ' separate combinations even though the tax name below ignores those rates.
            cnMigLocal.Open("Select Distinct Vat,CessPer, RateInclusive,RateInclusivePurchase,CGSTTAXPER,SGSTTAXPER,IGSTTAXPER from Migratedata")

            If cnMigLocal.RecordCount > 0 Then

                ' The extra 30 leaves room for the fixed steps at 10 and 20. For example, 5
                ' combinations give a maximum of 35, and the per-row steps take the value from 20
                ' to 25 before the end sets it to 35.
                pbSubMigration.Maximum = cnMigLocal.RecordCount + 30
                pbSubMigration.Value = 10

                Await AddLog(cnMigLocal.RecordCount.ToString + " tax class details fetched from temporary table")
                Application.DoEvents()


                If tgsAmendData.Checked = False Then

                    Await AddLog("Deleting existing tax class (clear and fill is enabled)")


                    pbSubMigration.Value = 20
                    Application.DoEvents()
                    ' Runs before the loop, so in clear-and-fill mode the lookup below only finds
                    ' classes created earlier in this same run.
                    cn.Execute("delete from tblTaxClass ")

                    If cn.Exception <> "" Then
                        Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
                    End If
                End If

                While Not cnMigLocal.eof

                    ' The name is the raw values joined with no separator; VAT 5, CessPer 0,
                    ' RateInclusive 1 and RateInclusivePurchase 0 give "5010".
                    taxname = cnMigLocal("VAT") & cnMigLocal("CessPer") & cnMigLocal("RateInclusive") & cnMigLocal("RateInclusivePurchase")

                    Try
                        ' Val turns a missing or non-numeric result into 0, which sends the
                        ' combination to the insert branch; an existing name reuses its ID
                        ' instead.
                        taxclassid = Val(GetTableValue("tblTaxClass", "TaxClassID", " Where TaxName='" + taxname.Replace("'", "''") + "'"))

                        If taxclassid <= 0 Then


                            taxclassid = GetMaxID("tblTaxClass", "TaxClassId", "")

                            ' blnCessOntax, ExciseDutyPer, CessPer and CompCessQty are written as
                            ' 0 and ActiveStatus as 1 whatever the staging row holds.
                            strsqlinsert = "insert into tblTaxClass(TaxClassID,TaxName,RateInclusive,VAT,RateInclusivePurchase,blnCessOntax,ExciseDutyPer,CGSTTaxPer,SGSTTaxPer , IGSTTaxPer, CessPer,ActiveStatus,CompCessQty) values (" & taxclassid & ",'" & taxname.Replace("'", "''") & "'," & SqlNumber(cnMigLocal("RateInclusive")) & "," & SqlNumber(cnMigLocal("vat")) & "," & SqlNumber(cnMigLocal("rateInclusivePurchase")) & ",0,0," & SqlNumber(cnMigLocal("CGSTTAXPER")) & "," & SqlNumber(cnMigLocal("SGSTTAXPER")) & "," & SqlNumber(cnMigLocal("IGSTTAXPER")) & ",0,1,0) "

                            cn.Execute(strsqlinsert)

                            If cn.Exception <> "" Then
                                Await AddLog(cn.Exception + " [" + taxname + "]", True)
                            End If


                        End If


                        ' Runs whether the class was just inserted or already existed. It matches
                        ' on the four name columns only, so staging rows that differ only in GST
                        ' rates all receive this ID.
                        cn.Execute("Update migratedata set taxClassId = " & taxclassid & " where VAT = " & SqlNumber(cnMigLocal("VAT")) & " and CessPer =" & SqlNumber(cnMigLocal("CessPer")) & " and  RateInclusive = " & SqlNumber(cnMigLocal("RateInclusive")) & " and RateInclusivePurchase= " & SqlNumber(cnMigLocal("RateInclusivePurchase")))

                        If cn.Exception <> "" Then
                            Await AddLog(cn.Exception + " [" + taxname + "]", True)

                        End If

                        Await AddLog("Inserted tax class " & taxname)

                        ' The value stays one below Maximum during the loop; only the final step
                        ' fills the bar.
                        If pbSubMigration.Maximum > pbSubMigration.Value + 1 Then
                            pbSubMigration.Value = pbSubMigration.Value + 1
                        End If
                        Application.DoEvents()

                    Catch ex As Exception
                        ' VB does not allow Await inside a Catch block, so the log call is started
                        ' without waiting for it.
                        AddLog("Inserting tax class " & taxname & " failed", True)

                        If pbSubMigration.Maximum > pbSubMigration.Value + 1 Then
                            pbSubMigration.Value = pbSubMigration.Value + 1
                        End If
                        Application.DoEvents()
                    End Try


                    cnMigLocal.MoveNext()
                End While

            Else

                ' Reached only when the first query returned no rows. This branch keys classes on
                ' the GST rates instead of VAT.
                cnMigLocal.Open("Select Distinct CGSTTAXPER, SGSTTAXPER,IGSTTAXPER ,CessPer, RateInclusive,RateInclusivePurchase  from Migratedata")

                If cnMigLocal.RecordCount > 0 Then

                    pbSubMigration.Maximum = cnMigLocal.RecordCount + 30
                    pbSubMigration.Value = 10

                    Await AddLog(cnMigLocal.RecordCount.ToString + " tax class details fetched from temporary table")
                    Application.DoEvents()


                    If tgsAmendData.Checked = False Then

                        Await AddLog("Deleting existing tax class (clear and fill is enabled)")


                        pbSubMigration.Value = 20
                        Application.DoEvents()
                        cn.Execute("delete from tblTaxClass ")

                        If cn.Exception <> "" Then
                            Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
                        End If
                    End If

                    While Not cnMigLocal.eof

                        taxname = cnMigLocal("CGSTTAXPER") & cnMigLocal("SGSTTAXPER") & cnMigLocal("IGSTTAXPER") & cnMigLocal("CessPer") & cnMigLocal("RateInclusive") & cnMigLocal("RateInclusivePurchase")

                        Try

                            ' There is no name lookup here, so each combination gets a new row
                            ' even if a class with the same name exists in amend mode.
                            taxclassid = GetMaxID("tblTaxClass", "TaxClassId", "")

                            ' VAT is stored as 0 because this branch takes no VAT column.
                            strsqlinsert = "insert into tblTaxClass(TaxClassID,TaxName,RateInclusive,VAT,RateInclusivePurchase,blnCessOntax,ExciseDutyPer,CGSTTaxPer,SGSTTaxPer , IGSTTaxPer, CessPer,ActiveStatus,CompCessQty) values (" & taxclassid & ",'" & taxname.Replace("'", "''") & "'," & SqlNumber(cnMigLocal("RateInclusive")) & ",0," & SqlNumber(cnMigLocal("rateInclusivePurchase")) & ",0,0," & SqlNumber(cnMigLocal("CGSTTAXPER")) & "," & SqlNumber(cnMigLocal("SGSTTAXPER")) & "," & SqlNumber(cnMigLocal("IGSTTAXPER")) & ",0,1,0) "

                            cn.Execute(strsqlinsert)

                            If cn.Exception <> "" Then
                                Await AddLog(cn.Exception + " [" + taxname + "]", True)
                            End If

                            ' Matches on all six selected columns, so each staging row gets the ID
                            ' of exactly its own combination.
                            cn.Execute("Update migratedata set taxClassId = " & taxclassid & " where CGSTTAXPER = " & SqlNumber(cnMigLocal("CGSTTAXPER")) & " and SGSTTAXPER =" & SqlNumber(cnMigLocal("SGSTTAXPER")) & " and IGSTTAXPER =" & SqlNumber(cnMigLocal("IGSTTAXPER")) & " and CessPer =" & SqlNumber(cnMigLocal("CessPer")) & " and RateInclusive = " & SqlNumber(cnMigLocal("RateInclusive")) & " and RateInclusivePurchase= " & SqlNumber(cnMigLocal("RateInclusivePurchase")))

                            If cn.Exception <> "" Then
                                Await AddLog(cn.Exception + " [" + taxname + "]", True)

                            End If

                            Await AddLog("Inserted tax class " & taxname)

                            If pbSubMigration.Maximum > pbSubMigration.Value + 1 Then
                                pbSubMigration.Value = pbSubMigration.Value + 1
                            End If
                            Application.DoEvents()

                        Catch ex As Exception
                            AddLog("Inserting tax class " & taxname & " failed", True)

                            If pbSubMigration.Maximum > pbSubMigration.Value + 1 Then
                                pbSubMigration.Value = pbSubMigration.Value + 1
                            End If
                            Application.DoEvents()
                        End Try

                        cnMigLocal.MoveNext()
                    End While
                End If

            End If

            Await AddLog("Tax class migration completed")
            ' Fills the bar even when no combinations were found.
            pbSubMigration.Value = pbSubMigration.Maximum
            Application.DoEvents()

        Catch ex As Exception

            ' Not awaited, for the same Catch-block reason as the per-row handlers.
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try

    End Function

    ''' <summary>
    ''' Val reads the leading number of the value's text, and non-numeric text gives 0. The
    ''' invariant culture keeps a point as the decimal separator, so 2.5 becomes "2.5" on any locale
    ''' and the SQL literal stays valid.
    ''' </summary>
    Private Shared Function SqlNumber(value As Object) As String
        Return Val(value).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
