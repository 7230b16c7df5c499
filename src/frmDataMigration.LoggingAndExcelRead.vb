' Shows migration progress in an on-screen log grid and an append-mode log file, flags problem
' rows, and loads a worksheet from an Excel file into a grid. MarkDuplicateRow and the import's
' error handler send their messages through AddLog with the error flag set. The file writer is
' form-level state, created on first use and then reused. AddLog swallows its own exceptions.
Imports Newtonsoft.Json
Imports System.Data.SqlClient
Imports System.IO
Imports System.Net.Http
Imports System.Net.Http.Headers

Partial Public Class frmDataMigration

	Private Async Function AddLog(ByVal strLog As String, Optional ByVal blnError As Boolean = False) As Task
		' The timestamp joins the application's date with the current clock time, not the system
		' date.
		Dim strCurDate As String = Format(mdlMain.DCSApp.AppDate, "dd-MMM-yyyy").ToString _
			& " " & Format(TimeOfDay, "HH:mm:ss").ToString
		Try
			If Me.dgvLog.ColumnCount < 2 Then
				Me.dgvLog.ColumnCount = 2
			End If
			dgvLog.RowHeadersVisible = False
			Me.dgvLog.Rows.Add(strCurDate, strLog)
			Me.dgvLog.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
			Me.dgvLog.FirstDisplayedScrollingRowIndex = dgvLog.RowCount - 1
			If blnError = True Then
				Me.dgvLog.Item(0, Me.dgvLog.Rows.Count - 2).Style.BackColor = Drawing.Color.Red
				Me.dgvLog.Item(1, Me.dgvLog.Rows.Count - 2).Style.BackColor = Drawing.Color.Red
			End If
			' File output happens only if the log file already exists, and the writer opens once
			' in append mode.
			If System.IO.File.Exists(LogFileName) Then
				If objStreamWriter Is Nothing Then
					objStreamWriter = New StreamWriter(LogFileName, True)
				End If
				If objStreamWriter IsNot Nothing Then
					If blnError = True Then
						Await objStreamWriter.WriteLineAsync("**********Error Line Starts***************")
						Await objStreamWriter.WriteLineAsync(strCurDate & "   " & strLog & Environment.NewLine)
						Await objStreamWriter.WriteLineAsync("**********Error Line Ends***************")
					Else
						Await objStreamWriter.WriteLineAsync(strCurDate & "   " & strLog & Environment.NewLine)
					End If
				End If
			End If
			' Past 100 rows, each call removes the row at index 1, so the first row stays.
			If dgvLog.Rows.Count > 100 Then
				dgvLog.Rows.RemoveAt(1)
			End If
		Catch ex As Exception
		End Try
	End Function


	Private Async Function MarkDuplicateRow(ByVal i As Integer, ByVal Message As String) As Task
		Try
			' The row's Tag keeps the reason with the row.
			dgvExcel.Rows(i).Tag = Message
			Await AddLog(Message, True)

			For j As Integer = 0 To dgvExcel.Columns.Count - 1
				dgvExcel.Item(j, i).Style.BackColor = System.Drawing.Color.Red
			Next
		Catch ex As Exception
			AddLog(ex.Message, True)
		End Try
	End Function

	Private Async Function ExcelMigration(ByVal StrPath As String) As Task
		Try
			' HDR=Yes treats the first row as column names, and IMEX=1 reads mixed-type columns as
			' text.
			Dim objOleDbConnection As OleDb.OleDbConnection = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & StrPath & ";Extended Properties=""Excel 8.0;HDR=Yes;IMEX=1""") 'add extension   
			Dim objOleDbDataAdapter As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter("select * from [Sheet1$]", objOleDbConnection)
			objOleDbDataAdapter.TableMappings.Add("Table", "Net-informations.com")
			Dim DtSet As DataSet = New DataSet
			' Fill opens and closes the connection itself when it starts closed.
			objOleDbDataAdapter.Fill(DtSet)
			dgvExcel.DataSource = DtSet.Tables(0)
			dgvExcel.Visible = True
			dgvExcel.Enabled = True
			MsgBox("Imported Items From Excel")
			objOleDbConnection.Close()
		Catch ex As Exception
			AddLog(ex.Message, True)
			MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
		End Try
	End Function

End Class
