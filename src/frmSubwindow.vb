''' <summary>
''' The item look-up window of the masters, offers and reports. The caller sets CONTROLPASSED (the box
''' that gets the item) and its own form field, then calls SetFormType. Typing filters the item list;
''' Enter or a double click writes the item's ItemID into CONTROLPASSED.Tag and its ItemCode into
''' CONTROLPASSED.Text, which the callers look up by code, and hides the window.
''' </summary>
Public Class frmSubwindow
    Public CONTROLPASSED As TextBox
    Public frmOffers As frmOffers
    Public frmMyGoupItem As frmGroupItem
    Public frmreport As frmMyreports

    Public MSearchFormtype As String
    Public MSearchQuery As String = ""
    Public MVchtypeID As Integer
    Private MyCallingForm As Form
    ''' <summary>Holds the loaded list; filtering its binding source narrows the grid without a new query.</summary>
    Private rsbind As New sqlControl
    ''' <summary>
    ''' Set while the picked item is written to the caller's box: the callers' TextChanged handlers
    ''' show this window again, and SetFormType then leaves it alone so that it can be hidden.
    ''' </summary>
    Private mPicking As Boolean

    Private Const ItemQuery As String = "select ItemID, ItemCode, ItemName, Category, MnfName as Manufacturer, MRP, AvgSRate1 as SRate, QOH, " &
        "ItemCode + ' ' + ItemName + ' ' + isnull(Category,'') + ' ' + isnull(MnfName,'') + ' ' + isnull(UPC,'') as Anywhere from VwItemSubWindow where ActiveStatus=1 order by ItemName"

    ''' <summary>
    ''' Loads the list (the items, or mySearchQuery when one is given) the first time or when the
    ''' query changes, and starts the search with the text already typed in CONTROLPASSED.
    ''' </summary>
    Public Sub SetFormType(ByVal Myform As Form, ByVal mySearchQuery As String, ByVal vchtype As String, ByVal vchtypeID As Integer)
        If mPicking Then Exit Sub
        Try
            MyCallingForm = Myform
            MSearchFormtype = vchtype
            MVchtypeID = vchtypeID
            If mySearchQuery = "" Then mySearchQuery = ItemQuery
            If mySearchQuery <> MSearchQuery Or rsbind.sqlDT.Rows.Count = 0 Then
                MSearchQuery = mySearchQuery
                rsbind.Open(MSearchQuery)
                DGVsearch.DataSource = rsbind.bsData
                cboSearchType.Items.Clear()
                cboSearchType.Items.Add("AnyWhere")
                For Each c As DataColumn In rsbind.sqlDT.Columns
                    If c.Ordinal > 0 And c.ColumnName <> "Anywhere" Then cboSearchType.Items.Add(c.ColumnName)
                Next
                cboSearchType.SelectedIndex = 0
                If DGVsearch.Columns.Contains("Anywhere") Then DGVsearch.Columns("Anywhere").Visible = False
                If DGVsearch.Columns.Count > 1 Then DGVsearch.Columns(0).Visible = False
                If DGVsearch.Columns.Contains("ItemName") Then DGVsearch.Columns("ItemName").Width = 260
            End If
            lblcaption.Text = "Search " & If(vchtype = "", "Item", vchtype)
            txtSearch.Text = If(CONTROLPASSED IsNot Nothing, CONTROLPASSED.Text, "")
            txtSearch.SelectionStart = txtSearch.Text.Length
            txtSearch.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged
        Try
            If rsbind.sqlDT.Columns.Count = 0 Then Exit Sub
            ' Quotes are doubled and the LIKE wildcard characters dropped, so the text is matched as typed.
            Dim text As String = txtSearch.Text.Replace("'", "''")
            For Each ch As String In {"[", "]", "%", "*"}
                text = text.Replace(ch, "")
            Next
            If cboSearchType.SelectedIndex <= 0 Then
                rsbind.Filter(String.Format("Anywhere like '%{0}%'", text))
            ElseIf rsbind.sqlDT.Columns(cboSearchType.Text).DataType Is GetType(String) Then
                rsbind.Filter(String.Format("[{0}] like '%{1}%'", cboSearchType.Text, text))
            ElseIf txtSearch.Text = "" Then
                rsbind.Filter("")
            Else
                rsbind.Filter(String.Format("[{0}] = {1}", cboSearchType.Text, Val(txtSearch.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)))
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cboSearchType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSearchType.SelectedIndexChanged
        txtSearch_TextChanged(sender, e)
    End Sub

    ''' <summary>Up and Down move through the list while the typing stays in the search box; Enter picks.</summary>
    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            e.SuppressKeyPress = True
            PickItem()
        ElseIf (e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up) And DGVsearch.Rows.Count > 0 Then
            Dim i As Integer = If(DGVsearch.CurrentRow Is Nothing, 0, DGVsearch.CurrentRow.Index + If(e.KeyCode = Keys.Down, 1, -1))
            i = Math.Max(0, Math.Min(DGVsearch.Rows.Count - 1, i))
            DGVsearch.CurrentCell = DGVsearch.Rows(i).Cells(DGVsearch.Columns.GetFirstColumn(DataGridViewElementStates.Visible).Index)
            e.Handled = True
        End If
    End Sub

    Private Sub DGVsearch_SelectionChanged(sender As Object, e As EventArgs) Handles DGVsearch.SelectionChanged
        If DGVsearch.CurrentRow Is Nothing OrElse Not DGVsearch.Columns.Contains("ItemCode") Then Exit Sub
        lblItemName.Text = DGVsearch.CurrentRow.Cells("ItemCode").Value & " - " & DGVsearch.CurrentRow.Cells("ItemName").Value
    End Sub

    Private Sub DGVsearch_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVsearch.CellDoubleClick
        If e.RowIndex >= 0 Then PickItem()
    End Sub

    Private Sub DGVsearch_KeyDown(sender As Object, e As KeyEventArgs) Handles DGVsearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            PickItem()
        End If
    End Sub

    Private Sub PickItem()
        If DGVsearch.CurrentRow Is Nothing OrElse Not DGVsearch.Columns.Contains("ItemCode") Then Exit Sub
        Dim row As DataGridViewRow = DGVsearch.CurrentRow
        If CONTROLPASSED IsNot Nothing Then
            mPicking = True
            Try
                CONTROLPASSED.Tag = Val(row.Cells("ItemID").Value & "")
                CONTROLPASSED.Text = row.Cells("ItemCode").Value & ""
            Finally
                mPicking = False
            End Try
        End If
        Me.Hide()
        If CONTROLPASSED IsNot Nothing AndAlso CONTROLPASSED.FindForm() IsNot Nothing Then
            CONTROLPASSED.FindForm().Activate()
            If CONTROLPASSED.Enabled And CONTROLPASSED.Visible Then CONTROLPASSED.Focus()
        End If
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub frmSubwindow_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Hide()
    End Sub

    Private Sub frmSubwindow_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        txtSearch.Focus()
    End Sub

    Private Sub frmSubwindow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ws As New WindowStyles
        ws.changewindowColor(Me)
        ws.GridDefaultsStyle2(DGVsearch)
    End Sub
End Class
