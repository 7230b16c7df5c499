' Sets up the data migration wizard on load and supplies its item import sources. Load creates the
' three sqlControl connections, applies language and colours, starts the log and fills
' dgvMigrationType with one row per source, each tagged with a code. Load then checks whether the
' migratedata table already holds rows, so an earlier migration can be reopened. The two 5.4
' imports query the old company through OldCn, bind the result to dgvExcel and then call
' ValidateItems; Excel import hands the chosen file to ExcelMigration.
Imports System.Data.OleDb
Imports System.Drawing.Imaging
Partial Public Class frmDataMigration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A server change goes through ClearCompany, so company state picked for the earlier server is
    ''' reset.
    ''' </summary>
    Private Sub cmbServer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbServer.SelectedIndexChanged
        ClearCompany()
    End Sub
    Private Sub cmbCompany_Click(sender As Object, e As EventArgs) Handles cmbCompany.Click
    End Sub
    ''' <summary>
    ''' Editing the client ID resets company state the same way a server change does.
    ''' </summary>
    Private Sub txtClientID_TextChanged(sender As Object, e As EventArgs) Handles txtClientID.TextChanged
        ClearCompany()
    End Sub
    ''' <summary>
    ''' After stepping back there is always a later step, so Next is enabled again.
    ''' </summary>
    Private Sub btnPrevious_Click(sender As Object, e As EventArgs) Handles btnPrevious.Click
        MoveBackward()
        btnNext.Enabled = True
    End Sub
    Private Sub btnExceltemplate_Click(sender As Object, e As EventArgs) Handles btnExceltemplate.Click
        Try
            Dim strStringName As String = ""
            Dim strHeader As String = ""
            Dim strSortOption As String = ""
            Dim strFilename As String = ""
            ' isnull turns a missing BlnExpiry into 0 in the export. Rows come out ordered by
            ' ItemCode, and that sort key is passed to ExportToExcel twice along with the header
            ' marker.
            strStringName = "SELECT ItemCode,ItemName,Category,MnfName,Description,isnull(BlnExpiry,0) as BlnExpiry,PLUNo,HSNCODE,VAT,CGSTTaxPer,SGSTTaxPer,IGSTTaxPer,CessPer,BatchCode,Expirydate,RateInclusive,RateInclusivePurchase,QOH,MRP,Prate,Crate,Srate1,Srate2,Srate3,Srate4,Srate5,ItemCodeUniCode,ItemNameUniCode,Rack,Unit,ccname FROM migrateData ORDER BY ItemCode "
            strHeader = ",ItemCode,"
            strFilename = "ItemCode"
            strSortOption = "ItemCode"
            ExportToExcel("migrateDATA", strStringName, strHeader, strSortOption, strSortOption)
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub btnImportData_Click(sender As Object, e As EventArgs) Handles btnImportData.Click
        LoadDataFromCompany()
    End Sub
    Private Function ImportFromExcel() As Boolean
        Try
            ' An empty path skips ExcelMigration but still returns True; only an exception returns
            ' False.
            If txtExcelFile.Text <> "" Then
                ExcelMigration(txtExcelFile.Text)
            End If
            Return True
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try
    End Function
    Private Function ImportFromStd54Dubai() As Boolean
        Try
            ' A company must be selected first; without one the method returns False before any
            ' query runs.
            If cmbCompany.SelectedIndex < 0 Then
                MsgBox("Please choose a company to proceed.")
                Return False
            End If
            ' Maximum is set before the progress value moves to 20, 40 and 50. DoEvents lets the
            ' status label repaint before the query blocks the UI thread.
            pbTemp.Value = 0
            pbTemp.Maximum = 100
            pbTemp.Value = 20
            lblImportStatus.Text = "Trying to fetch items and batch from " & cmbCompany.Text
            Application.DoEvents()
            ' Same query as ImportFromStd54, plus the extra batchcodepiece column. Spaces are
            ' stripped from ItemCode, and a missing PLUNo falls back to the item id. GST is split:
            ' gstper 18 gives VAT 18, CGST 9, SGST 9 and IGST 18. Srate1 and Srate2 come from
            ' srate, while Srate3 to Srate5 repeat MRP. The left join keeps items with no stock
            ' row, with QOH 0 and an empty BatchCode. The category match in WHERE drops items
            ' whose CategoryID has no row in tblCategories.
            OldCn.Open(" SELECT replace(ItemCode,' ','') as ItemCode,ItemName,isnull(Category,'') as Category,isnull(Manufacturer,'') as MnfName,isnull(Description,'') as Description,'No' AS BlnExpiry,isnull(PLUNo,tblitemmaster.itemid) as PLUNo,'' as HSNCODE,isnull(gstper,0) as VAT,isnull(gstper,0)/2 as CGSTTaxPer,isnull(gstper,0)/2 as SGSTTaxPer,isnull(gstper,0) as IGSTTaxPer,isnull(itemcessper,0) as CessPer,isnull(BatchCode,'') as BatchCode,'31-Dec-2050' as Expirydate,case when isnull(RateInclusive,0)=1 then 'Yes' else 'No' end as RateInclusive,case when isnull(RateInclusivePurchase,0)=1 then 'Yes' else 'No' end as RateInclusivePurchase,isnull(Qty,0) as QOH,isnull(tblstock.MRP,0) as MRP,	isnull(tblstock.Prate,0) as Prate,isnull(Crate,0) as Crate,isnull(tblstock.srate,0) as Srate1,isnull(tblstock.srate,0) as Srate2,isnull(tblstock.MRP,0) as Srate3,isnull(tblstock.MRP,0) as Srate4,isnull(tblstock.MRP,0) as Srate5, isnull(batchcodepiece,'') as batchcodepiece  " &
              " FROM tblCategories , tblItemMaster left outer join tblstock on tblitemmaster.itemid=tblstock.itemid where tblItemMaster.CategoryID = tblCategories.CategoryID ORDER BY ItemCode, BatchCode, MRP ")
            pbTemp.Value = 40
            lblImportStatus.Text = "Loading " & OldCn.RecordCount & " records"
            Application.DoEvents()
            ' ValidateItems runs only after the grid is bound to the fetched table.
            dgvExcel.DataSource = OldCn.sqlDT
            pbTemp.Value = 50
            ValidateItems()
            Return True
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try
    End Function
    Private Function ImportFromStd54() As Boolean
        Try
            If cmbCompany.SelectedIndex < 0 Then
                MsgBox("Please choose a company to proceed.")
                Return False
            End If
            pbTemp.Value = 0
            pbTemp.Maximum = 100
            pbTemp.Value = 20
            lblImportStatus.Text = "Trying to fetch items and batch from " & cmbCompany.Text
            Application.DoEvents()
            ' Every item gets expiry flag 'No' and the fixed expiry text. Bit flags for inclusive
            ' rates become 'Yes' or 'No', with NULL read as 'No'. Rows are ordered by ItemCode,
            ' BatchCode and MRP, so each item's batches sit together.
            OldCn.Open(" SELECT replace(ItemCode,' ','') as ItemCode,ItemName,isnull(Category,'') as Category,isnull(Manufacturer,'') as MnfName,isnull(Description,'') as Description,'No' AS BlnExpiry,isnull(PLUNo,tblitemmaster.itemid) as PLUNo,'' as HSNCODE,isnull(gstper,0) as VAT,isnull(gstper,0)/2 as CGSTTaxPer,isnull(gstper,0)/2 as SGSTTaxPer,isnull(gstper,0) as IGSTTaxPer,isnull(itemcessper,0) as CessPer,isnull(BatchCode,'') as BatchCode,'31-Dec-2050' as Expirydate,case when isnull(RateInclusive,0)=1 then 'Yes' else 'No' end as RateInclusive,case when isnull(RateInclusivePurchase,0)=1 then 'Yes' else 'No' end as RateInclusivePurchase,isnull(Qty,0) as QOH,isnull(tblstock.MRP,0) as MRP,	isnull(tblstock.Prate,0) as Prate,isnull(Crate,0) as Crate,isnull(tblstock.srate,0) as Srate1,isnull(tblstock.srate,0) as Srate2,isnull(tblstock.MRP,0) as Srate3,isnull(tblstock.MRP,0) as Srate4,isnull(tblstock.MRP,0) as Srate5" &
              " FROM tblCategories , tblItemMaster left outer join tblstock on tblitemmaster.itemid=tblstock.itemid where tblItemMaster.CategoryID = tblCategories.CategoryID ORDER BY ItemCode, BatchCode, MRP ")
            pbTemp.Value = 40
            lblImportStatus.Text = "Loading " & OldCn.RecordCount & " records"
            Application.DoEvents()
            dgvExcel.DataSource = OldCn.sqlDT
            pbTemp.Value = 50
            ValidateItems()
            Return True
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' ReleaseComObject returns the remaining count of runtime callable wrapper references, so the
    ''' loop repeats until that count reaches zero. Any exception, such as a non-COM argument, is
    ''' swallowed.
    ''' </summary>
    Private Sub ReleaseObject(ByVal o As Object)
        Try
            While (System.Runtime.InteropServices.Marshal.ReleaseComObject(o) > 0)
            End While
        Catch
        Finally
            o = Nothing
        End Try
    End Sub
#Region "Migration From Old IBIZ Version 5.4 - 2.7"
    Private Sub MigrateFromTempTable54()
    End Sub
#End Region
    ''' <summary>
    ''' The decimal count comes from Gdecimal through the "f" format. With Gdecimal 2, a value of
    ''' 12.5 gives "12.50". If formatting throws, the plain number is returned as a string.
    ''' </summary>
    Public Function FormatAmt(ByVal myValue As Double, MyFormat As String) As String
        Try
            Return Format(Val(myValue), "f" & mdlMain.DCSApp.Gdecimal.ToString & "")
        Catch ex As Exception
            Return myValue
        End Try
    End Function
    Private Sub dgvExcel_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvExcel.CellMouseMove
        Try
            ' The tooltip text is the row's Tag. Header moves give RowIndex -1, and the exception
            ' that follows is swallowed.
            ToolTip1.Show(dgvExcel.Rows(e.RowIndex).Tag, dgvExcel)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub dgvExcel_MouseHover(sender As Object, e As EventArgs) Handles dgvExcel.MouseHover

    End Sub
    ''' <summary>
    ''' Builds four "start&lt;-&gt;end&lt;-&gt;class//" segments, one for each slab. A slab whose
    ''' start and end are both 0 gets class 0. For example, slab 1 at 100 to 500 with TaxClassID1 7
    ''' yields "100&lt;-&gt;500&lt;-&gt;7//", and an empty slab yields "0&lt;-&gt;0&lt;-&gt;0//".
    ''' After an exception a message is shown and Nothing is returned.
    ''' </summary>
    Public Function GetSlabString(ByVal ValueStartSB1 As Double, ByVal ValueStartSB2 As Double, ByVal ValueStartSB3 As Double, ByVal ValueStartSB4 As Double, ByVal ValueEndSB1 As Double, ByVal ValueEndSB2 As Double, ByVal ValueEndSB3 As Double, ByVal ValueEndSB4 As Double, ByVal TaxClassID As Integer, ByVal TaxClassID1 As Integer, ByVal TaxClassID2 As Integer, ByVal TaxClassID3 As Integer, TaxClassID4 As Integer) As String
        Try
            Dim strValue As String = ""
            If (ValueStartSB1 = 0 And ValueEndSB1 = 0) Then
                strValue = strValue & ValueStartSB1 & "<->" & ValueEndSB1 & "<->" & 0 & "//"
            Else
                strValue = strValue & ValueStartSB1 & "<->" & ValueEndSB1 & "<->" & TaxClassID1 & "//"
            End If
            If (ValueStartSB2 = 0 And ValueEndSB2 = 0) Then
                strValue = strValue & ValueStartSB2 & "<->" & ValueEndSB2 & "<->" & 0 & "//"
            Else
                strValue = strValue & ValueStartSB2 & "<->" & ValueEndSB2 & "<->" & TaxClassID2 & "//"
            End If
            If (ValueStartSB3 = 0 And ValueEndSB3 = 0) Then
                strValue = strValue & ValueStartSB3 & "<->" & ValueEndSB3 & "<->" & 0 & "//"
            Else
                strValue = strValue & ValueStartSB3 & "<->" & ValueEndSB3 & "<->" & TaxClassID3 & "//"
            End If
            If (ValueStartSB4 = 0 And ValueEndSB4 = 0) Then
                strValue = strValue & ValueStartSB4 & "<->" & ValueEndSB4 & "<->" & 0 & "//"
            Else
                strValue = strValue & ValueStartSB4 & "<->" & ValueEndSB4 & "<->" & TaxClassID4 & "//"
            End If
            Return strValue
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function
    Private Sub dgvLog_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvLog.CellDoubleClick
        ' Header cells have a negative index and are ignored, so only data cells open the log
        ' panel.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        pnlLog.Visible = True
        txtLOG.Text = dgvLog(e.ColumnIndex, e.RowIndex).Value.ToString
    End Sub
    Private Sub btnHideLog_Click(sender As Object, e As EventArgs) Handles btnHideLog.Click
        pnlLog.Visible = False
    End Sub
    Private Sub tabMigration_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabMigration.SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' The connections are created first because the import and export handlers use cn, OldCn and
    ''' cn1.
    ''' </summary>
    Async Private Sub frmDataMigration_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            cn = New sqlControl
            OldCn = New sqlControl
            cn1 = New sqlControl
            Dim dgvMainCategory As New DataGridViewRow
            Dim txt As New DataGridViewTextBoxCell
            Dim clsLanguage As New mylanguage()
            Dim clsColor As New mdlMain.WindowStyles
            ' Language or colour failures only show a message, and the rest of the setup still
            ' runs.
            Try
                clsLanguage.SetLanguageinForm(Me)
                clsColor.changewindowColor(Me, tlpWelcome)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            mMigrationType = ""
            lblbanner1.Font = New Font("Segoe UI", 14, FontStyle.Regular)
            lblbanner0.Font = New Font("Segoe UI", 16, FontStyle.Regular)
            CreateLogFile()
            Await AddLog("Migration Log Started", False)

            'create the tablayout : add choose migration type tab
            Dim rowHeight As Integer
            dgvMigrationType.BackgroundColor = My.Settings.MyContrastColor
            dgvMigrationType.ColumnCount = 1
            dgvMigrationType.ColumnHeadersHeight = 4
            ' The height is split into six rows, one per source added below. A grid 320 high gives
            ' (320 - 20) / 6 = 50.
            rowHeight = Int(Val(dgvMigrationType.Height - 20) / 6)
            ' AllowUserToAddRows is still on at this point, so the empty new row stays last and
            ' the row just added sits at Count - 2. The rows are all added before the option is
            ' turned off further down.
            dgvMigrationType.Rows(dgvMigrationType.Rows.Add("ExcelMigration")).Cells(0).Style.BackColor = My.Settings.MyContrastColor
            ' The tag carries each source's code. Both 5.4 entries use "1", so the tag alone does
            ' not tell them apart.
            dgvMigrationType.Rows(dgvMigrationType.Rows.Count - 2).Cells(0).Tag = "0"
            dgvMigrationType.Rows(dgvMigrationType.Rows.Count - 2).MinimumHeight = rowHeight
            dgvMigrationType.Rows(dgvMigrationType.Rows.Add("IBIZ STD 5.4")).Cells(0).Style.BackColor = My.Settings.MyContrastColor
            dgvMigrationType.Rows(dgvMigrationType.Rows.Count - 2).Cells(0).Tag = "1"
            dgvMigrationType.Rows(dgvMigrationType.Rows.Count - 2).MinimumHeight = rowHeight
            dgvMigrationType.Rows(dgvMigrationType.Rows.Add("IBIZ ERP 2.7")).Cells(0).Style.BackColor = My.Settings.MyContrastColor
            dgvMigrationType.Rows(dgvMigrationType.Rows.Count - 2).Cells(0).Tag = "3"
            dgvMigrationType.Rows(dgvMigrationType.Rows.Count - 2).MinimumHeight = rowHeight
            dgvMigrationType.Rows(dgvMigrationType.Rows.Add("IBIZ PRO")).Cells(0).Style.BackColor = My.Settings.MyContrastColor
            dgvMigrationType.Rows(dgvMigrationType.Rows.Count - 2).Cells(0).Tag = "31"
            dgvMigrationType.Rows(dgvMigrationType.Rows.Count - 2).MinimumHeight = rowHeight
            dgvMigrationType.Rows(dgvMigrationType.Rows.Add("IBIZ ERP 4.5")).Cells(0).Style.BackColor = My.Settings.MyContrastColor
            dgvMigrationType.Rows(dgvMigrationType.Rows.Count - 2).Cells(0).Tag = "33"
            dgvMigrationType.Rows(dgvMigrationType.Rows.Count - 2).MinimumHeight = rowHeight
            dgvMigrationType.Rows(dgvMigrationType.Rows.Add("IBIZ STD 5.4 Dubai")).Cells(0).Style.BackColor = My.Settings.MyContrastColor
            dgvMigrationType.Rows(dgvMigrationType.Rows.Count - 2).Cells(0).Tag = "1"
            dgvMigrationType.Rows(dgvMigrationType.Rows.Count - 2).MinimumHeight = rowHeight


            dgvMigrationType.RowHeadersVisible = False
            dgvMigrationType.Columns(0).Width = dgvMigrationType.Width - 20
            dgvMigrationType.AllowUserToAddRows = False
            dgvMigrationType.BackColor = My.Settings.MyContrastColor
            dgvMigrationType.BackgroundColor = My.Settings.MyContrastColor
            dgvMigrationType.RowHeadersDefaultCellStyle.BackColor = My.Settings.MyContrastColor
            ' This assignment comes last, so the grid background ends up as the form's colour
            ' rather than the contrast colour.
            dgvMigrationType.BackgroundColor = Me.BackColor
            dgvMigrationType.EnableHeadersVisualStyles = False
            dgvMigrationType.ColumnHeadersDefaultCellStyle.BackColor = My.Settings.MyContrastColor
            With dgvMigrationType.DefaultCellStyle
                .ForeColor = Color.Black
                .BackColor = My.Settings.MyContrastColor
                .SelectionForeColor = Color.Black
                .SelectionBackColor = Color.WhiteSmoke
            End With
            ' The server box starts with the application's configured SQL server.
            cmbServer.Text = mdlMain.DCSApp.SqlServerName
            lblTempMigration.Text = "No data found in temporary table. Please do fresh migration."
            btnOpenMigration.Enabled = False
            Dim cnTmp As New sqlControl()
            ' The label and button default to "no data" above. They switch only when migratedata
            ' returns a count above zero.
            cnTmp.Open("Select count(*) as RecCount From migratedata")
            If Not cnTmp.eof Then
                If cnTmp("RecCount") > 0 Then
                    lblTempMigration.Text = "Data found in temporary table. Open temporary table and fill imported data."
                    btnOpenMigration.Enabled = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            AddLog(ex.Message, True)
        End Try
    End Sub
End Class
