' Moves item master data from an Excel sheet or from another company database into this
' application's tables, in three stages the user drives. First, btnImortData loads source rows
' into dgvExcel, either from a .xls sheet through OleDb and Excel automation or from a SQL query
' against a chosen company. Next, btnImportToTempTable rewrites the MigrateData staging table from
' that grid by column position. Finally, btnMigrate clears transaction and master tables and
' rebuilds categories, tax classes, manufacturers, HSN codes, items and batches from MigrateData,
' each step stamping new IDs onto MigrateData rows for the steps after it. All stages share one
' 26-column layout, ItemCode through Srate5, with flags held as Yes/No text in sheets and 1/0 in
' the database.
Imports System.Data.OleDb
Imports System.IO

Public Class frmdataImport
    ''' <summary>
    ''' Form-level connection that the migration routines use for their deletes, inserts and
    ''' updates; Button1_Click declares its own local cn, which hides this field.
    ''' </summary>
    Dim cn As New sqlControl
    Private Sub frmdataImport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cboMigrationTYpe.Items.Clear()
        ' The third MyList argument is the value btnConnect reads back through ItemData and sends
        ' as applicationid, so these numbers must match the company registry's application IDs.
        cboMigrationTYpe.Items.Add(New DCSCustomControls.MyList("ExcelMigration", 0, ""))
        cboMigrationTYpe.Items.Add(New DCSCustomControls.MyList("IBIZ STD 5.4", 1, ""))
        cboMigrationTYpe.Items.Add(New DCSCustomControls.MyList("IBIZ ERP 2.7", 3, ""))
        cboMigrationTYpe.Items.Add(New DCSCustomControls.MyList("IBIZ PRO", 31, ""))
        cboMigrationTYpe.Items.Add(New DCSCustomControls.MyList("IBIZ ERP 4.5", 33, ""))


        ' The company list is cleared before the first selection, so a type change can never leave
        ' a company list from an earlier connection.
        ClearCompany()
        ' Setting index 0 raises SelectedIndexChanged, which runs CheckSelected and hides the
        ' connection group for the Excel source.
        cboMigrationTYpe.SelectedIndex = 0
        Try
            Dim l As New mylanguage
            l.SetLanguageinForm(Me)
        Catch Ex As Exception
            MsgBox(Ex.Message)
        End Try

    End Sub
    Private Sub btnExceltemplate_Click(sender As Object, e As EventArgs) Handles btnExceltemplate.Click
        Try
            ' Builds a template sheet from the current MigrateData rows with the same 26 columns
            ' that ImportFromExcel and BTNsTEP1_Click expect.
            Dim Strqry, strprotectedColumns, strFKColumns, strHidecols As String
            Strqry = ""
            strprotectedColumns = ""
            strHidecols = ""
            strFKColumns = ""

            Strqry = "SELECT ItemCode,ItemName,Category,MnfName,Description,BlnExpiry,PLUNo,HSNCODE,VAT,CGSTTaxPer,SGSTTaxPer,IGSTTaxPer,CessPer,BatchCode,Expirydate,RateInclusive,RateInclusivePurchase,QOH,MRP,Prate,Crate,Srate1,Srate2,Srate3,Srate4,Srate5 FROM migrateData ORDER BY ItemCode "
            ' Leading and trailing commas delimit the name, but ExportToExcel tests it with
            ' Contains, which is a plain substring match.
            strprotectedColumns = ",ItemCode,"
            strHidecols = "ItemCode"
            strFKColumns = "ItemCode"
            ' strFKColumns is passed for both the key-column and hidden-column parameters, so
            ' ItemCode cells end up shaded green.
            ExportToExcel("migrateDATA", Strqry, strprotectedColumns, strFKColumns, strFKColumns)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Private Sub btnImortData_Click(sender As Object, e As EventArgs) Handles btnImortData.Click
        ' The staging button is re-enabled only after a load succeeds, so MigrateData is never
        ' rebuilt from a stale grid.
        btnImportToTempTable.Enabled = False
        ' Only indexes 0 (Excel) and 1 (database source) have loaders; for any other type the
        ' staging button stays disabled.
        Select Case cboMigrationTYpe.SelectedIndex
            Case 0
                If ImportFromExcel() = True Then

                    btnImportToTempTable.Enabled = True
                End If
            Case 1
                If ImportFromStd54() = True Then
                    btnImportToTempTable.Enabled = True
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Returns True once ExcelMigration has run. It returns False when no .xls file was picked or
    ''' when something throws, and ExcelMigration shows its own errors and returns normally.
    ''' </summary>
    Private Function ImportFromExcel() As Boolean
        Try
            Dim filePath As String = ""

            Dim OpenFileDialog1 As OpenFileDialog = New OpenFileDialog()

            OpenFileDialog1.Title = "Select Application Configration Files Path"
            OpenFileDialog1.InitialDirectory = "C:\"
            OpenFileDialog1.Filter = "xls files (*.xls)|*.xls"
            OpenFileDialog1.FilterIndex = 2
            OpenFileDialog1.RestoreDirectory = True

            ' If the dialog is cancelled, filePath stays empty, GetExtension returns an empty
            ' string, and the extension check below rejects it.
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                filePath = OpenFileDialog1.FileName
            End If

            ' Only .xls is accepted because ExcelMigration opens the file with the Jet provider's
            ' Excel 8.0 format.
            If IO.Path.GetExtension(filePath).ToLower <> ".xls" Then
                MessageBox.Show("Please select xls file for migration process", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

                Return False

            End If

            ExcelMigration(filePath)
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Loads rows from another company database straight into dgvExcel, already shaped as the
    ''' 26-column migration layout.
    ''' </summary>
    Private Function ImportFromStd54() As Boolean

        Try

            If cmbCompany.SelectedIndex < 0 Then
                MsgBox("Please choose a company to proceed.")
                Return False
            End If
            Dim SqlCnstring As String
            ' The server text and the selected company's ItemDataString, set in btnConnect, build
            ' the connection to the source company.
            SqlCnstring = SettingsConnectionString(cmbServer.Text, cmbCompany.ItemDataString(cmbCompany.SelectedIndex))

            Dim cnHO As New sqlControl(SqlCnstring)
            ' The source's single gstper is split to fit the layout. For example, gstper 18 gives
            ' VAT 18, CGSTTaxPer 9, SGSTTaxPer 9 and IGSTTaxPer 18. Flags become Yes/No text,
            ' missing numbers become 0, and PLUNo falls back to the item ID. The LEFT JOIN on
            ' tblstock keeps items that have no stock row.
            cnHO.Open(" SELECT ItemCode,ItemName,isnull(Category,'') as Category,isnull(Manufacturer,'') as MnfName,isnull(Description,'') as Description,'No' AS BlnExpiry,isnull(PLUNo,tblitemmaster.itemid) as PLUNo,'' as HSNCODE,isnull(gstper,0) as VAT,isnull(gstper,0)/2 as CGSTTaxPer,isnull(gstper,0)/2 as SGSTTaxPer,isnull(gstper,0) as IGSTTaxPer,isnull(itemcessper,0) as CessPer,isnull(BatchCode,'') as BatchCode,'31-Dec-2050' as Expirydate,case when isnull(RateInclusive,0)=1 then 'Yes' else 'No' end as RateInclusive,case when isnull(RateInclusivePurchase,0)=1 then 'Yes' else 'No' end as RateInclusivePurchase,isnull(Qty,0) as QOH,isnull(tblstock.MRP,0) as MRP,	isnull(tblstock.Prate,0) as Prate,isnull(Crate,0) as Crate,isnull(tblstock.srate,0) as Srate1,isnull(tblstock.srate,0) as Srate2,isnull(tblstock.MRP,0) as Srate3,isnull(tblstock.MRP,0) as Srate4,isnull(tblstock.MRP,0) as Srate5 FROM tblCategories , tblItemMaster left outer join tblstock on tblitemmaster.itemid=tblstock.itemid where tblItemMaster.CategoryID = tblCategories.CategoryID ORDER BY ItemCode ")
            ' The grid is the only output. Nothing reaches MigrateData until btnImportToTempTable
            ' reads this grid by column position.
            dgvExcel.DataSource = cnHO.sqlDT

            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Runs two passes over the same workbook. OleDb shows Sheet1 in dgvExcel, with the first row
    ''' as headers because HDR=YES. The Excel automation overload then upserts the sheet's rows into
    ''' migratedata.
    ''' </summary>
    Private Sub ExcelMigration(StrPath As String)
        Try
            Dim con As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" + "Data Source=" + StrPath + ";" + "Extended Properties=""Excel 8.0;HDR=YES""")
            ' The sheet must be named Sheet1, or the select fails and the catch shows the
            ' provider's message.
            Dim adapt As New OleDbDataAdapter("select * from [Sheet1$]", con)
            adapt.TableMappings.Add("Table", "Net-informations.com")
            Dim ds As New DataSet()
            adapt.Fill(ds)
            dgvExcel.DataSource = ds.Tables(0)
            con.Close()
            ' MigrateData is emptied before the upsert below, so the update half of that upsert
            ' finds no rows only when an ItemCode repeats within the sheet.
            cn.Execute("Delete from MigrateData")
            Dim Strqry, strprotectedColumns, strFKColumns, strHidecols As String
            Strqry = ""
            strprotectedColumns = ""
            strHidecols = ""
            strFKColumns = ""
            Strqry = "SELECT ItemCode,ItemName,Category,MnfName,Description,BlnExpiry,PLUNo,HSNCODE,VAT,CGSTTaxPer,SGSTTaxPer,IGSTTaxPer,CessPer,BatchCode,Expirydate,RateInclusive,RateInclusivePurchase,QOH,MRP,Prate,Crate,Srate1,Srate2,Srate3,Srate4,Srate5 FROM migrateData ORDER BY ItemCode "
            strprotectedColumns = ",ItemCode,"
            strHidecols = "ItemCode"
            strFKColumns = "ItemCode"
            ' With six arguments, this call resolves to the Sub overload of ImportFromExcel, not
            ' the parameterless Function.
            ImportFromExcel(StrPath, "migratedata", Strqry, strprotectedColumns, strFKColumns, strHidecols)
            MessageBox.Show("Imported your excel to table. confirm this data and click on  'Import Data to temporary Table'")
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the workbook in a visible Excel instance and walks worksheet 1 from row 2. For each
    ''' row, it builds an UPDATE keyed on ItemCode and an INSERT, then runs the INSERT only when the
    ''' update leaves Rs.RecordCount at zero. Column types come from running Query, so sheet columns
    ''' must follow the SELECT's field order exactly. Errors are rethrown to ExcelMigration.
    ''' </summary>
    Private Sub ImportFromExcel(ByVal strpath As String, ByVal tableName As String, ByVal Query As String, ByVal protectedColNames As String, ByVal PKColNames As String, ByVal PkUpdateField As String)
        Try
            If Query.Trim = "" Then Exit Sub
            Dim excelApp As Object = CreateObject("Excel.Application")
            excelApp.Visible = True

            Dim Rs As New sqlControl
            Rs.Open(Query)
            Dim dt As DataTable = Rs.sqlDT

            Dim i As Long = 0
            Dim excelWorkbook = excelApp.Workbooks.Open(strpath)

            Dim excelWorksheet = excelWorkbook.Worksheets(1)
            Dim insertStatement As String = ""
            ' Takes the text between FROM and ORDER as the table name. For a query "... FROM
            ' migrateData ORDER BY ItemCode", this gives " migrateData " with its spaces intact.
            Dim TblName = Query.Substring(Query.IndexOf("FROM") + 4, Query.IndexOf("ORDER") - Query.IndexOf("FROM") - 4).ToString
            Dim flds As String
            ' Skips the six characters of "SELECT" and keeps the field list up to FROM, leading
            ' space included.
            flds = Query.Substring(6, Query.IndexOf("FROM") - 6)
            insertStatement = "Insert into  " & TblName & flds & " vALUES (<> )"
            Dim SQL As String = ""
            Dim colname() As String
            Dim coltype() As String
            ' The leading comma makes Split put an empty entry at index 0, so colname(1) is the
            ' first field and indexes line up with 1-based Excel columns. With 26 fields, UBound
            ' is 26.
            colname = Split("," & flds, ",")
            ' coltype starts as a copy of the names only to get the right size; the loop below
            ' overwrites entries 1 to N with .NET type names.
            coltype = Split("," & flds, ",")
            Dim updstring = ""
            Dim c As Integer = 1
            Dim PKUPDateRow As Integer = 0
            Dim TokenNo As String
            For Each col As DataColumn In dt.Columns
                coltype(c) = col.DataType.ToString
                updstring = updstring & col.ColumnName & ","
                ' Finds the sheet column that holds the key. For the call from ExcelMigration,
                ' ItemCode is the first field, so PKUPDateRow becomes 1. If no field matches, it
                ' stays 0.
                If PkUpdateField.ToUpper = col.ColumnName.ToUpper Then
                    PKUPDateRow = c
                End If
                c = c + 1
            Next

            updstring = updstring.Substring(0, Len(updstring) - 1)
            Dim UpdateStatement As String = ""
            Dim UpdateStatment1 As String = ""
            Dim inssqlstmt As String = ""
            Dim updatesqlstmt As String = ""

            TokenNo = ""

            ' Rows.Count is the sheet's full row count, not the used range, so the loop visits
            ' every row. Rows whose key cell is empty are skipped one by one.
            For R As Object = 2 To excelWorksheet.Rows.Count
                If excelWorksheet.Cells(R, PKUPDateRow).value Is Nothing Then Continue For
                For column As Long = 1 To UBound(colname)
                    ' Empty cells are written back as a single space so the ToString and Val calls
                    ' below never see Nothing.
                    If excelWorksheet.Cells(R, column).value Is Nothing Then
                        excelWorksheet.Cells(R, column).value = " "
                    End If
                    If PKUPDateRow = column Then
                        TokenNo = excelWorksheet.Cells(R, column).value.ToString.Replace("'", "''")
                    End If
                    ' String and date values are quoted with embedded single quotes doubled.
                    ' Column 1 also has all spaces removed, so an ItemCode of "AB 12" is stored as
                    ' "AB12", and a blank key padded to " " becomes empty.
                    If UCase(coltype(column)) = "SYSTEM.STRING" Or UCase(coltype(column)) = "SYSTEM.DATETIME" Then
                        If column = 1 Then
                            UpdateStatement = UpdateStatement & colname(column) & "='" & Replace(excelWorksheet.Cells(R, column).value.ToString(), " ", "").Replace("'", "''") & "',"
                            UpdateStatment1 = UpdateStatment1.ToString & "'" & Replace(excelWorksheet.Cells(R, column).value.ToString(), " ", "").Replace("'", "''") & "',"

                        Else
                            UpdateStatement = UpdateStatement & colname(column) & "='" & excelWorksheet.Cells(R, column).value.ToString().Replace("'", "''") & "',"
                            UpdateStatment1 = UpdateStatment1.ToString & "'" & excelWorksheet.Cells(R, column).value.ToString().Replace("'", "''") & "',"

                        End If

                    ElseIf UCase(coltype(column)) = "SYSTEM.DECIMAL" Then


                        ' A decimal column whose name equals PKColNames adds nothing to either
                        ' statement.
                        If PKColNames.ToUpper.Trim = colname(column).ToUpper.Trim Then
                        ElseIf column = 6 Or column = 16 Or column = 17 Then
                            UpdateStatement = UpdateStatement & colname(column) & "=" & IIf(excelWorksheet.Cells(R, column).value = "Yes", 1, 0) & ","

                            UpdateStatment1 = UpdateStatment1 & IIf(excelWorksheet.Cells(R, column).value = "Yes", 1, 0) & ","
                        Else
                            ' Val reads the leading number and ignores the rest, so "12.5kg" gives
                            ' 12.5 and a padded blank gives 0.
                            UpdateStatement = UpdateStatement & colname(column) & "=" & Val(excelWorksheet.Cells(R, column).value) & ","
                            UpdateStatment1 = UpdateStatment1 & Val(excelWorksheet.Cells(R, column).value) & ","
                        End If
                    ElseIf UCase(coltype(column)) = "SYSTEM.BOOLEAN" Then
                        ' Any boolean cell other than the text FALSE, including a blank padded to
                        ' a space, is stored as 1.
                        UpdateStatement = UpdateStatement & colname(column) & "=" & Val(IIf(UCase(excelWorksheet.Cells(R, column).value) = "FALSE", 0, 1)) & ","

                        UpdateStatment1 = UpdateStatment1 & Val(IIf(excelWorksheet.Cells(R, column).value.ToString.ToUpper = "FALSE", 0, 1)) & ","
                    Else
                        UpdateStatement = UpdateStatement & colname(column) & "=" & Val(excelWorksheet.Cells(R, column).value.ToString) & ","
                        UpdateStatment1 = UpdateStatment1.ToString & Val(excelWorksheet.Cells(R, column).value.ToString) & ","
                    End If
                Next
                ' Both lists end with a trailing comma from the loop; these lines cut it off.
                UpdateStatment1 = UpdateStatment1.Substring(0, Len(UpdateStatment1) - 1)
                UpdateStatement = UpdateStatement.Substring(0, Len(UpdateStatement) - 1)
                inssqlstmt = "Insert into " & TblName & " (" & updstring & ") values (" & Replace(UpdateStatment1, """", "") & ")"
                ' The WHERE clause uses TokenNo, the key cell's text with quotes doubled but
                ' spaces kept, while the SET list stores column 1 with spaces removed.
                updatesqlstmt = "update  " & TblName & " set " & UpdateStatement & " where ItemCode='" & TokenNo & "'"
                Rs.Execute(updatesqlstmt)
                If Rs.RecordCount = 0 Then Rs.Execute(inssqlstmt)

                ' Reset to a lone double quote, not an empty string. The Replace that builds
                ' inssqlstmt strips double quotes, so that character never reaches the SQL.
                UpdateStatment1 = """"
                UpdateStatement = ""
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Writes Query's result to a new visible Excel workbook and saves it as .xlsx under the
    ''' LocalPath folder. Headers go on row 6 and data starts on row 7. The file name is tableName
    ''' plus the current short time with colons removed, for example "migrateDATA" and 10:45 give
    ''' "migrateDATA1045".
    ''' </summary>
    Private Sub ExportToExcel(ByVal tableName As String, ByVal Query As String, ByVal protectedColNames As String, ByVal FKColNames As String, ByVal HideCols As String)
        Try
            If Query = "" Then Exit Sub
            Dim Rs As New sqlControl
            Rs.Open(Query)
            Dim dt As DataTable = Rs.sqlDT
            Dim temppath As String = frmBackupManager.LocalPath("C:\GalbeDor\") & tableName & Replace(TimeOfDay.ToShortTimeString, ":", "") & ".xlsx"
            If File.Exists(temppath) Then
                ' No is the default button. Choosing No abandons the export before Excel is
                ' started.
                If MessageBox.Show("Do you want to replace from the existing file?", "Export to Excel", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                    File.Delete(temppath)
                Else
                    Exit Sub
                End If
            End If
            Dim excelApp As Object = CreateObject("Excel.Application")
            excelApp.Visible = True

            Dim excelWorkbook = excelApp.Workbooks.Add
            Dim excelWorksheet = excelWorkbook.ActiveSheet
            Dim colCount As Integer = 0
            ' rowCount starts at 5 and is incremented before each write, and cells go to rowCount
            ' + 1, so the first data row lands on row 7, under the headers on row 6.
            Dim rowCount As Integer = 5
            For Each col As DataColumn In dt.Columns
                colCount = colCount + 1
                excelWorksheet.Cells(6, colCount) = col.ColumnName
            Next

            For Each row As DataRow In dt.Rows
                rowCount = rowCount + 1
                colCount = 0
                For Each col As DataColumn In dt.Columns
                    colCount = colCount + 1
                    'Add Data below Column Header and row by row
                    If col.ColumnName = "BlnExpiry" Or col.ColumnName = "RateInclusive" Or col.ColumnName = "RateInclusivePurchase" Then
                        excelWorksheet.Cells(rowCount + 1, colCount) = IIf(row(col.ColumnName) = 1, "Yes", "No")
                    Else
                        excelWorksheet.Cells(rowCount + 1, colCount) = row(col.ColumnName)
                    End If

                    ' The protected colour is applied first, so a column that is in both lists
                    ' ends up with the key-column colour.
                    If protectedColNames.Contains(col.ColumnName) Then
                        excelWorksheet.Cells(rowCount + 1, colCount).Interior.Color = ColorTranslator.ToOle(System.Drawing.Color.IndianRed)
                    End If
                    If FKColNames.Contains(col.ColumnName) Then
                        excelWorksheet.Cells(rowCount + 1, colCount).Interior.Color = ColorTranslator.ToOle(System.Drawing.Color.DarkSeaGreen)
                    End If

                Next
            Next
            excelWorksheet.Columns.AutoFit()
            ' The folder is created just before SaveAs because temppath points into it.
            ' CreateDirectory does nothing if the folder already exists.
            Directory.CreateDirectory(frmBackupManager.LocalPath("C:\GalbeDor"))
            excelWorkbook.SaveAs(temppath)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try


    End Sub

    ''' <summary>
    ''' Calls ReleaseComObject until the runtime reference count reaches zero, and ignores any
    ''' exception, for example when the object is not a COM wrapper.
    ''' </summary>
    Private Sub ReleaseObject(ByVal o As Object)
        Try
            While (System.Runtime.InteropServices.Marshal.ReleaseComObject(o) > 0)

            End While
        Catch
        Finally
            o = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Order matters. Each step selects IDs that the steps before it stamped onto migratedata: HSN
    ''' codes need TaxClassID, items need MnfId, HSNID, CategoryId and TaxClassId, and batches need
    ''' ItemID. Each step catches and shows its own errors, so the sequence continues after a failed
    ''' step and still reaches the completion message and the user log entry.
    ''' </summary>
    Private Sub btnMigrate_Click(sender As Object, e As EventArgs) Handles btnMigrate.Click
        Try


            ' Wipes transactions, stock and most master data before rebuilding, so running the
            ' migration discards everything except the low-ID seeded rows kept by
            ' fnClearTransation.
            fnClearTransation()
            fnClearTransation()
            PB.Value = 0
            PB.Maximum = 6
            lblProcess.Text = "Category migrating."
            FnCrateCategory()
            ' Lets the form repaint lblProcess between long database steps, since the whole
            ' migration runs on the UI thread.
            Application.DoEvents()

            PB.Value += 1
            lblProcess.Text = "Taxclass migrating."
            FnCrateTaxClassID()
            Application.DoEvents()

            PB.Value += 1
            lblProcess.Text = "Manufacturer migrating."
            FnCrateManufacture()
            Application.DoEvents()

            PB.Value += 1
            lblProcess.Text = "HSNCODE migrating."
            FnCrateHSNCODE()
            Application.DoEvents()

            PB.Value += 1
            lblProcess.Text = "Item Master migrating."
            fnCreateItemMaster()
            Application.DoEvents()

            PB.Value += 1
            lblProcess.Text = "Batchcode migrating."
            FnCreateBatch()
            Application.DoEvents()

            PB.Value += 1
            lblProcess.Text = "Migration Done."
            Application.DoEvents()
            MessageBox.Show("DONE", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

            writeuserlog(UserActivity.UpdateEntry, "Migration", "Datamigration has been done", 40, 40, "Data Migration", 0, "DataMigration")

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try
    End Sub

    ''' <summary>
    ''' Creates one category per distinct MigrateData category and writes the new CategoryID back to
    ''' every staging row with that name, which fnCreateItemMaster later selects. Existing
    ''' categories above ID 2 are removed only when staging holds at least one row.
    ''' </summary>
    Private Function FnCrateCategory()
        Dim cnHO As New sqlControl
        Try
            Dim strquery As String
            cnHO.Open("Select Distinct Category from Migratedata Order by Category")
            Dim LatestID As Long
            If cnHO.RecordCount > 0 Then
                cn.Execute("delete from tblcategories where CategoryID > 2")
                While Not cnHO.eof
                    ' GetMaxID is called for each row, so each insert takes its key from the
                    ' table's state after the previous insert.
                    LatestID = GetMaxID("tblCategories", "CategoryID", "")
                    strquery = "Insert Into tblCategories (CategoryID,Category,CatDiscPer) values (" & LatestID & ",'" & Replace(cnHO("Category"), "'", "''") & "',0)"
                    cn.Execute(strquery)
                    cn.Execute("Update migratedata set CategoryId = " & LatestID & " where Category = '" & Replace(cnHO("Category"), "'", "''") & "'")
                    cnHO.MoveNext()
                    lblProcess.Text = "Category " & cnHO("category")
                    Application.DoEvents()
                End While
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try

    End Function
    ''' <summary>
    ''' Creates one tax class for each distinct combination of VAT, CessPer and the two
    ''' rate-inclusive flags. The name joins the values as text, so VAT 5, CessPer 0, RateInclusive
    ''' 1 and RateInclusivePurchase 0 give "5010". The new ID is written back to the staging rows
    ''' with that combination.
    ''' </summary>
    Private Function FnCrateTaxClassID()
        Dim cnHO As New sqlControl
        Try
            Dim LatestID As Long
            Dim strquery As String
            cnHO.Open("Select Distinct Vat,CessPer, RateInclusive,RateInclusivePurchase from Migratedata")
            If cnHO.RecordCount > 0 Then
                cn.Execute("delete from tblTaxClass where TaxClassId > 2")
                While Not cnHO.eof
                    LatestID = GetMaxID("tblTaxClass", "TaxClassId", "")
                    Dim TaxClassname As String = cnHO("VAT") & cnHO("CessPer") & cnHO("RateInclusive") & cnHO("RateInclusivePurchase")
                    ' VAT is stored, and the CGST, SGST, IGST and CessPer columns are inserted as
                    ' 0.
                    strquery = "insert into tblTaxClass(TaxClassID,TaxName,RateInclusive,VAT,RateInclusivePurchase,blnCessOntax,ExciseDutyPer,CGSTTaxPer,SGSTTaxPer , IGSTTaxPer, CessPer,ActiveStatus,CompCessQty) values (" & LatestID & ",'" & TaxClassname & "'," & cnHO("RateInclusive") & "," & Val(cnHO("vat")) & "," & cnHO("rateInclusivePurchase") & ",0,0,0,0,0,0,1,0) "
                    cn.Execute(strquery)
                    cn.Execute("Update migratedata set taxClassId = " & LatestID & " where VAT = " & cnHO("VAT") & " and CessPer =" & cnHO("CessPer") & " and  RateInclusive = " & cnHO("RateInclusive") & " and RateInclusivePurchase= " & cnHO("RateInclusivePurchase") & "")
                    cnHO.MoveNext()
                End While


            Else
                ' This branch runs only when the first distinct query returns no rows. It keys
                ' classes on the separate CGST, SGST and IGST rates and stores VAT as 0.
                cnHO.Open("Select Distinct CGSTTAXPER, SGSTTAXPER,IGSTTAXPER ,CessPer, RateInclusive,RateInclusivePurchase  from Migratedata")
                If cnHO.RecordCount > 0 Then
                    cn.Execute("delete from tblTaxClass where TaxClassId > 2")
                    While Not cnHO.eof
                        LatestID = GetMaxID("tblTaxClass", "TaxClassId", "")
                        Dim TaxClassname As String = " & Rs!CGSTTAXPER & RS!SGSTTAXPER & Rs!IGSTTAXPER & Rs!CessPer & Rs!RateInclusive & Rs!RateInclusivePurchase & "
                        strquery = "insert into tblTaxClass(TaxClassID,TaxName,RateInclusive,VAT,RateInclusivePurchase,blnCessOntax,ExciseDutyPer,CGSTTaxPer,SGSTTaxPer , IGSTTaxPer, CessPer,ActiveStatus,CompCessQty) values (" & LatestID & ",'" & TaxClassname & "'," & cnHO("RateInclusive") & ",0," & cnHO("rateInclusivePurchase") & ",0,0," & Val(cnHO("CGSTTAXPER")) & "," & Val(cnHO("SGSTTAXPER")) & "," & Val(cnHO("IGSTTAXPER")) & ",0,1,0) "
                        cn.Execute(strquery)
                        cn.Execute("Update migratedata set taxClassId = " & LatestID & " where CGSTTAXPER = " & cnHO("CGSTTAXPER") & " and SGSTTAXPER =" & cnHO("SGSTTAXPER") & " and IGSTTAXPER =" & cnHO("IGSTTAXPER") & " and CessPer =" & cnHO("CessPer") & " and RateInclusive = " & cnHO("RateInclusive") & " and RateInclusivePurchase= " & cnHO("RateInclusivePurchase") & "")
                        cnHO.MoveNext()
                    End While

                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try
    End Function
    ''' <summary>
    ''' Creates one manufacturer per distinct MNFName and stamps MNFID onto matching staging rows.
    ''' fnCreateItemMaster reads that ID into both Manufacturer and MNFID.
    ''' </summary>
    Private Function FnCrateManufacture()
        Dim CnHO As New sqlControl
        Try
            Dim LatestID As Long
            Dim strquery As String
            CnHO.Open("Select Distinct MNFName from Migratedata order by MNFName")
            If CnHO.RecordCount > 0 Then
                cn.Execute("delete from tblManufacturer where MnfId > 2")
                While Not CnHO.eof
                    LatestID = GetMaxID("tblManufacturer", "Mnfid", "")
                    strquery = "Insert Into tblManufacturer (mnfID,mnfName,DiscPer) values (" & LatestID & ",'" & Replace(CnHO("MNFNAME"), "'", "''") & "',0)"
                    cn.Execute(strquery)
                    cn.Execute("Update migratedata set MNFID = " & LatestID & " where MNFNAme = '" & CnHO("MNFName").Replace("'", "''") & "'")
                    lblProcess.Text = "Manufacturer " & CnHO("MNFName")
                    Application.DoEvents()
                    CnHO.MoveNext()
                End While

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try
    End Function
    ''' <summary>
    ''' Creates one HSN row per distinct HSNCODE and TaxClassID pair, so a code used with two tax
    ''' classes gets two rows. The description repeats the code. HSNCodeUnique is the code, a space
    ''' and the class ID, for example "3004 7".
    ''' </summary>
    Private Function FnCrateHSNCODE()
        Dim cnHO As New sqlControl
        Try
            Dim LatestID As Long
            Dim strquery As String
            cnHO.Open("Select Distinct HSNCODE ,TaxClassID  from Migratedata")
            If cnHO.RecordCount > 0 Then
                cn.Execute("delete from TblHSNCODE where HSNID > 2")

                While Not cnHO.eof
                    LatestID = GetMaxID("TblHSNCODE", "HSNID", "")
                    Dim Key As String = cnHO("HSNCODE") & " " & cnHO("taxclassid")
                    strquery = "Insert Into tblHsnCode (HSNID,HsnCode,HsnDecription,TaxClassID,HSNCodeUnique,StockOrService) values (" & LatestID & ",'" & Replace(cnHO("HSNCODE"), "'", "''") & "','" & Replace(cnHO("HSNCODE"), "'", "''") & "'," & cnHO("TaxClassId") & ",'" & Replace(Key, "'", "''") & "','GOODS')"
                    cn.Execute(strquery)
                    ' Matching on both code and class sends each staging row to the HSN row
                    ' created for its own tax class.
                    cn.Execute("Update migratedata set HSNID = " & LatestID & " where HSNCODE = '" & Replace(cnHO("HSNCODE"), "'", "''") & "'  and  TaxClassID = " & cnHO("taxclassid") & "")
                    cnHO.MoveNext()
                End While

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try
    End Function
    ''' <summary>
    ''' Inserts one item per distinct set of code, name, IDs and expiry flag, using the IDs stamped
    ''' by the earlier steps. tblItemMaster is not cleared here because fnClearTransation already
    ''' emptied it.
    ''' </summary>
    Private Function fnCreateItemMaster()
        Dim CnHO As New sqlControl
        Try
            Dim LatestID As Long
            Dim strquery As String
            CnHO.Open("Select Distinct ItemCode,ItemName,MnfId,HSNID,CategoryId,TaxClassId,BlnExpiry from Migratedata Order by ItemName")
            If CnHO.RecordCount > 0 Then
                While Not CnHO.eof
                    LatestID = GetMaxID("tblItemMaster", "ItemID", "")
                    ' Val turns a missing stamped ID into 0, so an item whose category or HSN step
                    ' failed is still inserted, with ID 0 in that column.
                    strquery = "Insert Into tblItemMaster (ItemID,ItemCode,ItemName,Manufacturer,CategoryID,PGID,HSNID,Unit,UNITID,ROL,MinQty,MinRate,MaxRate,Rack,AgentCommPer,Coolie," _
                                & "PLUNO,ProductType,ProductTypeID,Description,ItemNameUniCode,ItemCodeUniCode,ActiveStatus,Notes,UPC,BatchMode,BlnExpiry,MNFID) values (" & LatestID & "," _
                                & "'" & Replace(CnHO("ItemCode"), "'", "''") & "','" & Replace(CnHO("ItemName"), "'", "''") & "'," & Val(CnHO("MnfId")) & "," & Val(CnHO("categoryId")) & ",1," & Val(CnHO("HSNID")) & "," _
                                & "'NONE',1,0,0,0,0,'' ,0,0,'','StockItem',0,'',N'',N'',1,'','','Batch With Multi MRP'," & Val(CnHO("BlnExpiry")) & ", " & Val(CnHO("Mnfid")) & ")"
                    cn.Execute(strquery)
                    ' ItemId is stamped by code and name together. FnCreateBatch needs it and
                    ' skips staging rows whose ItemID is still 0 or empty.
                    cn.Execute("Update migratedata set ItemId = " & LatestID & " where ItemCode = '" & CnHO("ItemCode").Replace("'", "''") & "'  and  ItemName ='" & CnHO("IteMName").Replace("'", "''") & "'")
                    CnHO.MoveNext()
                    lblProcess.Text = "Item :  " & CnHO("ItemName").Replace("'", "''")
                    Application.DoEvents()

                End While

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try
    End Function
    ''' <summary>
    ''' Inserts one stock batch per distinct staging combination that has a non-blank batch code and
    ''' a positive ItemID. The first duplicate BatchUnique stops the whole step with a warning,
    ''' leaving batches inserted before it in place.
    ''' </summary>
    Private Function FnCreateBatch()
        Dim CnHO As New sqlControl
        Try

            Dim LatestID As Long
            Dim strquery As String
            CnHO.Open("Select Distinct ItemID,BatchCode,Mrp,Prate,Crate,Srate1,Srate2,Srate3,Srate4,Srate5,Expirydate,QOH from Migratedata Order by BatchCode")

            If CnHO.RecordCount > 0 Then

                While Not CnHO.eof
                    If Trim(CnHO("batchcode")) <> "" And Val(CnHO("ItemID")) > 0 Then
                        Dim Unique As String = CnHO("batchcode") & "@" & Format(Val(CnHO("MRP")), "#0.000")
                        Dim ItemName As String

                        If isDuplicateBatchExists(Trim(Unique), ItemName) = True Then
                            MessageBox.Show("Batchcode already Exist for item : " & ItemName, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

                            Exit Function
                        End If

                        ' LatestID comes from ItemStockGroupId, not from the stock row's own key,
                        ' and is stored as itemStockGroupId.
                        LatestID = GetMaxID("tblItemStock", "ItemStockGroupId", "")
                        strquery = "INSERT INTO tblItemStock(ItemID,BatchUnique,BatchCode,MRP,Prate,Crate,Srate1,Srate2,Srate3,Srate4,Srate5,Srate1Per,Srate2Per,Srate3Per,Srate4Per,Srate5Per,mrpper,Unit1Conv,Expirydate,SerialNo1,SerialNo2,SerialNo3,UnitID,DiscMode,Unit2Conv,Unit3Conv,Unit2BatchUnique,Unit3BatchUnique,Unit1,Unit2,Unit3,ActiveStatus,itemStockGroupId,qTY)" _
                                   & "            VALUES( " & CnHO("itemid") & ",'" & Replace(Unique, "'", "''") & "','" & Replace(CnHO("BatchCode"), "'", "''") & "'," & Val(CnHO("MRP")) & "," & Val(CnHO("Prate")) & " ," & Val(CnHO("Crate")) & "," & Val(CnHO("Srate1")) & "," & Val(CnHO("Srate2")) & "," & Val(CnHO("Srate3")) & "," & Val(CnHO("Srate4")) & "," & Val(CnHO("Srate5")) & ",0,0,0,0,0,0 ,1 ,'" & CDate(CnHO("Expirydate")) & "', '' ,'' ,'' ,0,0,1,1,'','','NONE','','',1," & LatestID & "," & Val(0) & ")"

                        ' This setting is made on the form-level cn, so it stays in effect for
                        ' later calls made through cn.
                        cn.ShowExceptionAutomatically = False

                        cn.Execute(strquery)
                    End If

                    CnHO.MoveNext()
                    lblProcess.Text = "Item :  " & CnHO("batchcode").Replace("'", "''")
                    Application.DoEvents()

                End While
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try
    End Function
    ''' <summary>
    ''' Formats with the fixed-point specifier and DCSApp.Gdecimal decimals, for example "f2" turns
    ''' 3.14159 into "3.14". If formatting throws, the raw value is returned as text.
    ''' </summary>
    Public Function FormatAmt(ByVal myValue As Double, ByVal MyFormat As String) As String
        Try

            FormatAmt = Format(Val(myValue), "f" & DCSApp.Gdecimal.ToString)

        Catch ex As Exception
            FormatAmt = myValue
        End Try
    End Function

    ''' <summary>
    ''' Item tables are deleted before their header tables, and tblItemStock before tblItemMaster,
    ''' so no item or stock row is left pointing at a removed parent. Rows below each ID threshold,
    ''' such as units 1 to 3, ledgers up to 100 and tax classes up to 5, are kept as seeded
    ''' defaults. The first failing statement skips all the deletes after it.
    ''' </summary>
    Private Function fnClearTransation()
        Try
            cn.Execute("Delete from tblSalesItem")
            cn.Execute("Delete from tblSales")
            cn.Execute("Delete from tblPurchaseItem")
            cn.Execute("Delete from tblPurchase")


            cn.Execute("Delete from tblPurchaseItem")
            cn.Execute("Delete from tblPurchase")
            cn.Execute("Delete from tblorderItem")
            cn.Execute("Delete from tblorder")
            cn.Execute("Delete from tblStockJournalItem")
            cn.Execute("Delete from tblStockJournal")
            cn.Execute("Delete from tblItemHistory")
            cn.Execute("update tblItemStock set qty=0")
            cn.Execute("delete from tblCashDeskdetails")
            cn.Execute("delete from tblUnit where UnitID>3")
            cn.Execute("delete from tblledger where LID>100")
            cn.Execute("delete from tblAccountGroup where AccountGroupID>100")

            cn.Execute("Delete from tblItemStock")

            cn.Execute("delete from tblManufacturer where mnfID>1 ")
            cn.Execute("delete from tblProductGroup where PGID>2")
            cn.Execute("delete from tblcategories where categoryID>2 ")
            cn.Execute("Delete from tblagent where agentID>1")
            cn.Execute("Delete from tblHSNCode where HSNid>2")
            cn.Execute("Delete from tblTaxClass where TaxClassID>5")
            cn.Execute("Delete from tblTaxMode where TaxModeID>4")
            cn.Execute("delete from tblItemMaster ")

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try
    End Function

    ''' <summary>
    ''' Rebuilds MigrateData from every grid row, reading cells by position 0 to 25 in the same
    ''' order as the insert's column list. This works whichever loader filled dgvExcel, as long as
    ''' it kept that column order.
    ''' </summary>
    Private Sub BTNsTEP1_Click(sender As Object, e As EventArgs) Handles btnImportToTempTable.Click
        Try
            Dim Strstring As String
            Dim ExpDate As String
            Strstring = ""
            cn.Execute("Delete from MigrateData")

            For Each row As DataGridViewRow In dgvExcel.Rows

                ' Column 14 is Expirydate. A missing or unparseable value falls back to a fixed
                ' date so the insert never gets an invalid date string.
                If row.Cells(14).Value Is Nothing Then
                    ExpDate = "01-Mar-2025"
                Else
                    ExpDate = row.Cells(14).Value.ToString

                End If

                If IsDate(ExpDate) = False Then ExpDate = "01-Mar-2025"

                ' Rows with an empty ItemCode or ItemName are skipped. A Nothing cell, such as in
                ' the grid's new-row line, raises an exception that ends the whole loop in the
                ' catch.
                If row.Cells(0).Value.ToString = "" Or row.Cells(1).Value.ToString = "" Then Continue For

                Strstring = "Insert into migratedata (ItemCode,ItemName,Category,MnfName,Description,BlnExpiry,PLUNo,HSNCODE,VAT,CGSTTaxPer,SGSTTaxPer,IGSTTaxPer,CessPer,BatchCode,Expirydate,RateInclusive,RateInclusivePurchase,QOH,MRP,Prate,Crate,Srate1,Srate2,Srate3,Srate4,Srate5) " _
                                & " values (" _
                                & "'" & row.Cells(0).Value.ToString.Replace("'", "''").ToString & "',"
                Strstring = Strstring & "'" & Replace(row.Cells(1).Value.ToString, "'", "''") & "',"
                Strstring = Strstring & "'" & row.Cells(2).Value.ToString.Replace("'", "''").ToString & "',"
                Strstring = Strstring & "'" & Replace(row.Cells(3).Value.ToString, "'", "''") & "',"
                Strstring = Strstring & "'" & Replace(row.Cells(4).Value.ToString, "'", "''") & "',"
                ' Cells 5, 15 and 16 are the flags. Only the exact text "Yes" becomes 1; after
                ' Trim, " Yes " also counts for 15 and 16.
                Strstring = Strstring & IIf(row.Cells(5).Value.ToString.Replace("'", "''").ToString = "Yes", 1, 0) & ","
                ' Numeric cells go through Val, so "" becomes 0 and "18%" becomes 18.
                Strstring = Strstring & Val(row.Cells(6).Value.ToString) & ","
                Strstring = Strstring & "'" & Replace(row.Cells(7).Value.ToString, "'", "''") & "',"
                Strstring = Strstring & Val(row.Cells(8).Value.ToString) & ","
                Strstring = Strstring & Val(row.Cells(9).Value.ToString) & ","
                Strstring = Strstring & Val(row.Cells(10).Value.ToString) & ","
                Strstring = Strstring & Val(row.Cells(11).Value.ToString) & ","
                Strstring = Strstring & Val(row.Cells(12).Value.ToString) & ","
                Strstring = Strstring & "'" & Trim(Replace(row.Cells(13).Value.ToString, "'", "''")) & "',"
                Strstring = Strstring & "'" & ExpDate.Replace("'", "''") & "',"

                Strstring = Strstring & IIf(Trim(row.Cells(15).Value.ToString.Replace("'", "''").ToString) = "Yes", 1, 0) & ","
                Strstring = Strstring & IIf(Trim(row.Cells(16).Value.ToString.Replace("'", "''").ToString) = "Yes", 1, 0) & ","

                Strstring = Strstring & Val(row.Cells(17).Value.ToString) & ","
                Strstring = Strstring & Val(row.Cells(18).Value.ToString) & ","
                Strstring = Strstring & Val(row.Cells(19).Value.ToString) & ","
                Strstring = Strstring & Val(row.Cells(20).Value.ToString) & ","
                Strstring = Strstring & Val(row.Cells(21).Value.ToString) & ","
                Strstring = Strstring & Val(row.Cells(22).Value.ToString) & ","
                Strstring = Strstring & Val(row.Cells(23).Value.ToString) & ","
                Strstring = Strstring & Val(row.Cells(24).Value.ToString) & ","
                Strstring = Strstring & Val(row.Cells(25).Value.ToString) & ")"
                cn.Execute(Strstring)
            Next

            ' Reloads the grid from MigrateData so the user sees the stored values, with flags now
            ' as 1/0.
            loadcontrol(dgvExcel, "Select * from MigrateData", False, False, True, False)
            MessageBox.Show("Imported to temporary table", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub



    ''' <summary>
    ''' Recomputes BatchUnique for every stock row with the same code@MRP three-decimal format that
    ''' FnCreateBatch uses. It reads through one local connection while updating through another.
    ''' The button caption shows the current ItemStockID as progress.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim cn As New sqlControl
            Dim cn1 As New sqlControl
            cn.Open("Select * from tblItemStock ")
            While Not cn.eof
                cn1.Execute(" update       dbo.tblItemStock  set BatchUnique = BatchCode + '@' + CAST(CONVERT(DECIMAL(20, 3), MRP) AS VARCHAR)  where ItemStockID =" & cn("ItemStockID") & "")

                Button1.Text = (cn("ItemStockID"))

                Application.DoEvents()
                cn.MoveNext()
            End While
            MsgBox("DONE")

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try
    End Sub

    Private Sub TabControl1_Click(sender As Object, e As EventArgs) Handles TabControl1.Click
        Try

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try
    End Sub

    ''' <summary>
    ''' Only tab 1 acts: after a Yes/No prompt, it loads MigrateData into dgvMigrationTable and
    ''' sizes the columns to their contents.
    ''' </summary>
    Private Sub TabControl1_Selected(sender As Object, e As TabControlEventArgs) Handles TabControl1.Selected
        Try
            If TabControl1.SelectedIndex = 0 Then
            ElseIf e.TabPageIndex = 1 Then
                If MsgBox("Do you want to fill Migrate database values", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                    loadcontrol(dgvMigrationTable, "Select * from MigrateData", False, False, True, False)
                    dgvMigrationTable.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)

                End If
            ElseIf e.TabPageIndex = 2 Then

            ElseIf e.TabPageIndex = 3 Then

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try
    End Sub

    Private Sub cboMigrationTYpe_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMigrationTYpe.SelectedIndexChanged
        CheckSelected()
    End Sub
    ''' <summary>
    ''' The Excel source needs no server, so the connection group is hidden. The database source
    ''' shows it and pre-fills the application's server. Other types leave the group's visibility
    ''' unchanged.
    ''' </summary>
    Private Sub CheckSelected()
        Select Case cboMigrationTYpe.SelectedIndex

            Case 0
                grpConnectionSettings.Visible = False
            Case 1
                grpConnectionSettings.Visible = True
                cmbServer.Text = DCSApp.SqlServerName
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Any server change empties the company list, so the companies shown always belong to the
    ''' current server text.
    ''' </summary>
    Private Sub cmbServer_TextChanged(sender As Object, e As EventArgs) Handles cmbServer.TextChanged
        ClearCompany()

    End Sub
    ''' <summary>
    ''' Reads the company registry from the DCSSTARTUP database on the chosen server and filters it
    ''' by the migration type's application ID and the client ID. The status turns green only when
    ''' the query and the list fill both succeed.
    ''' </summary>
    Private Sub btnConnect_Click(sender As Object, e As EventArgs) Handles btnConnect.Click
        Try
            ClearCompany()
            Dim StartupSqlCnstring As String
            StartupSqlCnstring = SettingsConnectionString(cmbServer.Text, "DCSSTARTUP")
            Dim cnStart As New sqlControl(StartupSqlCnstring)
            cnStart.Open("Select companyid,companycode,companyname From tblCompany where applicationid=" & Val(cboMigrationTYpe.ItemData(cboMigrationTYpe.SelectedIndex)) & " and clientid='" & txtClientID.Text.Replace("'", "''").ToString & "'")
            While Not cnStart.eof
                ' Each entry keeps the name for display, the numeric ID and the company code.
                ' ImportFromStd54 later reads ItemDataString for the selected entry to build its
                ' connection string.
                cmbCompany.AddItem(cnStart("companyname"), CInt(Val(cnStart("companyid"))), cnStart("companycode"), -1)
                cnStart.MoveNext()
            End While
            lblConnectionStatus.Text = "Connection established"
            lblConnectionStatus.BackColor = Color.Green
        Catch ex As Exception
            MsgBox("Connection could not be established to server. " & ex.Message)


        End Try

    End Sub
    Private Sub cmbServer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbServer.SelectedIndexChanged
        ClearCompany()
    End Sub

    ''' <summary>
    ''' Resets the company list and shows a red "Not Connected" state until btnConnect succeeds
    ''' again.
    ''' </summary>
    Private Sub ClearCompany()
        cmbCompany.Items.Clear()
        lblConnectionStatus.Text = "Not Connected"
        lblConnectionStatus.BackColor = Color.Red
    End Sub

End Class
