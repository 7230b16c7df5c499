''' <summary>
''' Lists sales or purchase invoices in a date range, lets the user tick rows, and exports the
''' ticked rows as a JSON array of clstransactionStockJournal objects to a timestamped .exim file;
''' it also imports such a file by passing each entry to LoadForm. rsSource holds the query result
''' that serves as the grid's data source and that the select-all checkbox edits, so Refresh must
''' run before selecting or exporting. The export reads the IDs by grid column position, and those
''' positions come from the query's column order plus a Select column inserted at position 0. The
''' import reads the file named in txtJSONFileName, normally filled by Search through OpenSaveFile,
''' and appends each entry's outcome to txtLog.
''' </summary>
Public Class frmTransactionTransformation

    Private Settings As New List(Of mdlTransactionTransformation.clsSettings)
    Private DestCompany As String

    ''' <summary>
    ''' Shared by Refresh and the select-all handler; its sqlDT is what the grid shows and edits.
    ''' </summary>
    Private rsSource As New sqlControl

    Private Sub lstcompany_SelectedIndexChanged(sender As Object, e As EventArgs)


    End Sub
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        Try


            dgvTransactions.Columns.Clear()
            ' When the selected item's data evaluates to 1, sales are queried; any other value,
            ' including text that Val turns into 0, queries purchases.
            If Val(cboVchtype.ItemDataString(cboVchtype.SelectedIndex)) = 1 Then
                ' Both dates are sent as dd-MMM-yyyy text and Between includes both ends; rows
                ' come back ordered by InvID.
                rsSource.Open("Select InvID,v.VchtypeID,ParentID,InvNo,InvDate,v.Vchtype,BillAmt From tblSales as s, tblvchtype as v Where v.vchtypeid=s.vchtypeid and InvDate Between '" & Format(dtpFrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpTo.Value, "dd-MMM-yyyy") & "' order by invid")
            Else
                rsSource.Open("Select InvID,v.VchtypeID,ParentID,InvNo,InvDate,v.Vchtype,BillAmt From tblPurchase as s, tblvchtype as v Where v.vchtypeid=s.vchtypeid and InvDate Between '" & Format(dtpFrom.Value, "dd-MMM-yyyy") & "' and '" & Format(dtpTo.Value, "dd-MMM-yyyy") & "' order by invid")
            End If

            ' The checkbox column is added to the loaded table and moved to ordinal 0, giving grid
            ' positions Select=0, InvID=1, VchtypeID=2, ParentID=3, InvNo=4, InvDate=5, Vchtype=6,
            ' BillAmt=7.
            Dim colSelect As New DataColumn("Select", Type.GetType("System.Boolean"))
            rsSource.sqlDT.Columns.Add(colSelect)
            colSelect.SetOrdinal(0)

            dgvTransactions.DataSource = rsSource.sqlDT
            dgvTransactions.Refresh()
            ' The three ID columns are hidden but still read by position during export.
            dgvTransactions.Columns(1).Visible = False
            dgvTransactions.Columns(2).Visible = False
            dgvTransactions.Columns(3).Visible = False


            ' Columns 4 to 7 are made read-only, which leaves the Select checkbox as the only
            ' editable column.
            dgvTransactions.Columns(4).ReadOnly = True
            dgvTransactions.Columns(5).ReadOnly = True
            dgvTransactions.Columns(6).ReadOnly = True
            dgvTransactions.Columns(7).ReadOnly = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


    Private Sub btnSyncAll_Click(sender As Object, e As EventArgs) Handles btnSyncAll.Click
        Try
            Dim strDirectory As String
            strDirectory = Application.StartupPath & "\ExportImport"
            If Not IO.Directory.Exists(strDirectory) Then
                IO.Directory.CreateDirectory(strDirectory)
            End If

            Dim jsonBuilder As New List(Of clstransactionStockJournal)
            Dim jsonConverted As String
            ' A row is exported only when its Select cell holds True; cells still Nothing or
            ' DBNull, because they were never ticked, are skipped.
            For irow As Integer = 0 To dgvTransactions.RowCount - 1
                If dgvTransactions.Item(0, irow).Value IsNot Nothing Then
                    If Not IsDBNull(dgvTransactions.Item(0, irow).Value) Then
                        If dgvTransactions.Item(0, irow).Value = True Then
                            ' The constructor gets InvID, VchtypeID and ParentID from positions 1,
                            ' 2 and 3, each converted with Val.
                            Dim js As New clstransactionStockJournal(Val(dgvTransactions.Item(1, irow).Value), Val(dgvTransactions.Item(2, irow).Value), Val(dgvTransactions.Item(3, irow).Value))
                            jsonBuilder.Add(js)
                        End If

                    End If
                End If
            Next
            ' With nothing ticked, no file is written, yet "Done" is still shown.
            jsonConverted = ""
            If jsonBuilder.Count > 0 Then
                jsonConverted = Newtonsoft.Json.JsonConvert.SerializeObject(jsonBuilder)
            End If

            If jsonConverted <> "" Then
                Dim FileOP As New mdlMain.ClsFileOperation
                Dim strFileName As String
                ' The name is day, three-letter month, four-digit year, then HHmmss, so two
                ' exports within the same second produce the same name.
                strFileName = strDirectory & "\" & Now.ToString("ddMMMyyyy") & Now.ToString("HHmmss") & ".exim"
                ' This call passes False and the JSON text, whereas the import passes True and an
                ' empty string to get the file content back.
                FileOP.FileOperation(strFileName, False, jsonConverted, False)
            End If
            MsgBox("Done")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub btnImportAllTransactions_Click(sender As Object, e As EventArgs) Handles btnImportAllTransactions.Click
        Try
            Dim objFrm As New frmtransaction
            Application.DoEvents()
            Dim fileOP As New mdlMain.ClsFileOperation
            Dim strContent As String = ""

            strContent = fileOP.FileOperation(txtJSONFileName.Text, True, "", False)
            Dim JSON As String
            JSON = strContent

            ' If the content does not parse into a list, the loop below fails and the exception is
            ' shown by the Catch.
            Dim transactionStockJournals = Newtonsoft.Json.JsonConvert.DeserializeObject(Of List(Of clstransactionStockJournal))(JSON)
            Dim lngVchtypeID As Long = 0
            Dim lngMainType As Long = 0
            Dim VchType As String = ""
            ' Entries are processed in file order. An error reported through strErr is logged and
            ' the loop moves on, but an exception stops the remaining entries.
            For Each rowIndex In transactionStockJournals
                lngVchtypeID = Val(rowIndex.VchTypeID)
                VchType = UCase(rowIndex.VchType)
                ' The main type is the ParentID of the entry's voucher type, looked up in
                ' tblvchtype for each entry.
                lngMainType = Val(mdlMain.GetTableValue("tblvchtype", "ParentID", "Where VchTypeID=" & lngVchtypeID).ToString)
                Application.DoEvents()
                Dim strErr As String = ""
                ' The whole deserialized entry is handed over, and strErr is read back afterwards;
                ' a non-empty value is logged as an error for this entry.
                LoadForm(rowIndex.VchType, False, 0, False, rowIndex.VchTypeID, lngMainType, False, False, Nothing, False, rowIndex, strErr)
                If strErr <> "" Then 'Error found
                    txtLog.Text = txtLog.Text & "=============Error=======================" & vbCrLf
                    txtLog.Text = txtLog.Text & strErr & vbCrLf
                    txtLog.Text = txtLog.Text & "=============Error Line Ends=============" & vbCrLf
                Else
                    txtLog.Text = txtLog.Text & "=========================================" & vbCrLf
                    txtLog.Text = txtLog.Text & "Successfully Imported " & rowIndex.VchType & " InvNo : " & rowIndex.InvNo & vbCrLf
                    txtLog.Text = txtLog.Text & "=========================================" & vbCrLf
                End If

            Next

            MsgBox("Done")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' With blnOpenDialog False, the result is only a generated .back file name without a folder.
    ''' With True, it is the full path picked in an open dialog that starts in FilePath or the
    ''' ExportImport folder.
    ''' </summary>
    Friend Function OpenSaveFile(ByVal FilePath As String, ByVal blnOpenDialog As Boolean) As String
        Try
            ' A blank export path defaults to the ExportImport folder under the application
            ' folder.
            If txtExportPath.Text = "" Then
                txtExportPath.Text = Application.StartupPath & "\ExportImport"
            End If
            If Not IO.Directory.Exists(txtExportPath.Text) Then
                IO.Directory.CreateDirectory(Application.StartupPath & "\ExportImport")
            End If
            Dim FileName As String = ""
            If FilePath = "" Then
                FilePath = Application.StartupPath & "\ExportImport"
            End If
            If blnOpenDialog = False Then
                FileName = Now.ToString("ddMMMyyyy") & Now.ToString("HHmmss") & ".back"
            Else
                Dim OpenFileDialog1 As New OpenFileDialog
                OpenFileDialog1.InitialDirectory = FilePath
                If FilePath <> "" Then
                    OpenFileDialog1.InitialDirectory = FilePath
                Else
                    OpenFileDialog1.InitialDirectory = Application.StartupPath & "\ExportImport"
                End If

                OpenFileDialog1.CheckPathExists = True
                OpenFileDialog1.AddExtension = True
                OpenFileDialog1.SupportMultiDottedExtensions = False
                OpenFileDialog1.ValidateNames = True
                OpenFileDialog1.Title = "Export/Import Transactions"
                If FileName = "" Then
                    OpenFileDialog1.FileName = Now.ToString("ddMMMyyyy") & Now.ToString("HHmmss") & ".exim"
                Else
                    OpenFileDialog1.FileName = FileName
                End If
                ' Only .exim files are listed, which matches the extension the export writes.
                OpenFileDialog1.Filter = "Export File|*.exim"
                OpenFileDialog1.ShowDialog()
                FilePath = IO.Path.GetDirectoryName(OpenFileDialog1.FileName)
                FileName = OpenFileDialog1.FileName
            End If

            ' If the dialog is cancelled, FileName keeps the suggested bare name, GetDirectoryName
            ' of that returns an empty string, and this line turns the result into "" so no file
            ' is used.
            If FilePath = "" Then FileName = ""
            OpenSaveFile = FileName
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
            OpenSaveFile = ""
        End Try
    End Function
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Try
            ' Fills the import file box that the import handler reads.
            txtJSONFileName.Text = OpenSaveFile("", True)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnSelectExportFolder.Click
        txtExportPath.Text = Application.StartupPath & "\ExportImport"
    End Sub

    Private Sub chkSelectAll_Click(sender As Object, e As EventArgs) Handles chkSelectAll.Click
        Try
            ' Sets Select on every loaded row to the checkbox state; AcceptChanges then commits
            ' the edits in the table. Before any Refresh, the resulting exception is silently
            ' ignored.
            For intR As Integer = 0 To rsSource.sqlDT.Rows.Count - 1
                rsSource.sqlDT.Rows(intR).Item("Select") = chkSelectAll.Checked
            Next
            rsSource.sqlDT.AcceptChanges()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmTransactionTransformation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Lists voucher types whose parent is 1 or 2, ordered by parent and then name. A child
            ' whose name differs from its parent's gets a "  >  " prefix, so it shows indented
            ' under its parent. Load errors are ignored.
            loadcontrol(cboVchtype, "SELECT    tblVchType.VchTypeID,  CASE WHEN tblVchType.VchType = tblVchType_1.VchType THEN '' ELSE '  >  ' END + tblVchType.VchType AS VoucherType, tblVchType.ParentID FROM  tblVchType INNER JOIN  tblVchType AS tblVchType_1 ON tblVchType.ParentID = tblVchType_1.VchTypeID and tblVchType.parentid in (1,2) ORDER BY tblVchType.ParentID,tblVchType.Vchtype", False, False, False, False)
        Catch ex As Exception

        End Try


    End Sub
End Class
