''' <summary>
''' Lets the user enter a conversion rate per currency for one date in a grid and stores each row in
''' tblCurrencyDetail. The load handler fills the Currency combo column from tblCurrency, then calls
''' Loadwindow in new-entry mode. Loadwindow either clears the form or, in edit mode, refills the
''' grid from the rows matching a detail ID and sets MblnEditMode. btnSave_Click, also reached by
''' F5, reads that flag to choose between plain inserts and delete-then-reinsert, then calls
''' Loadwindow to return to new entry. The grid handlers keep columns 1 and 2 as reciprocals, move
''' the current cell and append a blank row when the last row is reached.
''' </summary>
Public Class FrmCurrencyExchage
    ''' <summary>
    ''' Set only by Loadwindow; at save time it decides whether rows are new inserts or replace the
    ''' detail IDs kept in the column-1 Tags.
    ''' </summary>
    Dim MblnEditMode As Boolean
    Dim cn As New sqlControl
    Dim rs As New sqlControl
    Private Sub CmdClose_Click(sender As Object, e As EventArgs)
        Call Me.Close()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try

            If dgvExchange.RowCount = 0 Then
                MessageBox.Show("Enter Currency to Convert")
                DtpDate.Focus()
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor

            Dim strSQL As String
            Dim lngID As Integer
            Dim lngCurrencyID As Integer

            If MblnEditMode = False Then
                ' The loop ends at RowCount - 2, so the last grid row is not saved; this is the
                ' blank row the other methods keep at the bottom. With 4 rows, indices 0 to 2 are
                ' written.
                For i As Integer = 0 To dgvExchange.RowCount - 2
                    ' The currency name from column 0 is matched against tblCurrency.FormalName,
                    ' with each ' doubled to '' so a quote inside the name stays inside the SQL
                    ' literal.
                    lngCurrencyID = GetTableValue("tblCurrency", "CurrencyID", "where FormalName ='" & Replace(dgvExchange(0, i).Value & "", "'", "''") & "'")
                    ' GetMaxID is called for each row inside the loop, after the previous row's
                    ' insert has run.
                    lngID = GetMaxID("tblCurrencyDetail", "CurrencyDetailID", "")
                    ' The conversion is read with the current culture and written with the invariant culture so the SQL always
                    ' carries a dot decimal separator, e.g. "82,5" typed on a comma setting is
                    ' stored as 82.5.
                    strSQL = "Insert into tblCurrencyDetail (CurrencyDetailID,CurrencyID,VchDate,Conversion,UserID,SystemName,LastUpdateDate,LastUpdateTime) values(" & lngID & "," & lngCurrencyID & ",'" & DtpDate.Value & "'," & ToRate(dgvExchange.Rows(i).Cells(1).Value).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & DCSApp.strUserID & " , '" & DCSApp.StrComputerName & "' , '" & Format(Now, "dd/MMM/yyyy") & "','" & Format(Now, "HH:mm:ss") & "')"
                    cn.Execute(strSQL)
                Next
            Else
                For i As Integer = 0 To dgvExchange.RowCount - 2
                    ' Edit mode first deletes every listed row by the detail ID in column 1's Tag.
                    ' Rows added during editing have an empty Tag, so Val gives 0 for them.
                    strSQL = "Delete from tblCurrencyDetail where currencyDetailID =" & Val(dgvExchange(1, i).Tag)
                    cn.Execute(strSQL)
                Next

                For i As Integer = 0 To dgvExchange.RowCount - 2
                    ' A row with no stored ID, where Val of the Tag is 0, gets a new ID written
                    ' back into its Tag, so the insert below uses it. Existing rows keep their old
                    ' ID.
                    If Val(dgvExchange(1, i).Tag) = 0 Then dgvExchange(1, i).Tag = GetMaxID("tblCurrencyDetail", "CurrencyDetailID", "")
                    lngCurrencyID = GetTableValue("tblCurrency", "CurrencyID", "where FormalName ='" & Replace(dgvExchange(0, i).Value & "", "'", "''") & "'")
                    strSQL = "Insert into tblCurrencyDetail (CurrencyDetailID,CurrencyID,VchDate,Conversion,UserID,SystemName,LastUpdateDate,LastUpdateTime) values(" & Val(dgvExchange(1, i).Tag) & "," & lngCurrencyID & ",'" & DtpDate.Value & "'," & ToRate(dgvExchange.Rows(i).Cells(1).Value).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & DCSApp.strUserID & " , '" & DCSApp.StrComputerName & "' , '" & Format(Now, "dd/MMM/yyyy") & "','" & Format(Now, "HH:mm:ss") & "')"
                    cn.Execute(strSQL)
                Next
            End If

            ' A local variable is needed because Loadwindow takes its flag ByRef. Passing False
            ' returns the form to new-entry mode after a save.
            Dim blnedit As Boolean = False
            Call Loadwindow(blnedit)

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' With False it only clears the form. With True it loads every tblCurrencyDetail row whose
    ''' CurrencyDetailID equals RefId. If nothing matches, the form is left unchanged.
    ''' </summary>
    Sub Loadwindow(ByRef blnEditMode As Boolean, Optional ByVal RefId As Integer = 0)
        MblnEditMode = blnEditMode
        Try
            If MblnEditMode Then
                rs.Open("select * from tblCurrencyDetail where CurrencyDetailID =" & RefId)
                If Not rs.eof Then
                    ' The date comes from the first record only.
                    DtpDate.Value = rs.fields("VchDate")
                    With dgvExchange
                        .Rows.Clear()
                        ' One row is added before the loop and another after each record, so the
                        ' grid ends with a blank row; two records give three rows.
                        .Rows.Add()
                        Do While Not rs.eof
                            .Item(1, .RowCount - 1).Tag = rs.fields("CurrencyDetailID")
                            .Item(1, .RowCount - 1).Value = rs("Conversion")

                            ' Column 2 holds the inverse rate. For example, 80 gives 1/80 =
                            ' 0.0125, which "#.#####" shows as ".0125". A zero or negative rate
                            ' shows 0 instead of dividing.
                            If dgvExchange.Item(1, .RowCount - 1).Value > 0 Then
                                dgvExchange(2, .RowCount - 1).Value = Format(1 / dgvExchange.Item(1, .RowCount - 1).Value, "#.#####")
                            Else
                                dgvExchange(2, .RowCount - 1).Value = 0
                            End If

                            .Item(0, .RowCount - 1).Value = GetTableValue("tblCurrency", "FormalName", "Where  CurrencyID =" & rs("CurrencyID"))
                            .Rows.Add()
                            Call rs.MoveNext()
                        Loop
                    End With
                    DtpDate.Focus()
                End If
            Else
                ClearControl()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Parses with the current culture. Nothing, an empty string or unparsable text yields 0 rather
    ''' than throwing, which the callers rely on for their &gt; 0 checks.
    ''' </summary>
    Private Function ToRate(ByVal v As Object) As Double
        Dim d As Double
        Double.TryParse(v & "", d)
        Return d
    End Function

    Private Sub ClearControl()
        Try
            DtpDate.Tag = 0
            DtpDate.Value = Format(Now, "dd-MMM-yyyy")
            dgvExchange.Rows.Clear()
            ' A blank row is added only when clearing left the grid with no rows.
            If dgvExchange.Rows.Count = 0 Then Call AddRow()
            ' A last row whose column-1 Tag holds a stored ID gets a blank row added after it.
            If Val(dgvExchange.Item(1, dgvExchange.RowCount - 1).Tag) <> 0 Then Call AddRow()
            DtpDate.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub FrmCurrencyExchage_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F5 anywhere on the form runs the same save as the button.
        If e.KeyCode = Keys.F5 Then btnSave_Click(Me, e)
    End Sub

    Private Sub frmCurrencyExchange_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim mlang As New mylanguage
        Try
            mlang.SetLanguageinForm(Me)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Try
            Dim dgvCombo As New DataGridViewComboBoxColumn
            dgvCombo = dgvExchange.Columns("Currency")
            Dim rs As New sqlControl
            rs.Open("Select CurrencyId , FormalName from tblCurrency")

            If Not rs.eof Then
                dgvCombo.Items.Clear()
                Do While Not rs.eof
                    ' Each FormalName becomes a combo item, which is the same text that save later
                    ' matches back to a CurrencyID.
                    dgvCombo.Items.AddRange(rs.fields("FormalName"))
                    rs.MoveNext()
                Loop
            End If
            Dim blnedit As Boolean = False
            Call Loadwindow(blnedit)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub AddRow()
        ' Any error while building or adding the row is skipped silently.
        On Error Resume Next
        Dim dg As DataGridViewRow
        Dim i As Integer

        dg = New DataGridViewRow
        dg.CreateCells(dgvExchange)

        For i = 0 To dg.Cells.Count - 1
            ' Empty Tags make Val return 0, which marks the row as not yet stored for the
            ' edit-mode save.
            dg.Cells(i).Value = ""
            dg.Cells(i).Tag = ""
        Next
        dgvExchange.Rows.Add(dg)
    End Sub

    Private Sub dgvExchange_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvExchange.CellEndEdit
        Try
            Dim c As Integer
            Dim r As Integer

            c = dgvExchange.CurrentCell.ColumnIndex
            r = dgvExchange.CurrentCell.RowIndex

            ' After the last column, the cursor goes to column 0 of the next row. Otherwise it
            ' moves one column right in the same row, with an Up key sent first when a lower row
            ' exists, to offset the downward move Enter makes on commit.
            If c = dgvExchange.Columns.Count - 1 Then
                If r < dgvExchange.Rows.Count - 1 Then
                    dgvExchange.CurrentCell = dgvExchange(0, r + 1)
                End If
            Else
                If r < dgvExchange.Rows.Count - 1 Then SendKeys.Send("{up}")
                dgvExchange.CurrentCell = dgvExchange(c + 1, r)
            End If
            ' Reaching the last row always appends a fresh blank row, so there is a trailing row
            ' for save to skip.
            If dgvExchange.CurrentCell.RowIndex = dgvExchange.RowCount - 1 Then Call AddRow()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub dgvExchange_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgvExchange.KeyPress
        Try
            Dim c As Integer
            Dim r As Integer

            ' Only the Enter key is handled; every other key keeps the grid's default behaviour.
            If e.KeyChar <> Chr(13) Then Exit Sub

            c = dgvExchange.CurrentCell.ColumnIndex
            r = dgvExchange.CurrentCell.RowIndex

            If c = dgvExchange.Columns.Count - 1 Then
                If r < dgvExchange.Rows.Count Then
                    dgvExchange.CurrentCell = dgvExchange(0, r)
                End If
            Else
                dgvExchange.CurrentCell = dgvExchange(c + 1, r - 1)
            End If
            If dgvExchange.CurrentCell.RowIndex = dgvExchange.Rows.Count Then Call AddRow()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub dgvExchange_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles dgvExchange.CellLeave
        Try
            ' Columns 1 and 2 are kept reciprocal on leave. For example, leaving column 2 with
            ' 0.0125 writes 1/0.0125 = 80 into column 1, and a value that is not positive writes 0
            ' into the other column.
            Select Case e.ColumnIndex
                Case 1
                    dgvExchange.Columns(2).DefaultCellStyle.Format = "#.#####"
                    If ToRate(dgvExchange.Item(1, e.RowIndex).Value) > 0 Then
                        dgvExchange(2, e.RowIndex).Value = Format(1 / dgvExchange.Item(1, e.RowIndex).Value, "#.#####")
                    Else
                        dgvExchange(2, e.RowIndex).Value = 0
                    End If
                Case 2
                    dgvExchange.Columns(2).DefaultCellStyle.Format = "##.####"
                    If ToRate(dgvExchange.Item(2, e.RowIndex).Value) > 0 Then
                        dgvExchange(1, e.RowIndex).Value = Format(1 / dgvExchange.Item(2, e.RowIndex).Value, "#.#####")
                    Else
                        dgvExchange(1, e.RowIndex).Value = 0
                    End If
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub CmdClose_Click_1(sender As Object, e As EventArgs) Handles CmdClose.Click
        Dim response As Integer
        response = MessageBox.Show("You are in the middle of an entry.Are you sure to close?", My.Settings.MainProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' Only Yes closes the form; No leaves it open with the entry intact.
        If response = vbYes Then
            Me.Close()
        ElseIf response = vbNo Then
        End If
    End Sub
End Class
