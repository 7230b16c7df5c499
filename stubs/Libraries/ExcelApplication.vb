' Stand-in for the COM class Excel.Application (made by CreateObject, used late bound): Workbooks
' (Add, Open), Worksheets/Sheets, ActiveSheet, Cells, Range, Rows, Columns, Value, NumberFormat,
' Interior.Color, Locked, MergeCells, AutoFit, SaveAs, Visible, Quit. The workbook is a ClosedXML
' workbook (.xlsx); .xls files are read with ExcelDataReader. A visible application shows each
' workbook in a small window with Save As, where the user saves it as with Excel.

Namespace Excel
    <System.Runtime.InteropServices.ProgId("Excel.Application")>
    Public Class Application
        Private _visible As Boolean
        Private showPending As Boolean
        Friend ReadOnly Windows As New List(Of Form)

        Public ReadOnly Property Workbooks As New Workbooks(Me)

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                ' Excel shows its window as soon as Visible is set, but here the windows appear
                ' only when the WinForms message loop next goes idle, so a caller that never
                ' returns to that loop sees none.
                If value Then ShowLater() Else Windows.ForEach(Sub(w) w.Hide())
            End Set
        End Property

        Public Sub Quit()
            For Each w In Windows.ToList
                w.Close()
            Next
            Windows.Clear()
            Workbooks.List.Clear()
        End Sub

        ''' <summary>Shows the workbooks once the caller has finished filling them.</summary>
        Friend Sub ShowLater()
            If showPending OrElse Not _visible Then Exit Sub
            showPending = True
            Dim h As EventHandler = Nothing
            h = Sub()
                    RemoveHandler Global.System.Windows.Forms.Application.Idle, h
                    showPending = False
                    For Each b In Workbooks.List.Where(Function(x) x.Window Is Nothing)
                        b.Window = New BookWindow(b)
                        Windows.Add(b.Window)
                        b.Window.Show()
                    Next
                End Sub
            AddHandler Global.System.Windows.Forms.Application.Idle, h
        End Sub
    End Class

    Public Class Workbooks
        Private ReadOnly app As Application
        Friend ReadOnly List As New List(Of Workbook)
        Private made As Integer

        Friend Sub New(ByVal owner As Application)
            app = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        ''' <summary>
        ''' This takes only a 1-based number, while Excel's Workbooks also accepts a workbook's
        ''' name.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Index As Integer) As Workbook
            Get
                Return List(Index - 1)
            End Get
        End Property

        Public Function Add() As Workbook
            Dim wb As New XLWorkbook
            wb.AddWorksheet("Sheet1")
            made += 1
            Return Keep(New Workbook(wb, "Book" & made))
        End Function

        Public Function Open(ByVal Filename As String) As Workbook
            Dim wb As XLWorkbook
            Using fs As New FileStream(Filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Dim head(7) As Byte
                fs.Read(head, 0, 8)
                fs.Position = 0
                If head(0) = &H50 AndAlso head(1) = &H4B Then
                    wb = New XLWorkbook(fs)
                Else
                    wb = ReadOld(fs)
                End If
            End Using
            Dim book As New Workbook(wb, Path.GetFileName(Filename)) With {.FullName = Path.GetFullPath(Filename)}
            Return Keep(book)
        End Function

        Private Function Keep(ByVal b As Workbook) As Workbook
            List.Add(b)
            app.ShowLater()
            Return b
        End Function

        ''' <summary>An Excel 97-2003 file, read cell by cell into a new workbook.</summary>
        Private Function ReadOld(ByVal fs As Stream) As XLWorkbook
            Dim wb As New XLWorkbook
            Using rd = ExcelDataReader.ExcelReaderFactory.CreateReader(fs)
                Do
                    Dim ws = wb.AddWorksheet(rd.Name)
                    Dim r As Integer = 0
                    While rd.Read()
                        r += 1
                        For c As Integer = 0 To rd.FieldCount - 1
                            Range.Store(ws.Cell(r, c + 1), rd.GetValue(c))
                        Next
                    End While
                Loop While rd.NextResult()
            End Using
            Return wb
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly XL As XLWorkbook
        Friend Window As Form

        Friend Sub New(ByVal wb As XLWorkbook, ByVal bookName As String)
            XL = wb
            Name = bookName
        End Sub

        Public Property Name As String
        Public Property FullName As String

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return New Sheets(XL)
            End Get
        End Property

        Public ReadOnly Property Sheets As Sheets
            Get
                Return New Sheets(XL)
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As Worksheet
            Get
                Return New Worksheet(If(XL.Worksheets.FirstOrDefault(Function(s) s.TabActive), XL.Worksheet(1)))
            End Get
        End Property

        ''' <summary>Writes the workbook in the .xlsx format, whatever the file's extension.</summary>
        Public Sub SaveAs(ByVal Filename As String)
            ' Excel's SaveAs also takes optional arguments such as FileFormat, but this one takes
            ' the file name alone, so a late-bound call that passes more arguments fails.
            Using ms As New MemoryStream
                XL.SaveAs(ms)
                File.WriteAllBytes(Filename, ms.ToArray)
            End Using
            FullName = Path.GetFullPath(Filename)
            Name = Path.GetFileName(Filename)
        End Sub

        Public Sub Close()
            ' The workbook stays in Workbooks and only its window closes, whereas Excel's Close
            ' removes the workbook from the collection.
            If Window IsNot Nothing Then Window.Close()
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly xl As XLWorkbook

        Friend Sub New(ByVal wb As XLWorkbook)
            xl = wb
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return xl.Worksheets.Count
            End Get
        End Property

        ''' <summary>A sheet by its 1-based position or its name (any case).</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Worksheet
            Get
                If TypeOf Index Is String Then
                    Return New Worksheet(xl.Worksheets.First(Function(s) String.Equals(s.Name, CStr(Index), StringComparison.OrdinalIgnoreCase)))
                End If
                Return New Worksheet(xl.Worksheet(CInt(Index)))
            End Get
        End Property
    End Class

    Public Class Worksheet
        Friend ReadOnly WS As IXLWorksheet

        Friend Sub New(ByVal sheet As IXLWorksheet)
            WS = sheet
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return WS.Name
            End Get
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(WS, 1, 1, XLHelper.MaxRowNumber, XLHelper.MaxColumnNumber)
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(WS, 1, 1, XLHelper.MaxRowNumber, XLHelper.MaxColumnNumber, "R")
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(WS, 1, 1, XLHelper.MaxRowNumber, XLHelper.MaxColumnNumber, "C")
            End Get
        End Property

        ''' <summary>Range("A1:E5"), or the block between two cells or addresses.</summary>
        Public Function Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
            Dim a As Range = Corner(Cell1)
            Dim b As Range = If(Cell2 Is Nothing, a, Corner(Cell2))
            Return New Range(WS, Math.Min(a.R1, b.R1), Math.Min(a.C1, b.C1), Math.Max(a.R2, b.R2), Math.Max(a.C2, b.C2))
        End Function

        Private Function Corner(ByVal c As Object) As Range
            If TypeOf c Is Range Then Return c
            Dim rg = WS.Range(CStr(c)).RangeAddress
            Return New Range(WS, rg.FirstAddress.RowNumber, rg.FirstAddress.ColumnNumber, rg.LastAddress.RowNumber, rg.LastAddress.ColumnNumber)
        End Function
    End Class

    Public Class Range
        Friend ReadOnly WS As IXLWorksheet
        Friend ReadOnly R1, C1, R2, C2 As Integer
        Private ReadOnly kind As String

        Friend Sub New(ByVal sheet As IXLWorksheet, ByVal row1 As Integer, ByVal col1 As Integer, ByVal row2 As Integer, ByVal col2 As Integer, Optional ByVal rowsOrColumns As String = "")
            WS = sheet : R1 = row1 : C1 = col1 : R2 = row2 : C2 = col2 : kind = rowsOrColumns
        End Sub

        Private ReadOnly Property XL As IXLRange
            Get
                Return WS.Range(R1, C1, R2, C2)
            End Get
        End Property

        ''' <summary>Cells(row, column) of this range; a row (or column) of Rows (Columns).</summary>
        Default Public Property Item(ByVal RowIndex As Integer, Optional ByVal ColumnIndex As Object = Nothing) As Object
            Get
                If ColumnIndex Is Nothing Then
                    If kind = "C" Then Return New Range(WS, R1, C1 + RowIndex - 1, R2, C1 + RowIndex - 1)
                    Return New Range(WS, R1 + RowIndex - 1, C1, R1 + RowIndex - 1, C2)
                End If
                ' ColumnIndex must be a number here, while Excel also takes a column letter, as in
                ' Cells(1, "A").
                Dim r As Integer = R1 + RowIndex - 1, c As Integer = C1 + CInt(ColumnIndex) - 1
                Return New Range(WS, r, c, r, c)
            End Get
            Set(ByVal value As Object)
                Dim cell As Range = Item(RowIndex, ColumnIndex)
                cell.Value = value
            End Set
        End Property

        Public ReadOnly Property Count As Integer
            Get
                If kind = "R" Then Return R2 - R1 + 1
                If kind = "C" Then Return C2 - C1 + 1
                Return (R2 - R1 + 1) * (C2 - C1 + 1)
            End Get
        End Property

        ''' <summary>The first cell's value (Nothing when empty); setting fills every cell.</summary>
        Public Property Value As Object
            Get
                ' For a range of several cells Excel returns a two-dimensional array of values,
                ' but this returns only the top-left cell's value.
                Dim v As XLCellValue = WS.Cell(R1, C1).Value
                Select Case v.Type
                    Case XLDataType.Blank : Return Nothing
                    Case XLDataType.Boolean : Return v.GetBoolean
                    Case XLDataType.Number : Return v.GetNumber
                    Case XLDataType.DateTime : Return v.GetDateTime
                    Case XLDataType.TimeSpan : Return v.GetTimeSpan
                    Case Else : Return v.ToString
                End Select
            End Get
            Set(ByVal v As Object)
                ' An array value is not spread over the cells as Excel does: Store writes the
                ' array's text into each cell.
                For r As Integer = R1 To R2
                    For c As Integer = C1 To C2
                        Store(WS.Cell(r, c), v)
                    Next
                Next
            End Set
        End Property

        Friend Shared Sub Store(ByVal cell As IXLCell, ByVal v As Object)
            If v Is Nothing OrElse IsDBNull(v) Then
                cell.Value = Blank.Value
            ElseIf TypeOf v Is String OrElse TypeOf v Is Char Then
                cell.Value = v.ToString
            ElseIf TypeOf v Is Boolean Then
                cell.Value = CBool(v)
            ElseIf TypeOf v Is Date Then
                cell.Value = CDate(v)
            ElseIf TypeOf v Is TimeSpan Then
                cell.Value = CType(v, TimeSpan)
            ElseIf IsNumeric(v) Then
                cell.Value = CDbl(v)
            Else
                cell.Value = v.ToString
            End If
        End Sub

        Public Property NumberFormat As Object
            Get
                Return WS.Cell(R1, C1).Style.NumberFormat.Format
            End Get
            Set(ByVal value As Object)
                XL.Style.NumberFormat.Format = CStr(value)
            End Set
        End Property

        Public ReadOnly Property Interior As Interior
            Get
                Return New Interior(Me)
            End Get
        End Property

        Public Property Locked As Object
            Get
                Return WS.Cell(R1, C1).Style.Protection.Locked
            End Get
            Set(ByVal value As Object)
                XL.Style.Protection.Locked = CBool(value)
            End Set
        End Property

        Public Property MergeCells As Object
            Get
                Return WS.Cell(R1, C1).IsMerged
            End Get
            Set(ByVal value As Object)
                If CBool(value) Then XL.Merge() Else XL.Unmerge()
            End Set
        End Property

        ''' <summary>Fits the widths of the columns in use (of this range's columns).</summary>
        Public Function AutoFit() As Object
            ' Rows.AutoFit falls to the else branch and fits column widths, whereas Excel's
            ' Rows.AutoFit fits row heights.
            If kind = "C" Then
                WS.Columns().AdjustToContents()
            Else
                Dim last = WS.LastColumnUsed()
                WS.Columns(C1, Math.Min(C2, If(last Is Nothing, C1, Math.Max(C1, last.ColumnNumber())))).AdjustToContents()
            End If
            Return True
        End Function
    End Class

    Public Class Interior
        Private ReadOnly rg As Range

        Friend Sub New(ByVal owner As Range)
            rg = owner
        End Sub

        ''' <summary>A System.Drawing.Color or an OLE colour number (&amp;HBBGGRR).</summary>
        Public Property Color As Object
            Get
                Return ColorTranslator.ToOle(rg.WS.Cell(rg.R1, rg.C1).Style.Fill.BackgroundColor.Color)
            End Get
            Set(ByVal value As Object)
                Dim c As Color = If(TypeOf value Is Color, CType(value, Color), ColorTranslator.FromOle(CInt(value)))
                rg.WS.Range(rg.R1, rg.C1, rg.R2, rg.C2).Style.Fill.BackgroundColor = XLColor.FromColor(c)
            End Set
        End Property
    End Class

    ''' <summary>The window of a visible workbook: its first sheet's cells and a Save As button.</summary>
    Friend Class BookWindow
        Inherits Form
        Private ReadOnly book As Workbook
        ''' <summary>
        ''' The grid is read only and shows just the active sheet, unlike Excel, where the user can
        ''' switch sheets and edit cells.
        ''' </summary>
        Private ReadOnly grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
            .RowHeadersWidth = 60}

        Public Sub New(ByVal wb As Workbook)
            book = wb
            Text = wb.Name & " - Excel"
            Size = New Size(800, 500)
            Dim bar As New ToolStrip
            bar.Items.Add("Save As...", Nothing, Sub() SaveAs())
            Controls.Add(grid)
            Controls.Add(bar)
            AddHandler Load, Sub() Fill()
            AddHandler Activated, Sub() Fill()
        End Sub

        Private Sub Fill()
            Dim ws = book.ActiveSheet.WS
            Dim used = ws.RangeUsed()
            grid.Rows.Clear()
            grid.Columns.Clear()
            If used Is Nothing Then Exit Sub
            Dim lastRow As Integer = used.LastRow.RowNumber, lastCol As Integer = used.LastColumn.ColumnNumber
            For c As Integer = 1 To lastCol
                grid.Columns.Add("C" & c, XLHelper.GetColumnLetterFromNumber(c))
            Next
            For r As Integer = 1 To lastRow
                Dim row As Integer = r
                grid.Rows.Add(Enumerable.Range(1, lastCol).Select(Function(c) CObj(ws.Cell(row, c).GetFormattedString)).ToArray)
                grid.Rows(r - 1).HeaderCell.Value = r.ToString
            Next
        End Sub

        Private Sub SaveAs()
            Using d As New SaveFileDialog With {.Filter = "Excel Workbook (*.xlsx)|*.xlsx|All files (*.*)|*.*", .FileName = book.Name}
                If d.ShowDialog(Me) = DialogResult.OK Then
                    book.SaveAs(d.FileName)
                    Text = book.Name & " - Excel"
                End If
            End Using
        End Sub
    End Class
End Namespace
