' Rebuilds the recently used window list from a text file kept per company code, binds a chart to
' one of a few fixed sales queries for the application date, and wires mouse and hover events of
' many controls. FillRecent reads the file through ClsFileOperation, splits it into records and
' fills lsvOPenedWindows with the latest entries first. GraphGenerated chooses a query by name,
' runs it through sqlControl and rebuilds the given chart's series and title. Most mouse-up
' handlers forward to lblName_MouseUp, so the controls share one handler.
Imports dcs_Maintenence.clsDynamicMenu
Imports Newtonsoft.Json
Imports System.Text.RegularExpressions
Imports DCSCustomControls
Partial Public Class frmExplorer
    Inherits System.Windows.Forms.Form

    Public Sub FillRecent()
        ' Any runtime error in the routine jumps to L0.
        On Error GoTo L0
        Dim sttext As String

        Dim Cfile As New ClsFileOperation
        ' The file is created empty when missing, so the read below always has a file to open.
        If System.IO.File.Exists(Application.StartupPath & "\Resources\" & DCSApp.CompanyCode & "MRuLIst.txt") = False Then
            ' Dispose closes the stream returned by Create, so the file is not left locked for the
            ' read.
            System.IO.File.Create(Application.StartupPath & "\Resources\" & DCSApp.CompanyCode & "MRuLIst.txt").Dispose()
        End If
        ' The whole file text comes back as one string that is split into lines below.
        sttext = Cfile.FileOperation(Application.StartupPath & "\Resources\" & DCSApp.CompanyCode & "MRuLIst.txt", True, "", False)
        Dim strArrayLine As String()
        ' Splitting on Chr(13) alone leaves the Chr(10) of a CRLF pair at the start of the next
        ' line, which is why each field strips both characters.
        strArrayLine = Split(sttext, Chr(13))
        Dim strArrayData As String()
        Dim intIndex As Long
        Dim strWindow As String
        Dim reccode As Long, compcode As Long
        Dim mach As String, nameatt As String

        Dim strwindowArray(20) As String
        Dim strReccodeArray(20) As String
        Dim macharray(20) As String
        Dim compArray(20) As String
        Dim ADDEDARRAY(20) As String
        sttext = ""
        lsvOPenedWindows.Items.Clear()
        lsvOPenedWindows.View = View.SmallIcon
        Dim strwindowtextArray As String = ""
        For intIndex = UBound(strArrayLine) To 1 Step -1
            strArrayData = Split(strArrayLine(intIndex), "<|>")
            ' A line with no "<|>" separator, such as an empty trailing line, gives one element
            ' and is skipped.
            If UBound(strArrayData) > 0 Then
                strWindow = Replace(Replace(strArrayData(0), Chr(10), ""), Chr(13), "")
                ' The text is converted to Long on assignment; text that is not a number raises an
                ' error handled at L0.
                reccode = Replace(Replace(strArrayData(1), Chr(10), ""), Chr(13), "")
                compcode = Replace(Replace(strArrayData(2), Chr(10), ""), Chr(13), "")
                mach = Replace(Replace(strArrayData(3), Chr(10), ""), Chr(13), "")
                ' Val keeps only the leading number, so "12abc" becomes "12" and an empty field
                ' becomes "0", stored as text.
                nameatt = Val(Replace(Replace(strArrayData(4), Chr(10), ""), Chr(13), ""))
                Dim strAction As String
                ' The item key is the window name alone for "NEW", otherwise the name plus the
                ' attribute, e.g. "frmSales" and "3" give "frmSales3".
                If mach = "NEW" Then strAction = strWindow Else strAction = strWindow & nameatt.ToString
                ' The window names added so far are joined with ";". A window whose name already appears
                ' there is skipped, so only the first entry met for each window is listed.
                If InStr(strwindowtextArray & ";", (";" & strWindow & ";")) = 0 Then
                    If mach = "NEW" Then
                        lsvOPenedWindows.Items.Add(strAction, strWindow, 0)
                    Else
                        lsvOPenedWindows.Items.Add(strAction, strWindow, 1)
                    End If
                    ' The list grows as ";A;B", and the check above appends ";" and looks for
                    ' ";name;", so only whole names match and "Sales" is not found inside
                    ' ";SalesReturn;".
                    strwindowtextArray = strwindowtextArray & ";" & strWindow
                    ' Subitems are added in a fixed order: mode, record code, company code,
                    ' attribute.
                    lsvOPenedWindows.Items(lsvOPenedWindows.Items.Count - 1).SubItems.Add(mach)
                    lsvOPenedWindows.Items(lsvOPenedWindows.Items.Count - 1).SubItems.Add(reccode.ToString)
                    lsvOPenedWindows.Items(lsvOPenedWindows.Items.Count - 1).SubItems.Add(compcode.ToString)
                    lsvOPenedWindows.Items(lsvOPenedWindows.Items.Count - 1).SubItems.Add(nameatt.ToString)
                    ' The test runs after each add, so listing stops at the 21st item.
                    If lsvOPenedWindows.Items.Count > 20 Then Exit Sub
                End If
            End If
        Next intIndex
        ' Leaves before the L0 block on the normal path.
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        ' Resume Next continues after the failing statement once the message is shown.
        Resume Next

    End Sub

    Private Sub lblName_Click(sender As System.Object, e As System.EventArgs) Handles lblName.Click

    End Sub

    Private Sub txtSearch_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtSearch.TextChanged

    End Sub

    Private Sub TableLayoutPanel1_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles TableLayoutPanel1.MouseUp
        lblName_MouseUp(sender, e)
    End Sub

    Private Sub TableLayoutPanel2_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles tlpBUttons.MouseUp
        lblName_MouseUp(sender, e)
    End Sub

    Private Sub TableLayoutPanelDCS1_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles tlpExplorermenu.MouseUp
        lblName_MouseUp(sender, e)
    End Sub

    Private Sub TableLayoutPanelDCS2_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles TableLayoutPanelDCS2.MouseUp
        lblName_MouseUp(sender, e)
    End Sub

    ''' <summary>
    ''' With no Handles clause this runs only if attached with AddHandler; the same holds for the
    ''' next two panel handlers.
    ''' </summary>
    Private Sub PanelDCS1_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)
        lblName_MouseUp(sender, e)
    End Sub

    Private Sub Panel3_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)
        lblName_MouseUp(sender, e)
    End Sub

    Private Sub panelshockwave_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)
        lblName_MouseUp(sender, e)
    End Sub

    Private Sub DGVExplorer_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles DGVExplorer.MouseUp
        lblName_MouseUp(sender, e)
    End Sub

    Private Sub btnNew_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnNew.MouseUp
        lblName_MouseUp(sender, e)
    End Sub

    Private Sub btnShowtrans_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnShowtrans.MouseUp
        lblName_MouseUp(sender, e)
    End Sub

    Private Sub lblName_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles lblName.MouseUp

    End Sub

    ''' <summary>
    ''' Synchronisation runs only when IsWebConnected is True, and any error is shown with the
    ''' product name as the caption.
    ''' </summary>
    Private Sub lblCDKey_Click(sender As System.Object, e As System.EventArgs) Handles lblCDKey.Click
        Try
            If IsWebConnected = True Then
                SynchSoftwareDetails(True)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub lblCDKey_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles lblCDKey.MouseUp
        lblName_MouseUp(sender, e)
    End Sub

    Private Sub btnEdit_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnEdit.MouseHover
        ' SetToolTip registers the text for later hovers, unlike the Show calls further down,
        ' which display it at once.
        ToolTip1.SetToolTip(btnEdit, "Edit The WIndow")

    End Sub

    Private Sub btnEdit_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnEdit.MouseUp
        lblName_MouseUp(sender, e)

    End Sub

    Private Sub txtSearch_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles txtSearch.MouseUp
        lblName_MouseUp(sender, e)
    End Sub

    Private Sub btnSearch_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnSearch.MouseUp
        lblName_MouseUp(sender, e)
    End Sub

    ''' <summary>
    ''' Gr is typed Object, so every chart member below is resolved at run time and a missing member
    ''' raises an error caught at the end. Only "Daily Sales", "User Sales", "MOP Wise" and "Top 10
    ''' Category Sales" build a query; "None" or any other name leaves the text empty or Nothing,
    ''' which VB treats as equal to "", so the chart is left unchanged.
    ''' </summary>
    Public Sub GraphGenerated(ByVal Gr As Object, ByVal StrSqlQryType As String, ByVal StrChartType As String)
        Dim StrSqlText, strGroupByField, strYField, StrYfieldName As String
        Try
            If StrSqlQryType = "None" Then
                StrSqlText = ""
                strGroupByField = ""
                strYField = ""
                StrYfieldName = ""
            ElseIf StrSqlQryType = "Daily Sales" Then
                ' Every query keeps only rows with Cancelled = 0 on DCSApp.AppDate, formatted as
                ' dd-MMM-yyyy inside the SQL text.
                StrSqlText = "select invno , " & _
                             " BillAmt from tblsales where Cancelled = 0 " & _
                             " and Invdate= '" & Format(DCSApp.AppDate, "dd-MMM-yyyy") & "'"
                ' The group field becomes the X member, the Y field the Y member, and
                ' StrYfieldName the series name.
                strGroupByField = "invno"
                strYField = "BillAmt"
                StrYfieldName = "BillAmt"
            ElseIf StrSqlQryType = "User Sales" Then
                StrSqlText = "select UserName , Sum(Billamt) as BillAmt from tblsales inner join tbluserMaster " & _
                             " on tbluserMaster.UserId = Tblsales.UserId " & _
                             " where Cancelled = 0 " & _
                             " and Invdate  = '" & Format(DCSApp.AppDate, "dd-MMM-yyyy") & "' group by USERNAME"
                strGroupByField = "UserName"
                strYField = "BillAmt"
                StrYfieldName = "BillAmt"
            ElseIf StrSqlQryType = "MOP Wise" Then
                StrSqlText = "select MOP , Sum(Billamt) as BillAmt from tblsales  " & _
                             " where Cancelled = 0 " & _
                             " and Invdate  = '" & Format(DCSApp.AppDate, "dd-MMM-yyyy") & "' Group by MOP"
                strGroupByField = "MOP"
                strYField = "BillAmt"
                StrYfieldName = "BillAmt"
            ElseIf StrSqlQryType = "Top 10  Category Sales" Then
                StrSqlText = "select category , sum(InetAmount) as InetAmount from tblsales " & _
                             "inner Join tblsalesItem  on tblsalesItem.Invid =tblsales.Invid " & _
                             "inner Join tblitemmaster on tblitemmaster.ItemId = tblsalesItem.ItemId  " & _
                             " inner join tblCategories  on tblCategories.CategoryId = TblItemmaster.CategoryId " & _
                             " where Cancelled = 0  " & _
                             " and Invdate  = '" & Format(DCSApp.AppDate, "dd-MMM-yyyy") & "' group by category  "
                strGroupByField = "category"
                strYField = "InetAmount"
                StrYfieldName = "InetAmount"

            End If
            If StrSqlText <> "" Then

                Dim SqlCon As New sqlControl
                SqlCon.Open(StrSqlText)
                Gr.DataSource = SqlCon.sqlDT
                Gr.DataBind()
                Gr.BackColor = My.Settings.MyBGColor
                ' The series and the title are removed only when exactly one exists, so on
                ' repeated calls the new "BillAmt" or "InetAmount" series and "Title1" title do
                ' not clash with the ones added last time.
                If Gr.series.count = 1 Then Gr.series.removeAt(0)
                If Gr.Titles.count = 1 Then Gr.Titles.removeAt(0)
                Gr.series.add(StrYfieldName)
                Gr.Series(StrYfieldName).XValueMember = strGroupByField
                ' The X value type follows the field name: DATE is tested first, then TIME, else
                ' String. None of the four queries use such a name, e.g. "invno" gives String.
                If InStr(1, UCase(strGroupByField), "DATE") > 0 Then

                    Gr.Series(StrYfieldName).XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Date

                ElseIf InStr(1, UCase(strGroupByField), "TIME") > 0 Then
                    Gr.Series(StrYfieldName).XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Time
                Else
                    Gr.Series(StrYfieldName).XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.String

                End If
                Gr.Series(StrYfieldName).YValueMembers = strYField
                ' Y values are read as Int32 for every query.
                Gr.Series(StrYfieldName).YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Int32
                Gr.ChartAreas("ChartArea1").BackColor = My.Settings.MyBGColor
                ' The chart type name is parsed ignoring case, so "pie" gives SeriesChartType.Pie;
                ' an unknown name throws and reaches the Catch.
                Gr.Series(StrYfieldName).ChartType = CType([Enum].Parse(GetType(System.Windows.Forms.DataVisualization.Charting.SeriesChartType), StrChartType, True), System.Windows.Forms.DataVisualization.Charting.SeriesChartType)
                Gr.Legends("Legend1").BackColor = My.Settings.MyBGColor
                ' The chart control takes the query type as its name, and the same text becomes
                ' the title.
                Gr.Name = StrSqlQryType
                Gr.Titles.Add("Title1")
                Gr.Titles("Title1").text = StrSqlQryType
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try


    End Sub

    Private Sub btnNew_MouseHover(sender As Object, e As EventArgs) Handles btnNew.MouseHover
        ToolTip1.Show("Open New Window", btnNew)
    End Sub

    Private Sub btnSearch_MouseHover(sender As Object, e As EventArgs) Handles btnSearch.MouseHover
        ToolTip1.Show("Intelo Search Assistant", btnSearch)
    End Sub

    Private Sub lsvOPenedWindows_MouseHover(sender As Object, e As EventArgs) Handles lsvOPenedWindows.MouseHover
        ToolTip1.Show("Recently Used Window List.You Can Double Click To Open The Window And Right Click To Get the Settings", lsvOPenedWindows)
    End Sub

    Private Sub btnShowtrans_MouseHover(sender As Object, e As EventArgs) Handles btnShowtrans.MouseHover
        ToolTip1.Show("Home", btnShowtrans)
    End Sub

    ''' <summary>
    ''' With no Handles clause this runs only when attached to a BackgroundWorker's DoWork, and then
    ''' on a worker thread.
    ''' </summary>
    Public Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        InitExplorer()
    End Sub

    Private Sub frmExplorer_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' Invalidate repaints the whole form after each resize.
        Me.Invalidate()
    End Sub

    Private Sub PictureBox1_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox1.Click
        ' Process.Start hands the address to the shell, which opens it in the default browser.
        Process.Start("https://demo.example/")
    End Sub

    ''' <summary>
    ''' Each open form is brought forward except the MDI parent, this form, forms with an empty name
    ''' and the login form; any error during the loop is ignored.
    ''' </summary>
    Private Sub frmExplorer_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        Try
            For i As Integer = 0 To Application.OpenForms.Count - 1
                If Application.OpenForms.Item(i).Name <> "frmMDIParent" And Application.OpenForms.Item(i).Name <> Me.Name And Application.OpenForms.Item(i).Name <> "" And Application.OpenForms.Item(i).Name <> "frmlogin" Then
                    Application.OpenForms.Item(i).BringToFront()
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub
End Class
