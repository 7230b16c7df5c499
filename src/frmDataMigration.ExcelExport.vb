Imports System.Data.SqlClient
Imports System.IO
Imports ZensaNo.clsImportFromExcel
Partial Public Class frmDataMigration
    Inherits Form

    ''' <summary>
    ''' By this function passing tablename and where clause you can migrate data in excel.
    ''' For linked file you can pass relevant column name in FKColNames separated by comma only
    ''' </summary>
    ''' <param name="tableName">Table name of the sql db</param>
    ''' <param name="Query">Select Query to fetch data from db</param>
    ''' <param name="protectedColNames">Column name names separated by comma</param>
    ''' <param name="FKColNames">Fk column name are set with comma separated</param>
    Private Async Function ExportToExcel(ByVal tableName As String, ByVal Query As String,
                                         ByVal protectedColNames As String, FKColNames As String,
                                         ByVal HideCols As String) As Task
        Try
            ' An empty query leaves without logging or showing anything.
            If Query = "" Then Exit Try
            Await AddMigrateDataColumns()
            Dim sql As New sqlControl
            sql.Open(Query)
            Dim dt As DataTable = sql.sqlDT
            ' The name is the table name plus the short time with colons removed, so two exports
            ' of one table in the same minute get the same name and trigger the replace prompt.
            Dim FilePath As String = frmBackupManager.LocalPath("C:\GalbeDor\") & tableName & Replace(TimeOfDay.ToShortTimeString, ":", "") & ".xlsx"
            If File.Exists(FilePath) Then
                ' No is the default button, so pressing Enter keeps the existing file.
                Dim opt As DialogResult =
                    MessageBox.Show("Do you want to replace from the existing file?",
                                    "Export to Excel",
                                    MessageBoxButtons.YesNo,
                                    MessageBoxIcon.Question,
                                    MessageBoxDefaultButton.Button2)
                If opt = DialogResult.Yes Then
                    File.Delete(FilePath)
                    Await AddLog("Deleted existing excel file. " & FilePath, False)
                Else
                    Await AddLog("File already exists. " & FilePath, False)
                    Exit Try
                End If

            End If

            Dim oExcel As Object
            Dim oBook As Object
            Dim oSheet As Object
            'Start a new workbook 
            oExcel = CreateObject("Excel.Application")
            oExcel.Visible = True
            oBook = oExcel.Workbooks.Add

            oSheet = oBook.ActiveSheet
            Dim cell As DataColumn
            Dim celln, RowIndex As Integer
            ' The header goes on row 6. RowIndex is incremented and then written at RowIndex + 1,
            ' so the first data row is 7.
            RowIndex = 5
            celln = 0
            For Each cell In dt.Columns
                celln = celln + 1
                oSheet.Cells(6, celln) = cell.ColumnName
            Next

            Dim row As DataRow
            For Each row In dt.Rows
                'increment RowIndex 
                RowIndex = RowIndex + 1
                celln = 0
                For Each cell In dt.Columns
                    celln = celln + 1
                    If cell.ColumnName = "BlnExpiry" Or cell.ColumnName = "RateInclusive" Or cell.ColumnName = "RateInclusivePurchase" Then
                        ' Only a value equal to 1 shows as "Yes"; any other value shows as "No".
                        oSheet.Cells((RowIndex + 1), celln) = IIf(Not IsDBNull(row(cell.ColumnName)) AndAlso row(cell.ColumnName) = 1, "Yes", "No")
                    Else
                        oSheet.Cells((RowIndex + 1), celln) = row(cell.ColumnName)
                    End If
                    ' The comma-separated list is split and each name compared whole, so only
                    ' listed columns are coloured.
                    If Array.Exists(protectedColNames.Split(","c), Function(n) n.Trim() = cell.ColumnName) Then oSheet.Cells((RowIndex + 1), celln).Interior.Color = Color.IndianRed
                    ' This runs after the protected colour, so a column in both lists ends up
                    ' green.
                    If Array.Exists(FKColNames.Split(","c), Function(n) n.Trim() = cell.ColumnName) Then oSheet.Cells((RowIndex + 1), celln).Interior.Color = Color.DarkSeaGreen
                Next
            Next

            oSheet.Columns().AutoFit()
            Directory.CreateDirectory(frmBackupManager.LocalPath("C:\GalbeDor"))
            oBook.SaveAs(FilePath)

            Await AddLog("Excel migration completed. File : " & FilePath, False)
        Catch ex As Exception
            ' Visual Basic does not allow Await inside Catch, so this log call is not awaited.
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message,
                            My.Settings.MainProductName,
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Warning)
        End Try
    End Function


End Class
