' Reads the first worksheet of a workbook and writes each row into a SQL table, updating the row
' whose key matches and inserting when none does. The Query text supplies the table and field
' names, and the DataTable it returns supplies the column types. Worksheet column n maps to the
' nth selected field, and row 1 is skipped as the header. Each row is logged as inserted, updated
' or failed, and a failed row does not stop the rest.
Partial Public Class frmDataMigration
    Inherits Form

    Private Async Function ImportFromExcel(ByVal strpath As String, ByVal tableName As String, ByVal Query As String, ByVal protectedColNames As String, ByVal PKColNames As String, ByVal PkUpdateField As String) As Task

        Dim app As Object = Nothing
        Dim wb As Object = Nothing
        Try

            ' An empty query returns before Excel starts; the Finally block then has nothing to
            ' close.
            If Query.Trim = "" Then Exit Function

            app = CreateObject("Excel.Application")
            app.Visible = True
            Dim strinsert As String
            Dim ws As Object

            Dim dt As DataTable

            Dim cnt As Long

            Dim con As New sqlControl

            con.Open(Query)
            dt = con.sqlDT
            cnt = 0
            wb = app.Workbooks.Open(strpath)
            ws = wb.Worksheets(1)
            strinsert = ""

            Dim tablestr As String
            Dim fieldstr As String
            Dim updateStr As String
            Dim ColTypes() As String


            ' The table is the text between "FROM" and "ORDER", and the fields follow the six
            ' characters of "SELECT". Both searches are case-sensitive, so Query needs a
            ' capitalised FROM and an ORDER clause.
            tablestr = Query.Substring(Query.IndexOf("FROM") + 4, Query.IndexOf("ORDER") - Query.IndexOf("FROM") - 4)
            fieldstr = Query.Substring(6, Query.IndexOf("FROM") - 6)
            strinsert = "Insert into  " + tablestr + fieldstr + " vALUES (<> )"
            updateStr = ""

            Dim colTypeArray() As String
            ' The leading comma leaves index 0 empty, so field names line up with Excel's 1-based
            ' column numbers. colTypeArray then has each entry replaced by its column's type name.
            ColTypes = Split("," + fieldstr, ",")
            colTypeArray = Split("," + fieldstr, ",")
            Dim compColName As String = ""
            Dim l As Integer = 1
            Dim updatePK As Integer = 0

            For Each cl As DataColumn In dt.Columns
                colTypeArray(l) = cl.DataType.ToString
                ' A decimal column named in PKColNames is left out of the insert column list; the
                ' value loop skips the same column, so names and values stay in step.
                If Not (cl.DataType.ToString.ToUpper = "SYSTEM.DECIMAL" AndAlso PKColNames.ToUpper.Trim = ColTypes(l).ToUpper.Trim) Then compColName += cl.ColumnName + ","

                ' This position, matched without regard to case, is also the worksheet column read
                ' for each row's key.
                If PkUpdateField.ToUpper = cl.ColumnName.ToUpper Then updatePK = l

                l = l + 1
            Next

            compColName = compColName.Substring(0, Len(compColName) - 1)


            Dim uField As String = ""
            Dim iFieldVal As String = ""
            Dim stradd As String = ""
            Dim strupdate As String = ""
            Dim updatePkValue As String = ""

            ' Rows.Count is the sheet's full row count, so rows with an empty key cell are skipped
            ' rather than ending the loop.
            For i = 2 To ws.Rows.Count
                Dim Dcell As Object = ws.Cells(i, updatePK)
                If Dcell.value Is Nothing Then Continue For
                For n As Long = 1 To UBound(ColTypes)
                    ' The filler space lets the ToString calls below work, and Val turns it into
                    ' 0.
                    If ws.Cells(i, n).value Is Nothing Then
                        ws.Cells(i, n).value = " "
                    End If

                    If updatePK = n Then
                        updatePkValue = ws.Cells(i, n).value.ToString.Replace("'", "''")
                    End If

                    If (UCase(colTypeArray(n)) = "SYSTEM.STRING" Or UCase(colTypeArray(n)) = "SYSTEM.DATETIME") Then

                        ' Only the first column has all spaces removed, so "AB 12" is stored as
                        ' 'AB12' and a blank cell as ''.
                        If n = 1 Then
                            uField = uField + ColTypes(n) + "='" + Replace(ws.Cells(i, n).value.ToString, " ", "").Replace("'", "''") + "',"
                            iFieldVal = iFieldVal.ToString + "'" + Replace(ws.Cells(i, n).value.ToString, " ", "").Replace("'", "''") + "',"
                        Else
                            uField = uField + ColTypes(n) + "='" + ws.Cells(i, n).value.ToString.Replace("'", "''") + "',"
                            iFieldVal = iFieldVal.ToString + "'" + ws.Cells(i, n).value.ToString.Replace("'", "''") + "',"

                        End If

                    ElseIf UCase(colTypeArray(n)) = "SYSTEM.DECIMAL" Then

                        If PKColNames.ToUpper.Trim <> ColTypes(n).ToUpper.Trim Then

                            ' With the template query in btnExceltemplate_Click, positions 6, 16
                            ' and 17 are BlnExpiry, RateInclusive and RateInclusivePurchase, which
                            ' ExportToExcel writes as Yes or No.
                            If n = 6 Or n = 16 Or n = 17 Then 'for boolean fields
                                uField = uField & ColTypes(n) & "=" & IIf(ws.Cells(i, n).value = "Yes", 1, 0) & ","

                                iFieldVal = iFieldVal & IIf(ws.Cells(i, n).value = "Yes", 1, 0) & ","
                            Else

                                uField = uField & ColTypes(n) & "=" & Val(ws.Cells(i, n).value) & ","
                                iFieldVal = iFieldVal & Val(ws.Cells(i, n).value) & ","
                            End If
                        End If
                    ElseIf UCase(colTypeArray(n)) = "SYSTEM.BOOLEAN" Then
                        ' "FALSE" in any case, or a blank cell, gives 0; any other text gives 1.
                        uField = uField & ColTypes(n) & "=" & Val(IIf(UCase(ws.Cells(i, n).value) = "FALSE" OrElse ws.Cells(i, n).value.ToString.Trim = "", 0, 1)) & ","
                        iFieldVal = iFieldVal & Val(IIf(ws.Cells(i, n).value.ToString.ToUpper = "FALSE" OrElse ws.Cells(i, n).value.ToString.Trim = "", 0, 1)) & ","
                    Else
                        uField = uField & ColTypes(n) & "=" & Val(ws.Cells(i, n).value.ToString) & ","
                        iFieldVal = iFieldVal.ToString & Val(ws.Cells(i, n).value.ToString) & ","
                    End If

                Next

                iFieldVal = iFieldVal.Substring(0, Len(iFieldVal) - 1)
                uField = uField.Substring(0, Len(uField) - 1)

                Try
                    stradd = "Insert into " + tablestr + " (" + compColName + ") values (" + Replace(iFieldVal, """", "") + ")"
                    strupdate = "update  " + tablestr + " set " + uField + " where " + PkUpdateField + "='" + updatePkValue + "'"
                    ' The update runs first; a RecordCount of 0 afterwards sends the row to the
                    ' insert, and any other count logs it as updated.
                    con.Execute(strupdate)

                    If con.RecordCount = 0 Then
                        con.Execute(stradd)
                        Await AddLog("Inserted new item from " & i & "-th row with details : " & Replace(iFieldVal, """", ""), False)
                    Else
                        Await AddLog("updated item from " & i & "-th row with details : " & Replace(iFieldVal, """", ""), False)
                    End If


                Catch ex As Exception
                    AddLog("Insert / Update failed for item from " & i & "-th row with details : " & Replace(iFieldVal, """", "") & " : " & ex.Message, True)
                End Try
                ' The single double-quote character is stripped by the Replace calls on the insert
                ' and log text, so the next row's value list reads as if it started empty.
                iFieldVal = """"
                uField = ""

            Next

        Catch ex As Exception
            AddLog("Import failed : " & ex.Message, True)
        Finally
            ' Closing with False discards the spaces written into blank cells, and Quit ends the
            ' Excel instance started above.
            If wb IsNot Nothing Then wb.Close(False)
            If app IsNot Nothing Then app.Quit()
        End Try

        Exit Function


    End Function
End Class
