''' <summary>
''' E-store: the company's active items with their e-store rate (one chosen price list; 1 to 5 are
''' tblItemStock.Srate1 to Srate5, 6 is MRP) and category, posted as JSON {"Items":[...]} to the
''' e-commerce address the Ecommerce Synchronisation window keeps (application setting EcommerceUri).
''' </summary>
Public Class frmOnlineIntegration2
    ''' <summary>
    ''' btnUpload posts this object's sqlDT, so the upload sends the result of the last LoadItems
    ''' call. It starts as a new instance so that btnUpload can read RecordCount before any load has
    ''' run.
    ''' </summary>
    Private mItems As New sqlControl
    ''' <summary>
    ''' Stays False while Load fills the combos, so the SelectedIndexChanged events raised during
    ''' filling do not each reload the grid; Load then calls LoadItems once itself.
    ''' </summary>
    Private mblnLoaded As Boolean

    Private Sub LoadItems()
        Try
            If cmbPriceList.SelectedIndex < 0 Then Exit Sub
            Dim PLID As Long = cmbPriceList.ItemData(cmbPriceList.SelectedIndex)
            ' For example, PLID 3 gives "s.Srate3"; PLID 6, or any id outside 1 to 5, falls back
            ' to "s.MRP". The column name is joined into the SQL text, but it is built only from
            ' fixed text and a number from 1 to 5.
            Dim strRate As String = If(PLID >= 1 And PLID <= 5, "s.Srate" & PLID, "s.MRP")
            mItems = New sqlControl
            ' Data 0 is the "<ALL>" entry added in Load; the query's "@CategoryID = 0" test then
            ' drops the category filter.
            mItems.AddParam("@CategoryID", If(cmbCategory.SelectedIndex < 0, 0, cmbCategory.ItemData(cmbCategory.SelectedIndex)))
            ' Only base unit rows (UnitID 0) are read, and an item with a null ActiveStatus counts
            ' as active. The left join keeps items with no category, and their Category is null.
            mItems.bind("SELECT m.ItemID, m.ItemCode, m.ItemName, c.Category, s.BatchUnique, s.MRP, " & strRate & " AS Rate " &
                        "FROM tblItemMaster m INNER JOIN tblItemStock s ON s.ItemID = m.ItemID LEFT OUTER JOIN tblCategories c ON c.CategoryID = m.CategoryID " &
                        "WHERE s.UnitID = 0 AND isnull(m.ActiveStatus,1) = 1 AND (@CategoryID = 0 OR m.CategoryID = @CategoryID) ORDER BY m.ItemName", dgvItems)
            lblStatus.Text = mItems.RecordCount & " item(s) for the e-store"
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub cmbPriceList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPriceList.SelectedIndexChanged, cmbCategory.SelectedIndexChanged
        If mblnLoaded Then LoadItems()
    End Sub

    Private Sub btnUpload_Click(sender As Object, e As EventArgs) Handles btnUpload.Click
        Try
            If mItems.RecordCount = 0 Then Exit Sub
            If Not IsConnectionAvailable() Then
                MessageBox.Show("Internet connection is not Available.", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' A blank or malformed address makes the Uri constructor throw before the setting is
            ' saved, so a bad address is not stored.
            Dim uri As New Uri(Trim(txtUri.Text))
            AppSettingsManage("EcommerceUri", True, txtUri.Text)
            Me.Cursor = Cursors.WaitCursor
            Using client As New System.Net.WebClient
                client.Encoding = System.Text.Encoding.UTF8
                client.Headers(System.Net.HttpRequestHeader.ContentType) = "application/json"
                ' Json.NET writes the DataTable as an array of objects keyed by column name; the
                ' server's reply text is shown in lblStatus.
                lblStatus.Text = client.UploadString(uri, "POST", "{""Items"":" & Newtonsoft.Json.JsonConvert.SerializeObject(mItems.sqlDT) & "}")
            End Using
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            lblStatus.Text = ex.Message
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmOnlineIntegration2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim ws As New WindowStyles
            ws.changewindowColor(Me)
            txtUri.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.TYPE_NORMAL
            txtUri.Text = AppSettingsManage("EcommerceUri", False, "")
            mblnLoaded = False
            loadcontrol(cmbPriceList, "Select PLID, PriceListName from tblPriceList where ActiveStatus=1 order by PLID", False, False, False, False)
            cmbCategory.Items.Clear()
            ' Item data 0 matches the "@CategoryID = 0" test in LoadItems.
            cmbCategory.AddItem("<ALL>", 0)
            loadcontrol(cmbCategory, "Select CategoryID, Category from tblCategories order by Category", False, True, False, False)
            cmbCategory.SelectedIndex = 0
            mblnLoaded = True
            LoadItems()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
End Class
