' Shows the result of a report query as a formatted grid, with optional chart tabs and totals and
' balance rows, and lets the user print, export or drill into it. ShowReport is the entry point.
' It stores the report settings in fields, re-adds one tab for each non-empty graph spec, runs the
' main query through sqlControl and hands the resulting binding source to FillReportManual, which
' builds the grid columns and rows by hand. Chart tabs are filled only on demand: selecting a tab
' or changing the chart style calls GraphGenerated with that tab's "~"-separated spec. Printing
' depends on mRow and newpage carrying over between PrintPage calls, and a double-click reads the
' hidden leading cells of a row to open another form or a drill-down copy of this form.
Imports System.Drawing.Printing
Public Class frmreportDisplay
    ''' <summary>
    ''' Index of the next grid row to print. It persists between PrintPage calls so each page
    ''' continues where the previous one stopped, and btnprint_Click and BeginPrint reset it to 0.
    ''' </summary>
    Dim mRow As Integer = 0
    ''' <summary>
    ''' True when the next PrintPage call must draw the column heading band before the detail rows.
    ''' </summary>
    Dim newpage As Boolean = True
    ''' <summary>
    ''' A block of columns and rows with its starting column and row; the pages dictionary maps an
    ''' integer to one of these.
    ''' </summary>
    Private Structure pageDetails
        Public columns As Integer
        Public rows As Integer
        Public startCol As Integer
        Public startRow As Integer
    End Structure

    ''' <summary>
    ''' Comma-separated total column names kept for DataBindingComplete, which bolds those columns
    ''' in the second-last grid row.
    ''' </summary>
    Dim mTotalFields As String
    ''' <summary>
    ''' These five fields keep the graph tab pages so they can be taken off the TabControl at load
    ''' and put back only when a graph spec is supplied; Load assigns them again from the designer
    ''' pages.
    ''' </summary>
    Dim mTabpage1 As TabPage = TabPage2
    Dim mTabpage2 As TabPage = TabPage3
    Dim mTabpage3 As TabPage = TabPage4
    Dim mTabpage4 As TabPage = TabPage5
    Dim mTabpage5 As TabPage = TabPage6
    ''' <summary>
    ''' The following settings are copied from ShowReport's arguments so a double-click drill-down
    ''' can build and open a child report with the same formatting, widths and duplicate rules.
    ''' </summary>
    Dim mstrTotalField As String
    Dim mstrheading As String
    Dim mstrsqlFormatFields As String
    Dim mstrColumnWidth As String
    Dim mstrDuplicateFields As String
    ''' <summary>
    ''' WHERE text of the current report; drill-down queries append extra "and ..." conditions to
    ''' it.
    ''' </summary>
    Dim mstrFilter As String
    Dim mstrDateFilter As String
    Dim mstrreportfilter As String
    ''' <summary>
    ''' Table or view name used in the FROM clause of drill-down queries; the item drill-down
    ''' appends "item" to it.
    ''' </summary>
    Dim mstrReportType As String
    Private pages As Dictionary(Of Integer, pageDetails)
    Private maxPagesWide As Integer
    Private maxPagesTall As Integer
    ''' <summary>
    ''' Runs the main report query; its bsData binding source is what FillReportManual reads.
    ''' </summary>
    Dim rsbind As New sqlControl
    ''' <summary>
    ''' Each graph spec is a "~"-separated string: element 0 the SQL, 1 the series name, 2 the X
    ''' column, 3 the Y column(s), 4 the tab caption and chart name.
    ''' </summary>
    Public Graph1Query As String
    Public Graph2Query As String
    Public Graph3Query As String
    Public Graph4Query As String
    Public Graph5Query As String
    Public MSearchFormtype As String
    Public MSearchQuery As String
    Public MSearchFields As String
    Public MUniqueReportID As Integer
    Public MParentUniqueReportID As Integer
    Private Sub frmSearchFast_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Centres the form in the MDI parent's client area, raised by 30 pixels; e.g. parent
            ' 1200 wide and form 800 wide gives left = 200.
            Dim left As Single = (frmMDIParent.ClientSize.Width - Me.Width) / 2
            Dim top As Single = (frmMDIParent.ClientSize.Height - Me.Height) / 2 - 30
            Me.SetBounds(left, top, Me.Width, Me.Height)

            Me.MdiParent = frmMDIParent
            Me.Icon = frmMDIParent.Icon
            Dim wobj As New mdlMain.WindowStyles
            Me.BackColor = Color.White
            wobj.GridDefaultsStylereports(DGVsearch)
            lblreportCaption.BackColor = Color.White
            DGVsearch.RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.None

            ' The page references are taken before removal because the tabs must be re-added by
            ' reference in ShowReport and matched by reference in the tab and style handlers.
            mTabpage1 = TabPage2
            mTabpage2 = TabPage3
            mTabpage3 = TabPage4
            mTabpage4 = TabPage5
            mTabpage5 = TabPage6

            ' All five graph tabs start hidden; ShowReport adds back only those whose spec is
            ' non-empty.
            TabControl1.TabPages.Remove(TabPage2)
            TabControl1.TabPages.Remove(TabPage3)
            TabControl1.TabPages.Remove(TabPage4)
            TabControl1.TabPages.Remove(TabPage5)
            TabControl1.TabPages.Remove(TabPage6)
            ' Selects the eighth chart style entry as the default; GraphGenerated parses the
            ' selected item's text as a SeriesChartType name, so entries must be valid enum names
            ' (matched case-insensitively).
            If cboGraphStyle.Items.Count > 0 Then cboGraphStyle.SelectedIndex = 7
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Callers show the form before calling this, so Load has already stashed and removed the graph
    ''' tabs that are re-added here. Totals, format, duplicate and cumulative-sum arguments are
    ''' comma-separated column names; SqlColumnWidth is a comma list of widths by column position.
    ''' </summary>
    Public Sub ShowReport(ByVal reportQuery As String, ByVal strGraph1Query As String, _
                          ByVal strGraph2Query As String, ByVal strGraph3Query As String, ByVal strGraph4Query As String, _
                           ByVal strGraph5Query As String, _
                          ByVal ReportHeading As String, ByVal UniqueReportID As Integer, ByVal strTotalFields As String, _
                          ByVal SqlFormatFields As String, ByVal SqlColumnWidth As String, _
                          ByVal strDuplicateFields As String, ByVal strfilter As String, _
                          ByVal strDateFilter As String, ByVal strCumilativesum As String, ByVal btnType As Boolean, Optional ByVal strReportType As String = "", Optional ByVal reportFilter As String = "")
        mstrTotalField = strTotalFields
        mstrheading = ReportHeading
        mstrsqlFormatFields = SqlFormatFields
        mstrColumnWidth = SqlColumnWidth
        mstrDuplicateFields = strDuplicateFields
        mstrFilter = strfilter
        mstrDateFilter = strDateFilter
        mstrReportType = strReportType
        mstrreportfilter = reportFilter
        Try
            frmProgress.Show()
            frmProgress.prg.Maximum = 100
            frmProgress.prg.Value = 0
            lblreportCaption.Text = ReportHeading.ToString
            MSearchQuery = reportQuery
            Graph1Query = strGraph1Query
            Graph2Query = strGraph2Query
            Graph3Query = strGraph3Query
            Graph4Query = strGraph4Query
            Graph5Query = strGraph5Query
            ' Each non-empty spec adds its tab in order with the fifth "~" field as an upper-cased
            ' caption, e.g. "SELECT ...~Sales~InvDate~Amount~monthly sales" gives the tab "MONTHLY
            ' SALES". A spec with fewer than five fields throws, and the Catch below skips the
            ' rest of the setup.
            If strGraph1Query <> "" Then

                TabControl1.TabPages.Add(mTabpage1)
                Dim array1 As String() = strGraph1Query.Split("~"c)
                mTabpage1.Text = array1(4).ToString.ToUpper
            End If
            If strGraph2Query <> "" Then
                TabControl1.TabPages.Add(mTabpage2)
                Dim array1 As String() = strGraph2Query.Split("~"c)
                mTabpage2.Text = array1(4).ToString.ToUpper
            End If
            If strGraph3Query <> "" Then
                TabControl1.TabPages.Add(mTabpage3)
                Dim array1 As String() = strGraph3Query.Split("~"c)
                mTabpage3.Text = array1(4).ToString.ToUpper
            End If
            If strGraph4Query <> "" Then
                TabControl1.TabPages.Add(mTabpage4)
                Dim array1 As String() = strGraph4Query.Split("~"c)
                mTabpage4.Text = array1(4).ToString.ToUpper
            End If
            If strGraph5Query <> "" Then
                TabControl1.TabPages.Add(mTabpage5)
                Dim array1 As String() = strGraph5Query.Split("~"c)
                mTabpage5.Text = array1(4).ToString.ToUpper
            End If
            Me.BackColor = Color.White
            TabPage1.BackColor = Color.White
            TabPage2.BackColor = Color.White
            TabPage3.BackColor = Color.White
            TabPage4.BackColor = Color.White
            TabPage5.BackColor = Color.White
            TabPage6.BackColor = Color.White
            MSearchFormtype = ReportHeading
            lblCriteria.Text = reportFilter
            lblreportCaption.Text = ReportHeading
            lblreportCaption.Visible = True
            lblCompanyName.Text = DCSApp.CompanyName
            lblCriteria.Font = New Font(My.Settings.FontName, Convert.ToSingle(8), FontStyle.Bold)
            lblreportCaption.Font = New Font(My.Settings.FontName, Convert.ToSingle(12), FontStyle.Italic)
            lblCompanyName.Font = New Font(My.Settings.FontName, Convert.ToSingle(16), FontStyle.Regular)

            frmProgress.lblStatus.Text = "Grid Reporting is processing  "

            ' DoEvents lets the progress form repaint before the blocking query runs; the same
            ' pattern repeats after each status change.
            Application.DoEvents()
            If MSearchQuery <> "" Then
                Me.Cursor = Cursors.WaitCursor
                Dim dtime = DateTime.Now
                frmProgress.lblStatus.Text = "Grid Reporting data fetching "
                Application.DoEvents()
                ' Running the query fills rsbind.bsData, which is passed on unchanged to
                ' FillReportManual.
                rsbind.Open(MSearchQuery)
                frmProgress.Show()
                frmProgress.lblStatus.Text = "Data fetch over . processing the data "
                Application.DoEvents()
                FillReportManual(rsbind.bsData, strTotalFields, SqlFormatFields, SqlColumnWidth, strDuplicateFields, strCumilativesum, btnType)
                frmProgress.lblStatus.Text = "Data processed ready to show "
                Application.DoEvents()
                frmProgress.Visible = False
                lblreportCaption.Visible = True
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            ' On any failure the message is shown and the cursor restored so the form stays
            ' usable.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Copies the rows in binding-source order (so any sort or filter on the source is kept) into a
    ''' table with the same schema, appends the total rows through AddTotalFields, binds the grid
    ''' and hides the five leading key columns.
    ''' </summary>
    Private Sub FillReport(ByVal dt1 As BindingSource, ByVal strTotalFields As String)
        Try
            mTotalFields = strTotalFields
            DGVsearch.DataSource = Nothing
            ' Clone copies only the schema, so the loop below supplies every row, copied field by
            ' field by position.
            Dim dt As DataTable = DirectCast(dt1.DataSource, DataTable).Clone
            Dim dr As DataRow
            Dim drv As DataRowView
            For i = 0 To dt1.Count - 1
                dr = dt.NewRow
                drv = dt1.List(i)
                For x = 0 To drv.Row.ItemArray.Count - 1
                    dr(x) = drv.Row.Item(x)
                Next
                dt.Rows.Add(dr)
                ' AcceptChanges after each add leaves every copied row in the Unchanged state.
                dt.AcceptChanges()
            Next
            dt = AddTotalFields(dt, strTotalFields)
            DGVsearch.DataSource = dt
            ' The first five columns carry the open type and ids read by the double-click handler,
            ' not data to show.
            DGVsearch.Columns(0).Visible = False
            DGVsearch.Columns(1).Visible = False
            DGVsearch.Columns(2).Visible = False
            DGVsearch.Columns(3).Visible = False
            DGVsearch.Columns(4).Visible = False

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Builds unbound grid columns from the table schema, then adds one grid row per data row.
    ''' Along the way it blanks repeated group values, formats amount columns and sums total columns
    ''' into a separate row. It then appends a separator row and the totals row, and when a
    ''' cumulative-sum list is given, a balance line computed from those totals.
    ''' </summary>
    Private Sub FillReportManual(ByVal dt1 As BindingSource, ByVal strTotalFields As String, ByVal strFormatFields As String, ByVal strColumnWidth As String, ByVal strDuplicateFields As String, ByVal StrCumilativesum As String, ByVal btnType As Boolean)
        mTotalFields = strTotalFields
        DGVsearch.DataSource = Nothing
        Try
            ' The extra DataRow is all DBNull, so the loop below emits it as a blank grid row, and
            ' the DBNull checks keep it out of formatting and totals.
            Dim dt As DataTable = DirectCast(dt1.DataSource, DataTable).Copy ' ADD an extra row to add the total row
            dt.Rows.Add()

            DGVsearch.Rows.Clear()
            DGVsearch.Columns.Clear()
            ' Widths are matched by position and are applied only when the list has at least two
            ' entries; "0" hides a column. For example, "0,0,0,0,0,80,200" hides the first five
            ' and sizes the next two, while later columns keep their default width.
            Dim ColumWidth() As String = strColumnWidth.Split(",")
            Dim ColNew As New DataGridViewTextBoxColumn
            For ColCount = 0 To dt.Columns.Count - 1
                ColNew = New DataGridViewTextBoxColumn
                ColNew.Name = dt.Columns(ColCount).ColumnName
                ColNew.HeaderText = dt.Columns(ColCount).ColumnName
                ColNew.SortMode = DataGridViewColumnSortMode.NotSortable
                ColNew.ValueType = dt.Columns(ColCount).DataType
                If UBound(ColumWidth) > 0 Then
                    If Not ColCount > UBound(ColumWidth) Then
                        ' A width entry that is not numeric makes CDbl throw, which ends the whole
                        ' fill through the Catch below.
                        If CDbl(ColumWidth(ColCount)) = 0 Then
                            ColNew.Visible = False
                        Else
                            ColNew.Width = CInt(ColumWidth(ColCount))
                        End If
                    End If
                End If

                ' Decimal and Double columns are right-aligned with an "N" format using Gdecimal
                ' places; e.g. Gdecimal 2 gives "N2", so 1234.5 shows with two decimals and group
                ' separators.
                If ColNew.ValueType.ToString = "System.Decimal" Or ColNew.ValueType.ToString = "System.Float" Or ColNew.ValueType.ToString = "System.float" _
                        Or ColNew.ValueType.ToString = "System.Numeric" Or ColNew.ValueType.ToString = "System.Double" Then
                    ColNew.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    ColNew.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    ColNew.DefaultCellStyle.Format = "N" & DCSApp.Gdecimal.ToString
                End If
                DGVsearch.Columns.Add(ColNew)
                Application.DoEvents()
            Next
            DGVsearch.ColumnHeadersVisible = True


            ' The first five columns are always hidden whatever the width list says, so every
            ' report query must return at least five leading key columns or this line throws.
            DGVsearch.Columns(0).Visible = False
            DGVsearch.Columns(1).Visible = False
            DGVsearch.Columns(2).Visible = False
            DGVsearch.Columns(3).Visible = False
            DGVsearch.Columns(4).Visible = False

            ' This keeps the grid's new-row placeholder, which is cloned below as a template row
            ' with the right set of cells; it also stays last, so the "Rows.Count - 2" indexes
            ' further down refer to the last real row.
            DGVsearch.AllowUserToAddRows = True
            Dim drow1 As DataGridViewRow
            ' mDuplicateRow is the current row's values of the duplicate columns joined together;
            ' mDuplicateRowold is the key of the last row that started a new group.
            Dim mDuplicateRow As String = ""
            Dim mDuplicateRowold As String = ""
            ' Accumulates per-column totals; cells of columns that are never summed stay Nothing.
            Dim drowtot As New DataGridViewRow

            Dim TotalCount As Long = dt.Rows.Count
            ' The extra 10 keeps the bar from reaching its maximum while rows are still being
            ' added.
            frmProgress.prg.Maximum = CInt(TotalCount + 10)
            frmProgress.lblStatus.Text = "Data Fetching progress. May Take Time... "
            drowtot = DirectCast(DGVsearch.Rows(0).Clone(), DataGridViewRow)

            Dim ProgressValue As Long = 1
            For Each dr In dt.Rows
                drow1 = New DataGridViewRow
                drow1 = DirectCast(DGVsearch.Rows(0).Clone(), DataGridViewRow)
                mDuplicateRow = ""
                ' Grid columns were built from dt in the same order, so cell j maps to field j.
                For j As Integer = 0 To drow1.Cells.Count - 1
                    drow1.Cells(j).Value = dr.Item(j)
                    ' Wrapping both the list and the name in commas makes this a whole-name,
                    ' case-insensitive match: ",PARTY,DATE," contains ",PARTY," but not ",PART,".
                    If InStr("," & strDuplicateFields.ToUpper & ",", "," & dt.Columns(j).ColumnName.ToString.ToUpper & ",") > 0 Then
                        mDuplicateRow = mDuplicateRow & dr.Item(j)

                    End If
                Next
                ' When the group key repeats, the grouped cells are blanked so a value shows only
                ' on the first row of its run; e.g. Party values A, A, B display as A, blank, B.
                ' The old key changes only when a new group starts.
                If mDuplicateRow = mDuplicateRowold Then
                    For i As Integer = 0 To drow1.Cells.Count - 1
                        If InStr("," & strDuplicateFields.ToUpper & ",", "," & dt.Columns(i).ColumnName.ToString.ToUpper & ",") > 0 Then
                            drow1.Cells(i).Value = ""
                        End If
                    Next
                Else
                    mDuplicateRowold = mDuplicateRow
                End If

                For i As Integer = 0 To drow1.Cells.Count - 1
                    'FORMAT CELL
                    If InStr("," & strFormatFields.ToUpper & ",", "," & dt.Columns(i).ColumnName.ToString.ToUpper & ",") > 0 Then
                        If Not IsDBNull(drow1.Cells(i).Value) Then
                            ' With btnType, a last-column value holding a space such as "1500 Dr"
                            ' keeps its suffix: only the number before the space is formatted, and
                            ' " Dr" is appended again.
                            If btnType Then
                                If i = drow1.Cells.Count - 1 And drow1.Cells(i).Value.ToString.Contains(" ") Then
                                    drow1.Cells(i).Value = Format(Val(Split(drow1.Cells(i).Value, " ")(0)), DCSApp.GBizAmt) & " " & Split(drow1.Cells(i).Value, " ")(1)
                                Else
                                    ' Val reads the leading number, so non-numeric text formats as
                                    ' zero.
                                    drow1.Cells(i).Value = Format(Val(drow1.Cells(i).Value), DCSApp.GBizAmt)
                                End If
                            Else
                                drow1.Cells(i).Value = Format(Val(drow1.Cells(i).Value), DCSApp.GBizAmt)
                            End If

                        End If
                    End If
                    ' Totals are taken from the cell after formatting, converted through Val, and
                    ' added into the same column of drowtot; DBNull cells are skipped.
                    If InStr("," & strTotalFields.ToUpper & ",", "," & dt.Columns(i).ColumnName.ToString.ToUpper & ",") > 0 Then
                        If Not IsDBNull(drow1.Cells(i).Value) Then
                            drowtot.Cells(i).Value = Val(drowtot.Cells(i).Value) + Val(drow1.Cells(i).Value)
                        End If
                    End If
                Next
                ' The progress counter starts at 1 and is advanced after each row, so the status
                ' shows rows added out of the table's row count.
                DGVsearch.Rows.Add(drow1)
                ProgressValue = ProgressValue + 1
                frmProgress.changeprgValue(ProgressValue)
                frmProgress.lblStatus.Text = "Data Fetching progress. May Take Time... " & ProgressValue.ToString & "/" & TotalCount.ToString
                Application.DoEvents()
            Next
            DGVsearch.AllowUserToResizeColumns = True
            ' Totals output is skipped entirely when no total fields are named, and execution
            ' falls through to the blank row and balance logic.
            If strTotalFields <> "" Then
                drow1 = New DataGridViewRow
                drow1 = DirectCast(DGVsearch.Rows(0).Clone(), DataGridViewRow)
                For i As Integer = 0 To dt.Columns.Count - 1
                    drow1.Cells(i).Value = ""
                Next
                DGVsearch.Rows.Add(drow1)

                ' Only columns that received a total are formatted; the others stay Nothing and
                ' display empty.
                For x = 0 To drowtot.Cells.Count - 1
                    If Not (drowtot.Cells(x).Value Is Nothing) Then
                        drowtot.Cells(x).Value = Format(drowtot.Cells(x).Value, DCSApp.GBizAmt)
                    End If
                Next
                DGVsearch.Rows.Add(drowtot)
                ' Rows.Count - 2 is the totals row just added (the last row is the new-row
                ' placeholder); column 0 is skipped because it is hidden.
                For x = 1 To DGVsearch.Columns.Count - 1
                    DGVsearch(x, DGVsearch.Rows.Count - 2).Style.BackColor = Color.LightGray
                Next
                ' With no cumulative-sum list the report ends here, scrolled to the bottom,
                ' without a balance line.
                If Len(StrCumilativesum) = 0 Then
                    DGVsearch.FirstDisplayedScrollingRowIndex = DGVsearch.Rows.Count - 1
                    Exit Sub
                End If
                drow1 = New DataGridViewRow
            End If
            ' This blank row receives the balance label and amount.
            DGVsearch.Rows.Add() ' add extra blank row 
            ' Sum of Dr/cr

            Dim endoftotalrow As Integer = DGVsearch.Rows.Count - 2
            ' endoftotalrow (set just above) is the blank row just added, and endoftotalrow - 1 is
            ' the totals row. totalfields is filled from index 1, one entry per matched
            ' cumulative-sum column.
            Dim totalfields(100) As String
            Dim totalfieldscount As Integer = 0
            If StrCumilativesum <> "" Then
                ' The appended comma guarantees a trailing empty element, which stops the inner
                ' search; e.g. "Debit,Credit" splits to "Debit", "Credit" and "".
                Dim sumMefs() As String = Split(StrCumilativesum & ",", ",")
                Dim FirstAmtCol As Integer = 0
                Dim mBalanceAmt As Double
                For j = 0 To UBound(sumMefs)
                    For i As Integer = 0 To DGVsearch.Columns.Count - 1
                        If sumMefs(j).ToUpper = "" Then Exit For
                        If DGVsearch.Columns(i).Name.ToUpper = sumMefs(j).ToUpper Then
                            ' Remembers the grid index of the first matched amount column, which
                            ' later positions the balance cell.
                            If Val(FirstAmtCol) = 0 Then FirstAmtCol = i
                            totalfieldscount = totalfieldscount + 1
                            ' Reads the value shown in the totals row of the matched column.
                            totalfields(totalfieldscount) = DGVsearch.Item(i, endoftotalrow - 1).Value
                            Exit For
                        End If
                    Next
                Next
                ' The array is declared with 101 slots, so Count is 101 and the first branch runs:
                ' balance = Val(first total) - Val(second total), with an unfilled slot counting
                ' as 0. For example, totals 5000 and 3200 give 1800.
                If totalfields.Count > 0 Then
                    If totalfields.Count > 1 Then
                        mBalanceAmt = Val(totalfields(1)) - Val(totalfields(2))
                    ElseIf totalfields.Count = 1 Then
                        mBalanceAmt = Val(totalfields(1))
                    End If
                Else
                    mBalanceAmt = 0
                End If
                ' Only with btnType is the balance written. The amount goes two columns to the
                ' right of the first amount column, or nearer if the grid ends sooner, and the
                ' label goes one column to the left of it; e.g. FirstAmtCol 7 in 10 columns puts
                ' the amount in 9 and the label in 8.
                If btnType Then
                    Dim mColumn = FirstAmtCol + 2
                    If FirstAmtCol + 2 < DGVsearch.Columns.Count Then
                        mColumn = FirstAmtCol + 2
                    ElseIf (FirstAmtCol + 1) < DGVsearch.Columns.Count Then
                        mColumn = FirstAmtCol + 1
                    ElseIf FirstAmtCol < DGVsearch.Columns.Count Then
                        mColumn = FirstAmtCol

                    End If
                    ' A non-negative balance is tagged Dr. A negative one is shown as its absolute
                    ' value tagged Cr, so -250 prints as the formatted 250 followed by " Cr".
                    If mBalanceAmt >= 0 And endoftotalrow > 0 Then
                        DGVsearch.Item(mColumn - 1, endoftotalrow).Value = "Balance Amount : "
                        DGVsearch.Item(mColumn, endoftotalrow).Value = Format(mBalanceAmt, DCSApp.GBizAmt) & " Dr"
                    Else
                        DGVsearch.Item(mColumn - 1, endoftotalrow).Value = "Balance Amount : "
                        DGVsearch.Item(mColumn, endoftotalrow).Value = Format(mBalanceAmt * -1, DCSApp.GBizAmt) & " Cr"
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Some error occured during the display of report." & vbCrLf & ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try


    End Sub
    ''' <summary>
    ''' Appends an empty row and then a totals row whose named columns hold the sum of every row
    ''' above, including the empty row, which adds 0.
    ''' </summary>
    Private Function AddTotalFields(ByVal dt As DataTable, ByVal strTotalFields As String) As DataTable

        Try
            Dim TotalFieldsSplit() As String = strTotalFields.Split(",")
            If Not TotalFieldsSplit.GetUpperBound(0) < 0 Then
                Dim rw As DataRow = dt.NewRow
                dt.Rows.Add(rw) 'create empty row
                rw = dt.NewRow
                For j = 0 To TotalFieldsSplit.GetUpperBound(0)
                    For I = 0 To dt.Rows.Count - 1
                        ' The & "" turns DBNull into an empty string so Val yields 0, and the
                        ' running sum is kept in rw itself; e.g. 100, 250 and a blank sum to 350.
                        rw.Item(TotalFieldsSplit(j).ToString) = Val(rw(TotalFieldsSplit(j).ToString) & "") _
                        + Val(dt.Rows(I).Item(TotalFieldsSplit(j).ToString) & "")
                    Next
                Next
                dt.Rows.Add(rw)
            End If
            Return dt

        Catch ex As Exception
            ' After the message the function falls through and returns Nothing.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Function
    ''' <summary>
    ''' Each keystroke passes the grid and the current text to SearchGridData.
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        Try
            SearchGridData(DGVsearch, txtSearch.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try
    End Sub
    ''' <summary>
    ''' The company, caption and criteria label texts are passed with the grid to exportGridToCSV.
    ''' </summary>
    Private Sub btnexcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        Me.Cursor = Cursors.WaitCursor
        exportGridToCSV(DGVsearch, lblCompanyName.Text, lblreportCaption.Text, lblCriteria.Text)
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Resets the print position so the preview starts from the first grid row, and asks for the
    ''' orientation before each preview.
    ''' </summary>
    Private Sub btnprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprint.Click
        Try
            mRow = 0
            newpage = True
            Dim pd As New PrintPreviewDialog
            pd.PrintPreviewControl.StartPage = 0
            pd.PrintPreviewControl.Zoom = 1.0 ' 1 zoom page
            If MsgBox("Do you want to change printer orientation to land scape", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                PrintDocument1.DefaultPageSettings.Landscape = True
            Else
                PrintDocument1.DefaultPageSettings.Landscape = False
            End If
            pd.Document = PrintDocument1
            pd.WindowState = FormWindowState.Maximized
            frmAccountsDisplay.JoinPreviewPrint(pd)
            pd.ShowDialog()
            ' The dialog is disposed after the modal preview closes.
            pd.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try
    End Sub
    ''' <summary>
    ''' The preview renders pages in one print run, and printing from the preview starts another.
    ''' Without this reset, the second run would begin at the row where the first one stopped.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        mRow = 0
        newpage = True
        PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1.0 ' 1 zoom page
    End Sub
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' A printer page under Mono places text in points and drops clipped text: the page is drawn in points, scaled from its 1/100 inch.
        If TypeOf PrintDocument1.PrintController Is StandardPrintController AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then e.Graphics.PageUnit = GraphicsUnit.Point : e.Graphics.ScaleTransform(0.72F, 0.72F)
        ' LineLimit draws only whole lines that fit the cell rectangle, and long text ends with an
        ' ellipsis.
        Dim myFormat As New StringFormat(StringFormatFlags.LineLimit Or StringFormatFlags.NoClip)
        myFormat.LineAlignment = StringAlignment.Center
        myFormat.Trimming = StringTrimming.EllipsisCharacter


        ' The company name and criteria are centred across the printable width at fixed offsets 40
        ' and 70 and are drawn on every page.
        Dim shRectHead As New Rectangle(40, 40, CInt(PrintDocument1.DefaultPageSettings.PrintableArea.Width), lblCriteria.Height * 4)
        Dim printFormatFirstRow As New StringFormat(StringFormatFlags.NoClip)
        printFormatFirstRow.Alignment = StringAlignment.Center
        printFormatFirstRow.LineAlignment = StringAlignment.Center
        Using headFont As New Font("Times New Roman", 18, FontStyle.Bold)
            e.Graphics.DrawString(DCSApp.CompanyName, headFont, Brushes.Black, _
                                  shRectHead, printFormatFirstRow)
        End Using
        shRectHead = New Rectangle(40, 70, CInt(PrintDocument1.DefaultPageSettings.PrintableArea.Width), lblCriteria.Height * 4)

        printFormatFirstRow.Alignment = StringAlignment.Center
        printFormatFirstRow.LineAlignment = StringAlignment.Center
        Using criteriaFont As New Font("Times New Roman", 10, FontStyle.Italic)
            e.Graphics.DrawString(lblCriteria.Text, criteriaFont, Brushes.Black, _
                                  shRectHead, printFormatFirstRow)
        End Using
        printFormatFirstRow.Alignment = StringAlignment.Near
        ' The grid body starts 30 units below the top margin on each page.
        Dim top As Integer = e.MarginBounds.Top + 30
        Dim Left As Integer
        Dim rowheight As Integer = 0
        Dim rect As Rectangle


        ' Headings are drawn only at the start of a page. The cells of row mRow supply the visible
        ' columns and their widths, and the text comes from the column headers.
        If newpage Then ' print the Column Heading
            Dim Currentrow As DataGridViewRow = DGVsearch.Rows(mRow)
            ' Each band starts 30 units left of the left margin, the same as the detail rows, so
            ' the columns line up.
            Left = e.MarginBounds.Left - 30

            For Each cell As DataGridViewCell In Currentrow.Cells
                If (cell.Visible) Then
                    rect = New Rectangle(Left, top, cell.Size.Width, cell.Size.Height)
                    e.Graphics.FillRectangle(Brushes.Gray, rect)
                    e.Graphics.DrawRectangle(Pens.Gray, rect)

                    'Alignment.
                    Select Case DGVsearch.Columns(cell.ColumnIndex).DefaultCellStyle.Alignment

                        ' Alignment follows the column's default style, so the amount columns
                        ' right-aligned in FillReportManual print right-aligned too; the small
                        ' offsets keep text off the cell border.
                        Case DataGridViewContentAlignment.MiddleRight, _
                        DataGridViewContentAlignment.BottomRight
                            myFormat.Alignment = StringAlignment.Far
                            rect.Offset(-1, 0)
                        Case DataGridViewContentAlignment.MiddleCenter, _
                             DataGridViewContentAlignment.BottomCenter
                            myFormat.Alignment = StringAlignment.Center
                        Case Else
                            myFormat.Alignment = StringAlignment.Near
                            rect.Offset(2, 0)
                    End Select
                    e.Graphics.DrawString(DGVsearch.Columns(cell.ColumnIndex).HeaderText, _
                    DGVsearch.Font, Brushes.Black, rect, myFormat)


                    Left = Left + rect.Width
                    rowheight = Math.Max(rowheight, rect.Height)
                End If
            Next
            top += rowheight
        End If
        newpage = False
        'Print the detail;
        Dim i As Integer
        ' Printing resumes at mRow and stops at the grid's new-row placeholder.
        For i = mRow To DGVsearch.RowCount - 1
            If DGVsearch.Rows(i).IsNewRow Then Exit For
            Dim CurrentRow As DataGridViewRow = DGVsearch.Rows(i)

            Left = e.MarginBounds.Left - 30
            rowheight = 0
            Left = e.MarginBounds.Left - 30
            For Each cell As DataGridViewCell In CurrentRow.Cells
                If (cell.Visible) Then
                    rect = New Rectangle(Left, top, cell.Size.Width, cell.Size.Height)
                    e.Graphics.DrawRectangle(Pens.LightGray, rect)
                    'Alignment.
                    Select Case DGVsearch.Columns(cell.ColumnIndex).DefaultCellStyle.Alignment

                        Case DataGridViewContentAlignment.MiddleRight, _
                        DataGridViewContentAlignment.BottomRight
                            myFormat.Alignment = StringAlignment.Far
                            rect.Offset(-1, 0)
                        Case DataGridViewContentAlignment.MiddleCenter, _
                             DataGridViewContentAlignment.BottomCenter
                            myFormat.Alignment = StringAlignment.Center
                        Case Else
                            myFormat.Alignment = StringAlignment.Near
                            rect.Offset(2, 0)
                    End Select
                    e.Graphics.DrawString(cell.FormattedValue.ToString(), _
                        DGVsearch.Font, Brushes.Black, rect, myFormat)
                    Left = Left + rect.Width
                    rowheight = Math.Max(rowheight, rect.Height)
                End If

            Next
            top += rowheight
            ' mRow is advanced after each printed row so the next page continues from the
            ' following one.
            mRow = i + 1
            ' added to fit in one page
            If top + rowheight > e.MarginBounds.Bottom Then
                e.HasMorePages = True
                newpage = True
                Exit For
            End If
        Next
        myFormat.Dispose()
        printFormatFirstRow.Dispose()


    End Sub

    Private Sub btnExportToExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Runs the query, starts Excel through late-bound COM, writes an instruction block in merged
    ''' cells A1:E5, column names in row 6 and the data below them, and colours cells in columns
    ''' named in the protected and foreign-key lists.
    ''' </summary>
    Private Sub ExportToExcel(ByVal tableName As String, ByVal Query As String, ByVal protectedColNames As String, ByVal FKColNames As String, ByVal HideCols As String)

        Try
            If Query = "" Then Exit Sub
            Dim dbconnect As New sqlControl
            dbconnect.Open(Query)

            Dim dt As DataTable = dbconnect.sqlDT

            Dim exlapp As Object, exlbook As Object, exlsheet As Object
            ' The file name joins the table name with the short time text with its colons removed.
            Dim fileName As String = "C:\ExampleVendor\" & tableName & Replace(TimeOfDay.ToShortTimeString(), ":", "") & ".xlsx"
            If IO.File.Exists(fileName) Then
                Dim answer As DialogResult = MessageBox.Show("Do you want to replace from the existing file?", "Export to Excel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If answer = Windows.Forms.DialogResult.Yes Then
                    IO.File.Delete(fileName)
                Else
                    Exit Sub
                End If
            End If
            ' CreateObject late binding needs Excel to be installed; if it is not, the exception
            ' is shown by the Catch.
            exlapp = CreateObject("Excel.Application")
            exlbook = exlapp.Workbooks.Add
            exlsheet = exlbook.ActiveSheet
            exlapp.Visible = True

            ' A second workbook is added, and all writing below goes to its active sheet.
            exlbook = exlapp.Workbooks.Add
            exlsheet = exlbook.ActiveSheet
            ' CREATE HEADER
            Dim col As Integer
            Dim rowcount As Integer
            Dim dcol As DataColumn
            Dim row As DataRow
            With dt
                col = 0
                ' rowcount starts at 5 and is incremented before each write at rowcount + 1, so
                ' the first data row lands in row 7, under the names in row 6.
                rowcount = 5
                exlsheet.Range("A1:E5").MergeCells = True
                exlsheet.Range("A1:E5").Value = "This Excel Sheet can be used to add or update values" & vbCrLf & _
                    "Columns With Color Should not be changed" & vbCrLf & " Foreign Keys Should Be Entered as in the software" & vbCrLf & " Do not Change Column Order or Positions while Importing"
                For Each dcol In .Columns
                    col += 1
                    exlsheet.Cells(6, col) = dcol.ColumnName
                Next
                ' start writing values from row 7
                For Each row In .Rows
                    rowcount += 1
                    col = 0
                    For Each dcol In .Columns
                        col += 1
                        exlsheet.Cells(rowcount + 1, col) = row(dcol.ColumnName)
                        ' Contains is a text search on the whole list string; the protected colour
                        ' is applied first and the foreign-key colour overrides it when both
                        ' match.
                        If protectedColNames.Contains(dcol.ColumnName) Then
                            exlsheet.Cells(rowcount + 1, col).Interior.Color = Color.IndianRed
                        End If

                        If FKColNames.Contains(dcol.ColumnName) Then
                            exlsheet.Cells(rowcount + 1, col).Interior.Color = Color.DarkSeaGreen
                        End If

                    Next
                Next
            End With
            exlsheet.Columns.AutoFit
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Runs whenever the grid's DataSource is set. It hides column 0 and bolds each total column in
    ''' the second-last row, which is the totals row from AddTotalFields because the new-row
    ''' placeholder is last.
    ''' </summary>
    Private Sub DGVsearch_DataBindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DGVsearch.DataBindingComplete
        Try

            If DGVsearch.Columns.Count > 1 Then
                DGVsearch.Columns(0).Visible = False
            End If
            Dim mTotalField() As String = mTotalFields.Split(",")
            If mTotalField.GetUpperBound(0) < 0 Then Exit Try
            For i As Integer = 0 To mTotalField.GetUpperBound(0)
                Dim totalcell As DataGridViewCell = DGVsearch(mTotalField(i).ToString, DGVsearch.Rows.Count - 2)
                Dim style1 As New DataGridViewCellStyle
                ' Keeps the cell's own font family and size when it has one, otherwise uses Tahoma
                ' 11, and makes it bold.
                If Not totalcell.Style.Font Is Nothing Then
                    style1.Font = New Font(totalcell.Style.Font.Name, totalcell.Style.Font.Size, FontStyle.Bold)
                Else
                    style1.Font = New Font("Tahoma", 11, FontStyle.Bold)
                End If

                totalcell.Style.ApplyStyle(style1)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try
    End Sub

    Private Sub btnHierarchy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnDataReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The style box is shown only on chart tabs. Each selection of a chart tab reruns that tab's
    ''' query and rebuilds its chart.
    ''' </summary>
    Private Sub TabControl1_Selected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabControl1.Selected
        Try
            cboGraphStyle.Visible = False
            If e.TabPage Is mTabpage1 Then
                GraphGenerated(Graph1, Graph1Query)
                cboGraphStyle.Visible = True
            ElseIf e.TabPage Is mTabpage2 Then
                GraphGenerated(Graph2, Graph2Query)
                cboGraphStyle.Visible = True
            ElseIf e.TabPage Is mTabpage3 Then
                GraphGenerated(Graph3, Graph3Query)
                cboGraphStyle.Visible = True
            ElseIf e.TabPage Is mTabpage4 Then
                GraphGenerated(Graph4, Graph4Query)
                cboGraphStyle.Visible = True
            ElseIf e.TabPage Is mTabpage5 Then
                GraphGenerated(Graph5, Graph5Query)
                cboGraphStyle.Visible = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try
    End Sub
    ''' <summary>
    ''' Gr is late-bound, so the chart members are resolved at run time. The spec is split on "~",
    ''' its SQL is run and bound, and a series named by element 1 is made to plot element 2 on X and
    ''' element 3 on Y, with the chart type read from the style box text.
    ''' </summary>
    Public Sub GraphGenerated(ByVal Gr As Object, ByVal strgraphQry As String)
        Try
            Dim arrsrtQry As String()
            Dim mgraph As New sqlControl
            arrsrtQry = Split(strgraphQry, "~")
            mgraph.Open(arrsrtQry(0))

            Gr.DataSource = mgraph.sqlDT
            Gr.DataBind()
            Gr.BackColor = My.Settings.MyBGColor

            ' A single leftover series from an earlier call is removed, so repeated calls keep one
            ' series named by the spec.
            If Gr.series.count = 1 Then
                Gr.series.removeAt(0)
            End If
            Gr.series.add(arrsrtQry(1))
            Gr.Series(arrsrtQry(1)).XValueMember = arrsrtQry(2)
            ' The X type is chosen from the X column name: one containing "DATE" (e.g. InvDate) is
            ' Date, one containing "TIME" is Time, and any other is String.
            If InStr(1, UCase(arrsrtQry(2)), "DATE") > 0 Then
                Gr.Series(arrsrtQry(1)).XValueType = DataVisualization.Charting.ChartValueType.Date
            ElseIf InStr(1, UCase(arrsrtQry(2)), "TIME") > 0 Then
                Gr.Series(arrsrtQry(1)).XValueType = DataVisualization.Charting.ChartValueType.Time
            Else
                Gr.Series(arrsrtQry(1)).XValueType = DataVisualization.Charting.ChartValueType.String
            End If
            Gr.Series(arrsrtQry(1)).YValueMembers = arrsrtQry(3)
            Gr.Series(arrsrtQry(1)).YValueType = DataVisualization.Charting.ChartValueType.Int32
            Gr.ChartAreas("ChartArea1").BackColor = My.Settings.MyBGColor
            ' If the style box has no selection, SelectedItem is Nothing and this throws into the
            ' Catch.
            Gr.Series(arrsrtQry(1)).ChartType = CType([Enum].Parse(GetType(DataVisualization.Charting.SeriesChartType), cboGraphStyle.SelectedItem.ToString, True), DataVisualization.Charting.SeriesChartType)

            Gr.Legends("Legend1").BackColor = My.Settings.MyBGColor
            Gr.Name = arrsrtQry(4)

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try
    End Sub


    ''' <summary>
    ''' Rebuilds the chart on the selected tab with the new style; on the grid tab nothing is
    ''' redrawn.
    ''' </summary>
    Private Sub cboGraphStyle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGraphStyle.SelectedIndexChanged
        Try
            If TabControl1.SelectedTab Is mTabpage1 Then
                GraphGenerated(Graph1, Graph1Query)
                cboGraphStyle.Visible = True
            ElseIf TabControl1.SelectedTab Is mTabpage2 Then
                Me.GraphGenerated(Graph2, Graph2Query)
                cboGraphStyle.Visible = True
            ElseIf TabControl1.SelectedTab Is mTabpage3 Then
                Me.GraphGenerated(Graph3, Graph3Query)
                cboGraphStyle.Visible = True
            ElseIf TabControl1.SelectedTab Is mTabpage4 Then
                Me.GraphGenerated(Graph4, Graph4Query)
                cboGraphStyle.Visible = True
            ElseIf TabControl1.SelectedTab Is mTabpage5 Then
                Me.GraphGenerated(Graph5, Graph5Query)
                cboGraphStyle.Visible = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try
    End Sub

    ''' <summary>
    ''' Hidden cell 0 holds the open type, and cells 1 and 2 hold ids; header clicks (row -1) are
    ''' ignored.
    ''' </summary>
    Private Sub DGVsearch_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVsearch.CellDoubleClick
        Try
            If e.RowIndex < 0 Then Exit Sub
            Dim nletMode As String = Convert.ToString(DGVsearch.Rows(e.RowIndex).Cells(0).Value)
            Dim mAutoId As Integer = Val(Convert.ToString(DGVsearch.Rows(e.RowIndex).Cells(1).Value))
            Dim mAutoId2 As Integer = Val(Convert.ToString(DGVsearch.Rows(e.RowIndex).Cells(2).Value))

            Dim mParentAutoID As Integer = 0
            Dim mstrwhere As String = String.Empty
            Dim mFilterText As String = String.Empty

            mFilterText = mstrFilter
            Select Case nletMode.ToUpper
                ' A voucher opens only when cell 2 holds a positive voucher type id, whose
                ' ParentID from tblVchType is passed to LoadForm with the voucher id from cell 1.
                Case "VoucherOpen".ToUpper
                    If mAutoId2 > 0 Then
                        mParentAutoID = GetTableValue("tblVchType", "ParentID", "where VchTypeID=" & mAutoId2)
                        LoadForm("", True, mAutoId, False, mAutoId2, mParentAutoID, False, False, Nothing, False, Nothing, "")
                    End If

                Case "SalesBillDetail".ToUpper, "PurchaseBillDetail".ToUpper
                    ' The filter uses column 1 unless its header is UniqueID. Failing that, when
                    ' column 5 is headed Date, the invoice date becomes an invariant day-month
                    ' name-year literal. Otherwise column 5's value is matched as text. These
                    ' assign the form's own mstrTotalField and mstrDateFilter, so later
                    ' double-clicks reuse them.
                    If DGVsearch.Columns(1).HeaderText <> "UniqueID" Then

                        ' ToSqlValue writes numbers as invariant literals and quotes everything
                        ' else.
                        mstrwhere = "and " & DGVsearch.Columns(1).HeaderText & "=" & ToSqlValue(DGVsearch.Rows(e.RowIndex).Cells(1).Value)
                        mFilterText += mstrwhere
                        mstrTotalField = "GrossAmt,ItemDiscountTotal,Discount,OtherExpense,BillAmt"
                    ElseIf DGVsearch.Columns(5).HeaderText = "Date" Then
                        Dim mInvDate As Date = DGVsearch.Rows(e.RowIndex).Cells(5).Value
                        Dim mInvText As String = mInvDate.ToString("dd-MMM-yyyy", Globalization.CultureInfo.InvariantCulture)
                        mstrDateFilter = "and InvDate='" & mInvText & "'"
                    Else
                        Dim mColName = DGVsearch.Columns(5).HeaderText
                        mstrwhere = "and " & mColName & "= " & ToSqlText(DGVsearch.Rows(e.RowIndex).Cells(5).Value)
                        mFilterText += mstrwhere
                        mstrTotalField = "GrossAmt,ItemDiscountTotal,Discount,OtherExpense,BillAmt"
                    End If

                    ' The query's leading columns make the child report's rows open vouchers:
                    ' 'VoucherOpen', InvId as id, VchTypeID as voucher type, then two filler
                    ' columns to fill the five hidden slots.
                    Dim mstrSearchQuery = "SELECT      'VoucherOpen' as OpenType,InvId as UniqueId,VchTypeID as VchTypeID,CCID,0 as Column5,InvNo,InvDate,InvTime,Party,MobileNo,MOP,State,Email,GrossAmt,ItemDiscountTotal,Discount,OtherExpense,BillAmt FROM   " & mstrReportType & " " & mFilterText & mstrDateFilter & " order  by InvId"
                    ' The child is shown before ShowReport so its Load runs first and stashes its
                    ' graph tabs.
                    Dim oFrm As New frmreportDisplay With {.MdiParent = frmMDIParent}
                    DockChildForm(oFrm, "full")
                    oFrm.Show()
                    ' The drill-down passes no graph specs and no cumulative-sum list, so the
                    ' child shows only the grid with its totals row.
                    oFrm.ShowReport(mstrSearchQuery, "", "", "", "", "", _
                        mstrheading, 0, mstrTotalField, mstrsqlFormatFields, mstrColumnWidth, mstrDuplicateFields, "", "", "", False, "", "")
                    oFrm.Show()
                    oFrm.Visible = True
                    oFrm.Focus()

                Case "ItemAnalysis".ToUpper
                    Dim mItemID As Integer = Val(DGVsearch.Rows(e.RowIndex).Cells(1).Value)
                    LoadForm("ITEMANALYSIS", True, mItemID, False, 0, 0, False, False, Nothing, False, Nothing, "")

                ' Filters the item table on column 1's header and id; for an HSNID row it also
                ' filters on TaxClassID from cell 2.
                Case "ItemDetailSales".ToUpper, "ItemDetailPurchase".ToUpper
                    Dim mWhere1 = ""
                    Dim mItemID As Integer = Val(DGVsearch.Rows(e.RowIndex).Cells(1).Value)
                    Dim mColName = DGVsearch.Columns(1).HeaderText.ToString
                    Dim mItemWhere As String = "and " & mColName & "=" & mItemID
                    Dim mWhere As String = mItemWhere
                    If mColName = "HSNID" Then
                        mWhere1 = "and TaxClassID=" & Val(DGVsearch.Rows(e.RowIndex).Cells(2).Value)
                        mWhere = mItemWhere & mWhere1
                    End If
                    ' Rows returned here carry 'ItemAnalysis' as their open type, so
                    ' double-clicking them opens the item analysis form. Only mstrFilter is used,
                    ' not the text built for bill drill-down.
                    Dim mstrSearchQuery As String = "SELECT      'ItemAnalysis' as OpenType,ItemId as UniqueId,0 as Column3,0 as column4,0 as Column5,ItemCode,ItemName,Manufacturer,Category,PLUNO,(PGNAME) as ProductGroupName,sum(Qty) as Qty,sum(Rate) as Rate,sum(ItemAmount) as ItemAmount,sum(ItemDiscount) as ItemDiscount,sum(iNetAmount) as iNetAmount from " & mstrReportType & "item " & mstrFilter & mstrDateFilter & mWhere & " group by ItemCode,ItemName,Manufacturer,Category,PLUNO,PGNAME,ItemID"
                    Dim oFrm As New frmreportDisplay With {.MdiParent = frmMDIParent}
                    DockChildForm(oFrm, "full")
                    oFrm.Show()
                    oFrm.ShowReport(mstrSearchQuery, "", "", "", "", "", _
                         mstrheading, 0, mstrTotalField, mstrsqlFormatFields, mstrColumnWidth, mstrDuplicateFields, "", "", "", False, "", "")
                    oFrm.Show()
                    oFrm.Visible = True
                    oFrm.Focus()
            End Select

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub



    ''' <summary>
    ''' Numeric types are written with the invariant culture so the decimal point is always ".",
    ''' e.g. 12.5 stays "12.5" whatever the locale; everything else is quoted as text.
    ''' </summary>
    Private Function ToSqlValue(ByVal value As Object) As String
        If TypeOf value Is Integer OrElse TypeOf value Is Long OrElse TypeOf value Is Short OrElse TypeOf value Is Byte _
            OrElse TypeOf value Is Decimal OrElse TypeOf value Is Double OrElse TypeOf value Is Single Then
            Return Convert.ToString(value, Globalization.CultureInfo.InvariantCulture)
        End If
        Return ToSqlText(value)
    End Function

    ''' <summary>
    ''' Nothing and DBNull become an empty literal; embedded single quotes are doubled, so it's
    ''' becomes 'it''s'.
    ''' </summary>
    Private Function ToSqlText(ByVal value As Object) As String
        Dim text As String = If(value Is Nothing OrElse IsDBNull(value), "", CStr(value))
        Return "'" & text.Replace("'", "''") & "'"
    End Function

    Private Sub DGVsearch_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVsearch.CellContentClick

    End Sub

    Private Sub btnrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Each click toggles Panel2 and brings it above the other controls.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Panel2.BringToFront()
        Panel2.Visible = Not Panel2.Visible
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
