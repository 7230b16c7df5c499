' Supports saving and deleting invoices. Two functions choose a table-group name from the parent
' voucher type and call same-named stored procedures that report an integer flag through an output
' parameter. Two others delete an invoice's item rows or account-detail rows one at a time, and
' item deletion runs a stock procedure per row while driving the shared frmProgress form. The file
' also has substring wrappers, a license expiry reader and a grid search highlighter. The
' SqlClient functions open a connection from settings, and the Using block closes it.
Imports System.Data.SqlClient

Partial Module mdlMain
    Public Function CheckIntegrityofInvAmount(ByVal Invid As Integer, ByVal VchTypeId As Integer, ByVal MParentVchTypeID As Long, ByVal checktype As String) As Integer
        'Function to check correctness of base transaction amount as transaction amount and the sum of amount in item and accounts table
        If checktype.ToUpper() = "NONE" Then
            CheckIntegrityofInvAmount = 1
            Exit Function
        End If
        Dim strtable As String = ""

        ' A parent id not listed leaves strtable empty, and that empty name is still sent as
        ' @TableName. For example, parent id 4 sends "Purchase".
        Select Case MParentVchTypeID
            Case 1, 3, 18
                strtable = "Sale"
            Case 2, 4
                strtable = "Purchase"
            Case 5, 6, 16, 17, 1005
                strtable = "Notes"
            Case 14, 15
                strtable = "Order"
        End Select


        Try

            Dim ConStr As String = My.Settings.ConnectionString

            Using sqlCon As SqlConnection = New SqlConnection(ConStr)
                sqlCon.Open()

                Dim sqlCmd As SqlCommand = New SqlCommand("CheckIntegrityofInvAmount", sqlCon)
                sqlCmd.CommandType = CommandType.StoredProcedure

                sqlCmd.Parameters.AddWithValue("@InvId", Invid)
                sqlCmd.Parameters.AddWithValue("@VchTypeId", VchTypeId)
                sqlCmd.Parameters.AddWithValue("@TableName", strtable)
                sqlCmd.Parameters.AddWithValue("@Checktype", checktype)

                Dim Para As SqlParameter = New SqlParameter
                Para.ParameterName = "@Correct"
                Para.SqlDbType = SqlDbType.Int
                Para.Size = 30
                Para.Direction = ParameterDirection.Output
                sqlCmd.Parameters.Add(Para)

                sqlCmd.ExecuteNonQuery()

                ' The output value can be read only after ExecuteNonQuery returns. If it comes
                ' back as DBNull, CInt throws, and the Catch below handles it.
                CheckIntegrityofInvAmount = CInt(sqlCmd.Parameters("@Correct").Value)
            End Using


        Catch exp As Exception

            ' After the message box, the function returns the Integer default of 0.
            MsgBox(exp.Message, MsgBoxStyle.Critical)

        End Try
    End Function
    ''' <summary>
    ''' Uses the same table mapping and output flag as CheckIntegrityofInvAmount, but it has no
    ''' checktype and no "NONE" shortcut.
    ''' </summary>
    Public Function CheckIntegrityonDelete(ByVal Invid As Integer, ByVal VchTypeId As Integer, ByVal MParentVchTypeID As Long) As Integer

        'Function to check correctness of base transaction amount as transaction amount and the sum of amount in item and accounts table

        Dim strtable As String = ""

        Select Case MParentVchTypeID
            Case 1, 3, 18
                strtable = "Sale"
            Case 2, 4
                strtable = "Purchase"
            Case 5, 6, 16, 17, 1005
                strtable = "Notes"
            Case 14, 15
                strtable = "Order"
        End Select

        Try

            Dim ConStr As String = My.Settings.ConnectionString

            Using sqlCon As SqlConnection = New SqlConnection(ConStr)
                sqlCon.Open()

                Dim sqlCmd As SqlCommand = New SqlCommand("CheckIntegrityonDelete", sqlCon)
                sqlCmd.CommandType = CommandType.StoredProcedure

                sqlCmd.Parameters.AddWithValue("@InvId", Invid)
                sqlCmd.Parameters.AddWithValue("@VchTypeId", VchTypeId)
                sqlCmd.Parameters.AddWithValue("@TableName", strtable)


                Dim Para As SqlParameter = New SqlParameter
                Para.ParameterName = "@Correct"
                Para.SqlDbType = SqlDbType.Int
                Para.Size = 30
                Para.Direction = ParameterDirection.Output
                sqlCmd.Parameters.Add(Para)

                sqlCmd.ExecuteNonQuery()

                CheckIntegrityonDelete = CInt(sqlCmd.Parameters("@Correct").Value)
            End Using


        Catch exp As Exception

            MsgBox(exp.Message, MsgBoxStyle.Critical)

        End Try
    End Function
    ''' <summary>
    ''' Returns True only when the RecordCount values that sbControl reports after each row's delete
    ''' add up to more than zero. An exception returns False.
    ''' </summary>
    Public Function DeleteTransItemTable(ByVal Strtable As String, ByVal intRefid As Long, ByVal ParentID As Integer, ByVal VchtypeID As Integer) As Boolean
        Try
            Dim saControl As New sqlControl, sbControl As New sqlControl, rscount As Integer = 0

            frmProgress.Show()
            frmProgress.changeprgValue(0)
            frmProgress.lblStatus.Text = "Deleting Items from Stock"

            ' Strtable and intRefid are joined into the SQL text, so Strtable must be an actual
            ' table name.
            saControl.Open("Select * from " & Strtable & " where Invid =" & intRefid)
            If saControl.RecordCount > 0 Then
                ' Setting the maximum to the row count makes one step per row fill the bar.
                frmProgress.prg.Maximum = Val(saControl.RecordCount)
                Do While Not saControl.eof
                    frmProgress.lblStatus.Text = "Re calculating stock and weighted average cost " & saControl.Item("Slno")
                    ' DoEvents lets the label and bar repaint while the loop runs on the UI
                    ' thread.
                    System.Windows.Forms.Application.DoEvents()
                    ' Sp_deleteitemstock runs for each row before that same row is deleted on the
                    ' next line, and it receives the item id, serial number, invoice id, parent id
                    ' and voucher type.
                    sbControl.Execute("exec Sp_deleteitemstock " & Val(saControl.Item("ItemID")) & "," & Val(saControl.Item("SlNo")) & ", " & Val(saControl.Item("invid")) & "," & Val(ParentID) & "," & Val(VchtypeID))
                    sbControl.Execute("Delete from " & Strtable & " where Invid = " & Val(intRefid) & " and ItemID= " & Val(saControl.Item("ItemID")) & " and slno = " & saControl.Item("Slno"))
                    frmProgress.changeprgValue(frmProgress.prg.Value + 1)
                    ' Example: three rows that each report 1 give rscount = 3, so the function
                    ' returns True.
                    rscount = rscount + Val(sbControl.RecordCount)
                    saControl.MoveNext()
                Loop
            End If

            frmProgress.Hide()

            ' A total of zero returns False even if rows were deleted.
            If rscount = 0 Then
                DeleteTransItemTable = False
                Exit Function
            Else
                frmProgress.lblStatus.Text = "Software has made " & rscount & " updations in stock average rates due to this deletion"
                System.Windows.Forms.Application.DoEvents()
                DeleteTransItemTable = True

            End If
        Catch exp As Exception
            DeleteTransItemTable = False
        End Try
    End Function

    ''' <summary>
    ''' Deletes each row for the invoice by invoice id, lid and Slno. FailedDeleteCount is never
    ''' changed, so both the success path and the Catch path return 0, and a failure shows up only
    ''' as the message box.
    ''' </summary>
    Public Function DeleteAccDetailTable(ByVal Strtable As String, ByVal intRefid As Long) As Long
        Dim FailedDeleteCount As Long = 0

        Try
            Dim saControl As New sqlControl, sbControl As New sqlControl

            saControl.Open("Select * from " & Strtable & " where Invid =" & intRefid)
            If saControl.RecordCount > 0 Then
                Do While Not saControl.eof
                    sbControl.Execute("Delete from " & Strtable & " where Invid = " & intRefid & " and lid = " & saControl.Item("lID") & " and slno = " & saControl.Item("Slno"))
                    saControl.MoveNext()
                Loop
            End If
            Return 0

        Catch exp As Exception
            ' Resets the main window cursor before reporting the error.
            frmMDIParent.Cursor = Cursors.Default
            MsgBox(exp.Message, MsgBoxStyle.Exclamation)
        End Try
        Return FailedDeleteCount
    End Function

    ''' <summary>
    ''' VB Left returns the whole string when Length is longer than it, and it throws when Length is
    ''' negative. Example: myleft("ABCDE", 2) gives "AB".
    ''' </summary>
    Public Function myleft(ByVal Str As String, ByVal Length As Integer) As String
        myleft = Left(Str, Length)
        Exit Function
    End Function

    ''' <summary>
    ''' Example: myright("ABCDE", 2) gives "DE". Length is handled the same way as in myleft.
    ''' </summary>
    Public Function myright(ByVal Str As String, ByVal Length As Integer) As String
        myright = Right(Str, Length)
        Exit Function
    End Function
    ''' <summary>
    ''' With DisplayMode False, the decrypted text is returned as it is. With DisplayMode True, the
    ''' result is "FULL", a formatted date for a numeric value, or "" for anything else.
    ''' </summary>
    Public Function ValidateLicense(CdKey As String, AuthCode As String, DisplayMode As Boolean) As String

        Dim LcObject As BizDllHw.Functions
        Dim strArray() As String, LastDt As String
        Try
            LcObject = New BizDllHw.Functions
            strArray = Split(AuthCode, "-", , CompareMethod.Binary)

            ' UBound > 3 means that index 4 exists. With four or fewer parts, LastDt stays
            ' Nothing, so display mode gives "" and raw mode gives Nothing.
            If UBound(strArray) > 3 Then ' five values exist
                LastDt = LcObject.DecryptExpiry(strArray(4), CdKey)
            End If

            If DisplayMode Then
                If LastDt = "FULL" Then
                    Return "FULL" ' Full version
                ElseIf IsNumeric(LastDt) Then
                    ' The first six characters are split into pairs with slashes before Format is
                    ' applied. For example, "311225" becomes "31/12/25". A value shorter than two
                    ' characters makes Substring throw, and the Catch handles it.
                    Return Format(LastDt.Substring(0, 2) & "/" & Mid(LastDt, 3, 2) & "/" & Mid(LastDt, 5, 2), "dd/MMM/YYYY")
                Else
                    Return "" 'invalid
                End If
            Else
                Return LastDt
            End If
        Catch ex As Exception
            ' After the message, the function returns Nothing.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Function


    ''' <summary>
    ''' The search ignores letter case because both the cell text and the search text are
    ''' upper-cased. Every cell in the scanned range gets either red or the default green.
    ''' </summary>
    Public Sub SearchGridData(ByVal grid As DataGridView, ByVal text As String)

        Dim strcellvalue As String
        ''Searching grid data'''
        Dim i As Integer, j As Integer

        Try
            ' Only rows 0 to Count-5 and columns from index 5 are scanned. Example: 10 rows scans
            ' rows 0 to 5.
            For i = 0 To grid.Rows.Count - 5
                For j = 5 To grid.Columns.Count - 1
                    ' A cell whose Value is Nothing throws on ToString. The warning below then
                    ' stops the rest of the scan.
                    strcellvalue = UCase(grid.Rows(i).Cells(j).Value.ToString)
                    If strcellvalue.Contains(UCase(text)) And text <> "" Then
                        grid.Rows(i).Cells(j).Style.BackColor = Color.Red
                        ' The current cell moves to each match in turn, so the last match scanned
                        ' becomes the selected cell.
                        grid.CurrentCell = grid.Rows(i).Cells(j)
                    ElseIf text = "" Then
                        grid.Rows(i).Cells(j).Style.BackColor = Color.FromArgb(162, 212, 180)
                        ' Empty text also resets the alternating row colour, and this is repeated
                        ' for every cell.
                        grid.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(237, 241, 208)
                        grid.Rows(i).Selected = False
                    Else
                        grid.Rows(i).Cells(j).Style.BackColor = Color.FromArgb(162, 212, 180)
                        grid.Rows(i).Selected = False
                    End If
                Next j
            Next i
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try


    End Sub

End Module
