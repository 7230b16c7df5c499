''' <summary>
''' Item View: the item look-up side window (menu ITEM VIEW, and the item analysis search box). Typing
''' filters the item list; the selected item's batches with their stock and its latest stock movements
''' show below. Enter hands the item to the item analysis window that opened this one (CONTROLPASSED
''' and frmMyitemanalysis), or opens the item analysis when nothing is waiting for an item.
''' </summary>
Public Class FRMITEMSUBWINDOW
    Public frmMyitemanalysis As frmItemAnalysis
    Private mControlPassed As TextBox
    Private rsbind As New sqlControl
    Private rsStock As New sqlControl
    Private rsHistory As New sqlControl
    Private mLoadedItemID As Long = -1

    Private Const ItemQuery As String = "select ItemID, ItemCode, ItemName, Category, MnfName as Manufacturer, MRP, AvgSRate1 as SRate, QOH, " &
        "ItemCode + ' ' + ItemName + ' ' + isnull(Category,'') + ' ' + isnull(MnfName,'') + ' ' + isnull(UPC,'') as Anywhere from VwItemSubWindow where ActiveStatus=1 order by ItemName"

    ''' <summary>The box waiting for the item; setting it starts the search with the text typed there.</summary>
    Public Property CONTROLPASSED As TextBox
        Get
            Return mControlPassed
        End Get
        Set(ByVal value As TextBox)
            mControlPassed = value
            If value IsNot Nothing Then
                txtSearch.Text = value.Text
                txtSearch.SelectionStart = txtSearch.Text.Length
            End If
        End Set
    End Property

    ''' <summary>
    ''' (Re)loads the item list. The callers pass no query, so mySearchQuery is used only when given.
    ''' A caller waiting for an item sets CONTROLPASSED after this call.
    ''' </summary>
    Public Sub SetFormType(ByVal Myform As Form, ByVal mySearchQuery As String, ByVal vchtype As String, ByVal vchtypeID As Integer)
        Try
            mControlPassed = Nothing
            frmMyitemanalysis = Nothing
            rsbind.Open(If(mySearchQuery = "", ItemQuery, mySearchQuery))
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
            lblcaption.Text = "Search " & If(vchtype = "", "Item", vchtype)
            txtSearch.Text = ""
            txtSearch.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Function SelectedItemID() As Long
        If DGVsearch.CurrentRow Is Nothing OrElse Not DGVsearch.Columns.Contains("ItemID") Then Return 0
        Return CLng(Val(DGVsearch.CurrentRow.Cells("ItemID").Value & ""))
    End Function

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

    ''' <summary>Shows the selected item's batches with stock and its latest 100 stock movements.</summary>
    Private Sub DGVsearch_SelectionChanged(sender As Object, e As EventArgs) Handles DGVsearch.SelectionChanged
        Dim itemID As Long = SelectedItemID()
        If itemID = mLoadedItemID Then Exit Sub
        mLoadedItemID = itemID
        lblItemName.Text = If(itemID = 0, "", DGVsearch.CurrentRow.Cells("ItemCode").Value & " - " & DGVsearch.CurrentRow.Cells("ItemName").Value)
        rsStock.AddParam("@ItemID", itemID)
        rsStock.Open("select BatchUnique as Batch, BatchCode, MRP, Prate, Crate, Srate1, Qty as Stock, Expirydate from tblItemStock where ItemID=@ItemID and isnull(ActiveStatus,1)=1 order by BatchUnique")
        dgvStock.DataSource = rsStock.sqlDT
        rsHistory.AddParam("@ItemID", itemID)
        rsHistory.Open("select top 100 VchDate as Date, Vchtype as Voucher, RefId as Ref, BatchUnique as Batch, QtyIN as [In], QtyOut as [Out], Prate, Srate, MRP from tblItemHistory where ItemID=@ItemID order by VchDate desc, ID desc")
        dgvHistory.DataSource = rsHistory.sqlDT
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
        Dim itemID As Long = SelectedItemID()
        If itemID = 0 Then Exit Sub
        If frmMyitemanalysis IsNot Nothing AndAlso Not frmMyitemanalysis.IsDisposed AndAlso mControlPassed IsNot Nothing AndAlso Not mControlPassed.IsDisposed Then
            mControlPassed.Text = DGVsearch.CurrentRow.Cells("ItemCode").Value & ""
            mControlPassed.Tag = itemID
            Me.Hide()
            frmMyitemanalysis.Loadwindow(CInt(itemID))
            frmMyitemanalysis.Activate()
        Else
            btnAnalysis_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub btnAnalysis_Click(sender As Object, e As EventArgs) Handles btnAnalysis.Click
        Dim itemID As Long = SelectedItemID()
        If itemID = 0 Then Exit Sub
        frmItemAnalysis.MdiParent = frmMDIParent
        frmItemAnalysis.Show()
        frmItemAnalysis.Loadwindow(CInt(itemID))
        frmItemAnalysis.Focus()
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        Dim itemID As Long = SelectedItemID()
        If itemID > 0 Then LoadForm("ITEMMASTER", True, itemID)
    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        LoadForm("ITEMMASTER", False, 0)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub FRMITEMSUBWINDOW_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F3 : btnNew_Click(sender, e)
            Case Keys.F4 : btnEdit_Click(sender, e)
            Case Keys.F6 : btnAnalysis_Click(sender, e)
            Case Keys.Escape : Me.Hide()
        End Select
    End Sub

    Private Sub FRMITEMSUBWINDOW_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        txtSearch.Focus()
    End Sub

    ''' <summary>The item analysis window shows this window without SetFormType, so the list loads here when empty.</summary>
    Private Sub FRMITEMSUBWINDOW_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ws As New WindowStyles
        ws.changewindowColor(Me)
        ws.GridDefaultsStyle2(DGVsearch)
        If rsbind.sqlDT.Columns.Count = 0 Then SetFormType(frmMDIParent, "", "", 1)
    End Sub
End Class
