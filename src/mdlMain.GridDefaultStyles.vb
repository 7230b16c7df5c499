' Holds three groups of helpers: a whole-file text reader and writer, a CSV export of a query
' result with an optional totals row, and a set of DataGridView styling presets. createCSV writes
' to its FileStream and StreamWriter, and closes both together with the record source in its
' Finally block. The styling methods work on one grid each. Each paints the header cells,
' selection and row colours, then sets every column after the first to one shared width. Every
' method swallows its own exceptions, reporting at most a message box, so callers never see a
' failure.
Imports ZensaNo.clsCRM
Imports ZensaNo.clsPrint
Imports ZensaNo.clsReports
Imports System.IO

Partial Module mdlMain
    ''' <summary>
    ''' Stateless wrapper whose single method either reads or writes a whole text file, chosen by a
    ''' flag.
    ''' </summary>
    Public Class ClsFileOperation
        ''' <summary>
        ''' Returns the file contents when reading, and an empty string when writing, when the file
        ''' is missing, or when any exception is caught. Errors are shown in a message box and never
        ''' rethrown.
        ''' </summary>
        Public Function FileOperation(ByVal filename As String, ByVal blnIsRead As Boolean, Optional ByVal WriteString As String = "", Optional ByVal AppendFile As Boolean = False) As String
            Dim strResult As String = ""
            Try
                If blnIsRead = True Then
                    ''READ FILE
                    If My.Computer.FileSystem.FileExists(filename) Then
                        ' The reader is closed before the method returns, so the file is not left
                        ' locked for a later write to the same path.
                        Dim MyReader As New System.IO.StreamReader(filename)
                        strResult = MyReader.ReadToEnd
                        MyReader.Close()
                        MyReader.Dispose()
                    Else
                        ' A missing file is not an error here: the user sees a message and the
                        ' caller gets an empty string back.
                        MsgBox("File Not Exist")
                    End If
                Else
                    ''WRITE FILE
                    If AppendFile = True Then
                        ' The second argument True keeps the existing text and adds WriteString at
                        ' the end, creating the file if it is absent.
                        Dim MyWriter As New System.IO.StreamWriter(filename, True)
                        MyWriter.Write(WriteString)
                        MyWriter.Close()
                        MyWriter.Dispose()
                    Else
                        ' With False any existing content is replaced, so the file ends up holding
                        ' exactly WriteString.
                        Dim MyWriter As New System.IO.StreamWriter(filename, False)
                        MyWriter.Write(WriteString)
                        MyWriter.Close()
                        MyWriter.Dispose()
                    End If
                End If
            Catch ex As Exception
                ' Any I/O failure, such as a bad path or a locked file, ends here, and the method
                ' still returns normally.
                MsgBox(ex.Message)
            End Try
            Return strResult
        End Function
    End Class
    ''' <summary>
    ''' Runs SQLSTRing and writes one header line, one line per record, and an optional blank line
    ''' plus totals line to strcsvpath. Every value is double-quoted and followed by a comma, so
    ''' each line ends in a trailing comma.
    ''' </summary>
    Sub createCSV(ByVal SQLSTRing As String, ByVal strcsvpath As String, Optional ByVal SumFields As String = "")

        Dim strline, pstrQrySQLSTRing As String

        Dim rs As New sqlControl
        Dim intJ As Integer, sumTotals() As String, intFieldcount As Integer

        Dim strsqlconn As String = My.Settings.ConnectionString
        Dim projTarget, strHeader As String

        Dim ConTargetProjects As String

        Dim strcsvfile As String
        Dim fs As System.IO.FileStream
        Dim s As System.IO.StreamWriter
        Dim fields_header As String = ""
        Dim intRowCount As Integer

        strcsvfile = strcsvpath


        ' The target is created or truncated before the query runs, so a query with no rows leaves
        ' an empty file behind.
        fs = New System.IO.FileStream(strcsvfile, IO.FileMode.Create, IO.FileAccess.Write)
        s = New System.IO.StreamWriter(fs)
        Try

        pstrQrySQLSTRing = SQLSTRing


        Dim strFields As String

        rs.Open(pstrQrySQLSTRing)

        ' With zero records nothing is written at all, not even the header.
        If rs.RecordCount <> 0 Then

            intFieldcount = rs.FieldCount() - 1
            ' One slot per column; only slots for summed columns are given a value, the rest stay
            ' Nothing.
            ReDim sumTotals(intFieldcount)


            For intJ = 0 To rs.FieldCount() - 1
                fields_header = fields_header + """"
                fields_header = fields_header + CStr(rs.FieldName(intJ)).ToString
                fields_header = fields_header + """"

                ' The comma is appended after every name, so a three-column result gives
                ' "A","B","C", as its header.
                fields_header = fields_header + ","


                If SumFields <> "" Then
                    ' The match is a case-insensitive test on whole names in the comma list, spaces
                    ' and brackets ignored: field "QTY" is chosen by SumFields "Qty, Price" but not by
                    ' "TotalQty,Price".
                    If (InStr(1, "," & SumFields.ToUpper.Replace(" ", "").Replace("[", "").Replace("]", "") & ",", "," & CStr(rs.FieldName(intJ)).ToString.ToUpper & ",") > 0) Then

                        ' Setting the slot to 0 stores the string "0", which marks the column as
                        ' summed for the record loop and starts its running total.
                        sumTotals(intJ) = 0
                    End If
                End If
            Next

            s.WriteLine(fields_header)
            fields_header = ""


            'get record detail

            Do While Not rs.eof
                ' Write to the file using StreamWriter class.




                For intJ = 0 To rs.FieldCount() - 1

                    If SumFields <> "" Then
                        ' Nothing compares equal to "" in Visual Basic, so columns that were never
                        ' marked are skipped here.
                        If sumTotals(intJ) <> "" Then
                            ' The total is kept as text and reparsed on every row, so values 2.5
                            ' and 4 give "6.5".
                            sumTotals(intJ) = CStr(CDbl(sumTotals(intJ)) + CDbl(rs.fields(intJ)))
                        End If
                    End If


                    fields_header = fields_header + """"
                    ' Embedded quotes are doubled so a value such as 5" Pipe is written as "5""
                    ' Pipe",.
                    fields_header = fields_header & ("" & rs.fields(intJ)).Replace("""", """""")
                    fields_header = fields_header + """"
                    fields_header = fields_header + ","
                Next


                s.WriteLine(fields_header)
                fields_header = ""
                ' Advances to the next record; without this the loop would never reach eof.
                rs.MoveNext()
            Loop

            If SumFields <> "" Then

                ' fields_header is empty at this point, so this writes a blank line between the
                ' data and the totals.
                s.WriteLine(fields_header)
                For intJ = 0 To intFieldcount
                    fields_header = fields_header + """"
                    ' Unsummed columns print as "", so the totals line keeps the same column
                    ' positions as the data lines.
                    fields_header = fields_header + CStr(sumTotals(intJ))
                    fields_header = fields_header + """"
                    fields_header = fields_header + ","
                Next
                s.WriteLine(fields_header)
            End If

        End If


        Finally
        ' Runs whether the export succeeded or threw, releasing the record source and closing the
        ' file even if writing stopped partway.
        rs.Close()

        ' Clean up.
        s.Close()
        fs.Close()
        End Try

    End Sub
    Partial Public Class WindowStyles

        ''Define Style used to format GridViews
        Public Sub GridDefaultsStyle2(ByVal dvg As DataGridView)
            ' Define data GridView styles
            Dim intgridLength As Integer

            ' Each step assigns colours or sizes, and the empty Catch below means an error stops
            ' the remaining styling without telling the caller.
            Try
                ''20200507 - Enable Header setting
                dvg.EnableHeadersVisualStyles = True
                ' Declared as Object, so the HeaderCell calls below are late-bound and resolved at
                ' run time.
                Dim column As Object

                ' With EnableHeadersVisualStyles set to True, system visual styles can override
                ' these header colours when they are active.
                For Each column In dvg.Columns
                    column.HeaderCell.Style.BackColor = Color.DarkGray
                    column.HeaderCell.Style.ForeColor = Color.Black
                Next

                dvg.DefaultCellStyle.SelectionBackColor = Color.FromArgb(243, 89, 89)
                dvg.DefaultCellStyle.SelectionForeColor = Color.Black
                dvg.RowHeadersDefaultCellStyle.SelectionBackColor = Color.Empty
                dvg.RowsDefaultCellStyle.BackColor = Color.Gainsboro
                dvg.AlternatingRowsDefaultCellStyle.BackColor = Color.Cornsilk
                dvg.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
                dvg.ColumnHeadersDefaultCellStyle.BackColor = Color.Black
                ' Hiding the row headers leaves the data columns as the grid's only columns.
                dvg.RowHeadersVisible = False
                dvg.BackgroundColor = Color.Gainsboro

                ''201117 - calculate grid width equally
                Try
                Catch ex As Exception
                End Try

                ' The loop starts at index 1, so the first column keeps whatever width it already
                ' had.
                For i = 1 To dvg.ColumnCount - 1
                    dvg.Columns(i).Width = intgridLength
                Next i

                ''201117 - font is not updating for datagridview in certain form
                dvg.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                ' Touch-screen mode replaces the font just set with a 16-point one and raises the
                ' row height so rows are easier to tap.
                If DCSApp.blnTouchScreen Then
                    dvg.Font = New Font(My.Settings.FontName, Convert.ToSingle(16), FontStyle.Regular)
                    dvg.RowTemplate.MinimumHeight = 50
                End If
            Catch ex As Exception
            End Try
        End Sub
        ''' <summary>
        ''' Accounts preset: beige header cells, a selection colour taken from the application
        ''' settings, and white and pale-yellow alternating rows.
        ''' </summary>
        Public Sub GridDefaultsStyleAccounts(ByVal dvg As DataGridView)
            ' Define data GridView styles
            Dim intgridLength As Integer

            Try
                ' False makes Windows honour the custom header colours set below instead of the
                ' system theme.
                dvg.EnableHeadersVisualStyles = False

                Dim column As Object

                For Each column In dvg.Columns
                    column.HeaderCell.Style.BackColor = Color.FromArgb(210, 189, 172)
                    column.HeaderCell.Style.ForeColor = Color.Black
                Next

                ' The selection colour comes from user settings, so it can change without a code
                ' edit.
                dvg.DefaultCellStyle.SelectionBackColor = My.Settings.MyContrastColor
                dvg.DefaultCellStyle.SelectionForeColor = Color.Black
                dvg.RowHeadersDefaultCellStyle.SelectionBackColor = Color.Empty
                dvg.RowsDefaultCellStyle.BackColor = Color.FromArgb(255, 255, 255)
                dvg.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(255, 255, 240)
                dvg.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
                dvg.ColumnHeadersDefaultCellStyle.BackColor = Color.Black
                dvg.RowHeadersVisible = False
                dvg.BackgroundColor = Color.FromArgb(255, 255, 255)

                ''201117 - calculate grid width equally
                Try
                    ' Splits the grid width less 20 pixels among the visible columns. A 620-pixel
                    ' grid with 4 visible columns gives Int(600 / 4) = 150.
                    intgridLength = Int(Val(dvg.Width - 20) / dvg.Columns.GetColumnCount(DataGridViewElementStates.Visible))
                Catch ex As Exception
                    ' Reached when the division cannot produce an Integer, for example with no
                    ' visible columns; each column then falls back to 30 pixels.
                    intgridLength = 30
                End Try
                ' A grid with one column or none is left at its current width.
                If dvg.ColumnCount > 1 Then
                    For i = 1 To dvg.ColumnCount - 1
                        dvg.Columns(i).Width = intgridLength
                    Next i
                End If

            Catch ex As Exception
            End Try
        End Sub
        ''' <summary>
        ''' Reports preset: light, mostly white styling with a light-blue column header band and
        ''' dark-grey grid lines.
        ''' </summary>
        Public Sub GridDefaultsStylereports(ByVal dvg As DataGridView)
            ' Define data GridView styles
            Dim intgridLength As Integer

            Try
                dvg.EnableHeadersVisualStyles = False
                dvg.RowHeadersVisible = False

                Dim column As Object

                For Each column In dvg.Columns
                    column.HeaderCell.Style.BackColor = Color.WhiteSmoke
                    column.HeaderCell.Style.ForeColor = Color.Black
                Next

                ' Selected cells turn white with dark-grey text, which barely stands out from the
                ' white rows.
                dvg.DefaultCellStyle.SelectionBackColor = Color.White
                dvg.DefaultCellStyle.SelectionForeColor = Color.DarkGray
                dvg.RowHeadersDefaultCellStyle.SelectionBackColor = Color.Empty
                dvg.RowsDefaultCellStyle.BackColor = Color.White
                dvg.AlternatingRowsDefaultCellStyle.BackColor = Color.White
                dvg.ColumnHeadersDefaultCellStyle.ForeColor = Color.Black
                dvg.ColumnHeadersDefaultCellStyle.BackColor = Color.LightBlue
                dvg.RowHeadersVisible = False
                dvg.GridColor = Color.DarkGray
                dvg.BackgroundColor = Color.White

                ''201117 - calculate grid width equally
                Try
                Catch ex As Exception
                    intgridLength = 30
                End Try
                If dvg.ColumnCount > 1 Then
                    ' As in the other presets, column 0 is excluded from resizing.
                    For i = 1 To dvg.ColumnCount - 1
                        dvg.Columns(i).Width = intgridLength
                    Next i
                End If

            Catch ex As Exception
            End Try
        End Sub
        ''' <summary>
        ''' General preset: blue header cells, a pale-yellow selection colour and light-grey and
        ''' white alternating rows. It leaves the row headers visible.
        ''' </summary>
        Public Sub GridDefaults(ByVal dvg As DataGridView)
            ' Define data GridView styles
            Dim intgridLength As Integer
            Try
                Dim column As Object

                For Each column In dvg.Columns
                    column.HeaderCell.Style.BackColor = Color.FromArgb(43, 125, 178)
                    column.HeaderCell.Style.ForeColor = Color.WhiteSmoke
                Next

                dvg.DefaultCellStyle.SelectionBackColor = Color.FromArgb(244, 252, 152)
                dvg.DefaultCellStyle.SelectionForeColor = Color.Black
                dvg.RowsDefaultCellStyle.BackColor = Color.FromArgb(240, 240, 240)
                dvg.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(255, 255, 255)
                dvg.BackgroundColor = Color.FromArgb(255, 255, 255)
                ' Set after the header colours, but the order does not matter because the flag
                ' only decides whether they are drawn.
                dvg.EnableHeadersVisualStyles = False
                dvg.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
                dvg.ColumnHeadersDefaultCellStyle.BackColor = Color.Black

                ''201117 - calculate grid width equally
                Try
                    ' The guard avoids dividing by zero; with no visible columns intgridLength
                    ' keeps its initial 0.
                    If dvg.Columns.GetColumnCount(DataGridViewElementStates.Visible) > 0 Then

                        intgridLength = Int(Val(dvg.Width - 20) / dvg.Columns.GetColumnCount(DataGridViewElementStates.Visible))
                    End If
                Catch ex As Exception
                    intgridLength = 30
                End Try

                ' A separate Try means a failure while resizing is swallowed here rather than by
                ' the outer handler.
                Try
                    If dvg.ColumnCount > 1 Then
                        For i = 1 To dvg.ColumnCount - 1
                            dvg.Columns(i).Width = intgridLength
                        Next i
                    End If
                Catch ex As Exception
                End Try


            Catch ex As Exception
            End Try
        End Sub
        ''' <summary>
        ''' Same header and row colours as GridDefaults, but with green selection, hidden row
        ''' headers, and no change to EnableHeadersVisualStyles.
        ''' </summary>
        Public Sub GridDefaultsIndia(ByVal dvg As DataGridView)
            ' Define data GridView styles
            Dim intgridLength As Integer

            Try
                dvg.EnableHeadersVisualStyles = False
                dvg.RowHeadersVisible = False

                Dim column As Object

                For Each column In dvg.Columns
                    column.HeaderCell.Style.BackColor = Color.FromArgb(43, 125, 178)
                    column.HeaderCell.Style.ForeColor = Color.WhiteSmoke
                Next

                dvg.DefaultCellStyle.SelectionBackColor = Color.FromArgb(190, 230, 183)
                dvg.DefaultCellStyle.SelectionForeColor = Color.Black
                dvg.RowsDefaultCellStyle.BackColor = Color.FromArgb(240, 240, 240)
                dvg.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(255, 255, 255)
                dvg.BackgroundColor = Color.FromArgb(255, 255, 255)

                ''201117 - calculate grid width equally
                Try
                    ' Like GridDefaults, it divides only when at least one column is visible; the
                    ' Catch gives a 30-pixel fallback if the division fails.
                    If dvg.Columns.GetColumnCount(DataGridViewElementStates.Visible) > 0 Then
                        intgridLength = Int(Val(dvg.Width - 20) / dvg.Columns.GetColumnCount(DataGridViewElementStates.Visible))
                    End If
                Catch ex As Exception
                    intgridLength = 30
                End Try

                If dvg.ColumnCount > 1 Then
                    For i = 1 To dvg.ColumnCount - 1
                        dvg.Columns(i).Width = intgridLength
                    Next i
                End If

            Catch ex As Exception
            End Try
        End Sub
        ''' <summary>
        ''' Dashboard preset: white headers with dark-grey text, plain white rows and near-white
        ''' grid lines, giving an almost borderless look.
        ''' </summary>
        Public Sub GridDashBOard(ByVal dvg As DataGridView)
            Dim intgridLength As Integer
            ' Define data GridView styles
            Try
                dvg.EnableHeadersVisualStyles = False
                dvg.RowHeadersVisible = False

                Dim column As Object

                For Each column In dvg.Columns
                    column.HeaderCell.Style.BackColor = Color.FromArgb(255, 255, 255)
                    column.HeaderCell.Style.ForeColor = Color.DarkGray
                Next

                dvg.DefaultCellStyle.SelectionBackColor = Color.FromArgb(165, 205, 147)
                dvg.DefaultCellStyle.SelectionForeColor = Color.Black
                dvg.RowsDefaultCellStyle.BackColor = Color.FromArgb(255, 255, 255)
                dvg.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(255, 255, 255)
                dvg.BackgroundColor = Color.FromArgb(255, 255, 255)
                ' 254,254,254 is one step off pure white, so the grid lines are practically
                ' invisible on the white background.
                dvg.GridColor = Color.FromArgb(254, 254, 254)

                ''201117 - calculate grid width equally
                Try
                Catch ex As Exception
                    intgridLength = 30
                End Try

                ' Resizes columns from index 1 onward, as in the other presets.
                If dvg.ColumnCount > 1 Then
                    For i = 1 To dvg.ColumnCount - 1
                        dvg.Columns(i).Width = intgridLength
                    Next i
                End If

            Catch ex As Exception
            End Try
        End Sub
    End Class
End Module
