' Maintenance actions for the command window, each run from its own button or combo box against
' the company database through sqlControl. Most handlers send fixed SQL straight to the server:
' they patch data, switch triggers, change column types, clear tables or run DBCC checks. The
' longer loops read rows with one sqlControl and write through a second one, and call
' Application.DoEvents on each row so that progress text written to a button repaints.
' CriticalUpdate can be run from its button and is also callable from elsewhere in the project.
' GetJson and ConvertJSONToDataTable turn a DataTable into JSON and back for the JSON test button.
Imports System.Drawing.Font
Imports System.Runtime.CompilerServices
Imports System.Web.Script.Serialization
Imports InfoSoftGlobal.InfoSoftGlobal
Imports ZensaNo.mdlMain

Partial Public Class frmCommandWindow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills empty tblItemHistory.UniqueID values with the matching invoice line Id. Purchase-type
    ''' vouchers (tblvchtype parentid 2) are handled first, then sales-type vouchers (parentid 1).
    ''' The right outer join keeps every history row, and the isnull(INVNO,'-1') filter then drops
    ''' rows that found no invoice. Any exception ends the run inside the empty Catch with no
    ''' message shown.
    ''' </summary>
    Private Sub btncorrectstockidissue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncorrectstockidissue.Click
        Try
            Dim con As New sqlControl
            Dim con1 As New sqlControl
            con1.Open("SELECT    dbo.tblItemHistory.ID, dbo.tblItemHistory.RefId, dbo.tblItemHistory.ItemID, dbo.tblItemHistory.Slno, dbo.tblItemHistory.UniqueID, dbo.tblItemHistory.VchTypeID, dbo.tblPurchaseItem.Id AS PurchaseitemUniqueID, dbo.tblPurchase.InvNo FROM            dbo.tblPurchaseItem INNER JOIN dbo.tblPurchase ON dbo.tblPurchaseItem.InvID = dbo.tblPurchase.InvId RIGHT OUTER JOIN dbo.tblItemHistory ON dbo.tblPurchase.InvId = dbo.tblItemHistory.RefId WHERE   isnull(INVNO,'-1') <>'-1'  and   (dbo.tblItemHistory.UniqueID IS NULL) AND (dbo.tblItemHistory.VchTypeID in(Select vchtypeID from tblvchtype where parentid=2))")
            While Not con1.eof
                con.Execute("update tblItemHistory set UniqueID=" & Val(con1("PurchaseitemUniqueID")) & " where ID=" & Val(con1("ID")))
                ' Shows the invoice number and history ID being patched, for example "1045
                ' /88321", so progress can be seen while the loop runs.
                btncorrectstockidissue.Text = con1("INVNO") & " /" & con1("ID")
                Application.DoEvents()
                con1.MoveNext()
            End While
            ' Same pass for sales. The alias PurchaseitemUniqueID is reused so the loop body
            ' matches the purchase loop.
            con1.Open("SELECT    dbo.tblItemHistory.ID, dbo.tblItemHistory.RefId, dbo.tblItemHistory.ItemID, dbo.tblItemHistory.Slno, dbo.tblItemHistory.UniqueID, dbo.tblItemHistory.VchTypeID, dbo.tblSalesItem.Id AS PurchaseitemUniqueID, dbo.tblSales.InvNo FROM            dbo.tblSalesItem INNER JOIN dbo.tblSales ON dbo.tblSalesItem.InvID = dbo.tblSales.InvId RIGHT OUTER JOIN dbo.tblItemHistory ON dbo.tblSales.InvId = dbo.tblItemHistory.RefId WHERE   isnull(INVNO,'-1') <>'-1'  and     (dbo.tblItemHistory.UniqueID IS NULL) AND (dbo.tblItemHistory.VchTypeID in(Select vchtypeID from tblvchtype where parentid=1))")
            While Not con1.eof
                con.Execute("update tblItemHistory set UniqueID=" & Val(con1("PurchaseitemUniqueID")) & " where ID=" & Val(con1("ID")))
                btncorrectstockidissue.Text = con1("INVNO") & " /" & con1("ID")
                Application.DoEvents()
                con1.MoveNext()
            End While
            MsgBox("DONE")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The checkbox chooses the direction: checked enables, unchecked disables. Both branches act
    ''' on the same three average-stock triggers on tblItemHistory.
    ''' </summary>
    Private Sub btnEnableDisableTrigger_Click(sender As Object, e As EventArgs) Handles btnEnableDisableTrigger.Click
        Dim cn As New sqlControl

        If chkEnableTriger.Checked = True Then
            cn.Execute(" enable TRIGGER Trig_UpdateAvgStockPerDay ON tblItemHistory")
            cn.Execute(" enable TRIGGER Trig_DeleteAvgStockPerDay ON tblItemHistory")
            cn.Execute(" enable TRIGGER Trig_InsertAvgStockPerDay ON tblItemHistory")
        Else
            cn.Execute(" DISABLE TRIGGER Trig_UpdateAvgStockPerDay ON tblItemHistory")
            cn.Execute(" DISABLE TRIGGER Trig_DeleteAvgStockPerDay ON tblItemHistory")
            cn.Execute(" DISABLE TRIGGER Trig_InsertAvgStockPerDay ON tblItemHistory")
        End If

        MsgBox("Done")
        ' The log entry is written after either branch, with the same text in both cases.
        writeuserlog(UserActivity.UpdateEntry, "Weighted Average C rate trigger removed", "Weighted Average C rate trigger removed", 0, 0, "", 0, "CommandWindow")
    End Sub

    Private Sub tpAdvancedChecking_Click(sender As Object, e As EventArgs) Handles tpAdvancedChecking.Click

    End Sub

    ''' <summary>
    ''' Resets the failed integrity flag to an empty string on the sales, purchase, stock journal
    ''' and order tables. Rows with any other status are left as they are.
    ''' </summary>
    Private Sub BtnClearIntegrity_Click(sender As Object, e As EventArgs) Handles BtnClearIntegrity.Click

        Try
            Dim cn As New sqlControl
            cn.Execute("Update tblsales set IntegrityStatus = '' where Integritystatus ='Integrity Checking failed'")
            cn.Execute("Update tblPurchase set IntegrityStatus = '' where Integritystatus ='Integrity Checking failed'")
            cn.Execute("Update tblStockJournal set IntegrityStatus = '' where Integritystatus ='Integrity Checking failed'")
            cn.Execute("Update tblOrder set IntegrityStatus = '' where Integritystatus ='Integrity Checking failed'")
            MsgBox("Done")

        Catch ex As exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Widens item code and name to nvarchar(100) so they can hold Unicode text.
    ''' optEnglishItem_CheckedChanged changes the same two columns back to varchar(100).
    ''' </summary>
    Private Sub optUnicodeItem_CheckedChanged(sender As Object, e As EventArgs)
        Dim CN As New sqlControl

        CN.Execute(" alter table tblitemmaster alter column  itemcode nvarchar(100)  ")
        CN.Execute(" alter table tblitemmaster alter column  itemName nvarchar(100)  ")

        MsgBox("Done ", MsgBoxStyle.Information)
    End Sub

    Private Sub optEnglishItem_CheckedChanged(sender As Object, e As EventArgs)
        Dim CN As New sqlControl

        CN.Execute(" alter table tblitemmaster alter column  itemcode varchar(100)  ")
        CN.Execute(" alter table tblitemmaster alter column  itemName varchar(100)  ")
        MsgBox("Done ", MsgBoxStyle.Information)
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        ' Runs only when DCSApp.stateID is 32. In that case it sets floodcessPer to 1 on every tax
        ' class whose IGST percent is 12 or more, so 12 and 18 are updated and 5 is not. Any other
        ' state only gets the message.
        If DCSApp.stateID = 32 Then

            Dim con As New sqlControl
            Dim RecordsAffectedValue As Integer

            con.Execute(" update tbltaxclass set floodcessPer = 1 where IgstTaxper > = 12 ")
            RecordsAffectedValue = con.RecordCount()
            MsgBox(RecordsAffectedValue & "Rows afefcted")
        Else
            MsgBox("It is applicable for kerala only")
        End If

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If MsgBox("Do you want to delete the image data ", msgBoxStyle.YesNo) = vbYes Then
            Dim con As New sqlControl
            ' Removes every row in tblImageData, with no filter, once the user answers Yes.
            con.Execute("Delete  from tblImageData")
            MsgBox("Done")
        End If

    End Sub

    ''' <summary>
    ''' Rewrites each tblItemHistory row's ItemId with the value it already holds, so every selected
    ''' row is written without its data changing. A voucher type of 0 or less drops the type filter.
    ''' For example, 7 gives "where  vchtypeid = 7 and  vchdate &lt;= '&lt;AppDate&gt;'", while 0
    ''' gives only the date condition. The function declares no return type and returns nothing.
    ''' </summary>
    Public Function SetAllTrnsationForUpload(ByVal intVchtypeid As Integer)
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim flagCounter As Long
            Dim SetConditionVchtype As String
            Dim con As New sqlControl
            Dim con1 As New sqlControl
            If Val(intVchtypeid) > 0 Then
                SetConditionVchtype = " vchtypeid = " & Val(intVchtypeid) & " and "
            Else
                SetConditionVchtype = ""
            End If
            ' AppDate is placed inside quotes as text, so the date comparison relies on the server
            ' reading that text as a date.
            con.Open("Select ID , ItemId from tblitemhistory  where " & SetConditionVchtype & " vchdate <= '" & DCSApp.AppDate & "'")
            flagCounter = 0
            While Not con.eof
                con1.Execute("Update tblitemhistory  set Itemid = " & con("Itemid") & " where Id = " & con("Id"))
                flagCounter += 1
                Application.DoEvents()
                ' Shows the running count against the total row count, for example "Upload
                ' Transation [250/1200]".
                btnTra.Text = "Upload Transation [" & flagCounter & "/" & con.RecordCount & "]"
                con.MoveNext()
            End While
            Me.Cursor = Cursors.Default
            btnTra.Text = "Upload Transation"

        Catch ex As Exception
            ' Puts the cursor back before the message, so a failure does not leave the wait cursor
            ' showing.
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Function
    Private Sub btnTra_Click(sender As Object, e As EventArgs) Handles btnTra.Click
        Try
            If MsgBox("Do you want to Upload previous transations for MobApp ", vbYesNo) = vbYes Then

                ' Passes the ItemData of the selected voucher-type entry. An entry whose value is
                ' 0 or less uploads all voucher types.
                SetAllTrnsationForUpload(Val(cboVchtype.ItemData(cboVchtype.SelectedIndex)))
                MsgBox("Done")

            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub tpMaintanance_Click(sender As Object, e As EventArgs) Handles tpMaintanance.Click

    End Sub
    Private Sub btnCriticalupdate_Click(sender As Object, e As EventArgs) Handles btnCriticalupdate.Click
        CriticalUpdate()
        MsgBox("DONE")
    End Sub

    ''' <summary>The critical update's statements (also a step of UpgradeDatabaseToThisVersion).</summary>
    Friend Sub CriticalUpdate()

        ' With On Error Resume Next, a failing statement is skipped and the next one still runs.
        ' This is why the ALTER TABLE ... add lines can be run again on a database that already
        ' has those columns.
        On Error Resume Next
        Dim con As New sqlControl
        con.ShowExceptionAutomatically = False
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        Dim cn1 As New sqlControl
        cn1.Open("SELECT   LID  FROM TBLLEDGER")
        ' Sends one UPDATE per ledger, so the run time grows with the number of ledgers.
        While Not cn1.eof
            ' CurrentBalance is the debit total minus the credit total over vouchers whose DrLid
            ' is this ledger, rounded to 3 places. For example, AmountD 150.5 + 49.5 and AmountC
            ' 80 gives 120.000. A ledger with no such vouchers gets 0.
            con.Execute(" Update tblledger Set CurrentBalance = Isnull(Round((select  Sum(Isnull(AmountD,0)) - Sum(Isnull(AmountC,0)) from tblVoucher where DrLid =" & Val(cn1("LID")) & "),3),0)" &
                        " where LID =" & Val(cn1("LID")))
            Application.DoEvents()
            cn1.MoveNext()
        End While

        ' Replaces NULL amounts with zero, or with rate times quantity for GrossAmount, on sales,
        ' purchase and stock journal items. Rows that already hold a value are not touched.
        con.Execute("update tblSalesItem  set InonTaxableAmount=0 where InonTaxableAmount is NULL ")
        con.Execute("update tblPurchaseItem  set InonTaxableAmount=0 where InonTaxableAmount is NULL ")
        con.Execute("update tblStockJournalItem  set InonTaxableAmount=0 where InonTaxableAmount is NULL ")
        con.Execute("update tblSalesitem set GrossAmount=rate*Qty where GrossAmount is NULL")
        con.Execute("update tblPurchaseitem set GrossAmount=rate*Qty where GrossAmount is NULL")
        con.Execute("update tblStockJournalitem set GrossAmount=rate*Qty where GrossAmount is NULL")
        ' Each new repacking column is added as nullable and then set to 0. Existing rows
        ' therefore hold zero rather than NULL, whether or not the ALTER succeeded on this run.
        con.Execute("Alter Table tblRepackingItem add  GroupItemID numeric NULL")
        con.Execute("update tblRepackingItem set GroupItemID=0 where GroupItemID is null")
        con.Execute("Alter Table tblRepacking add  GrossAmtraw Float NULL")
        con.Execute("update tblRepacking set GrossAmtraw=0 where GrossAmtraw is null")
        con.Execute("Alter Table tblRepacking add  Taxableraw Float NULL")
        con.Execute("update tblRepacking set Taxableraw=0 where Taxableraw is null")
        con.Execute("Alter Table tblRepacking add  NonTaxableraw Float NULL")
        con.Execute("update tblRepacking set NonTaxableraw =0 where NonTaxableraw is null")
        con.Execute("Alter Table tblRepacking add  GSTTotalraw Float NULL")
        con.Execute("update tblRepacking set GSTTotalraw=0 where GSTTotalraw is null")
        con.Execute("Alter Table tblRepacking add  NetAmountraw Float NULL")
        con.Execute("update tblRepacking set NetAmountraw =0 where NetAmountraw is null")
        con.Execute("Alter Table tblRepacking add  GrossAmtScrap Float NULL")
        con.Execute("update tblRepacking set GrossAmtScrap =0 where GrossAmtScrap is null")
        con.Execute("Alter Table tblRepacking add  TaxableScrap Float NULL")
        con.Execute("update tblRepacking set TaxableScrap=0 where TaxableScrap is null")
        con.Execute("Alter Table tblRepacking add  NonTaxableScrap Float NULL")
        con.Execute("update tblRepacking set NonTaxableScrap =0 where NonTaxableScrap is null")
        con.Execute("Alter Table tblRepacking add  GSTTotalScrap Float NULL")
        con.Execute("update tblRepacking set GSTTotalScrap =0 where GSTTotalScrap is null")
        con.Execute("Alter Table tblRepacking add  NetAmountScrap Float NULL")
        con.Execute("update tblRepacking set NetAmountScrap =0 where NetAmountScrap is null")

        ' Items whose BlnExpiry is 0 get the same fixed expiry value, both in tblItemStock and in
        ' tblItemHistory.
        con.Execute("   update tblItemStock set Expirydate= '20/Jun/2025'    where itemID in(select itemID from tblitemmaster where BlnExpiry=0) ")
        con.Execute("   update tblItemHistory set Expiry= '20/Jun/2025'     where itemID in(select itemID from tblitemmaster where BlnExpiry=0) ")
        ' Marks ledger 4 as a bank and gives ledgers 101 and 100 their fixed general customer and
        ' supplier names. These ledger IDs are hard-coded.
        con.Execute("Update tblledger set blnbank = 1 where LID = 4")
        con.Execute(" update tblledger Set Lname='<GENERAL CUSTOMER>' ,LaliasName='<GENERAL CUSTOMER>' where lid=101 ")
        con.Execute(" update tblledger Set Lname='<GENERAL SUPPLIER>' ,LaliasName='<GENERAL SUPPLIER>' where lid=100 ")
    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

        Dim SelectedQuery As String = ""

        ' The query is chosen by the combo box text. Any other text leaves SelectedQuery empty
        ' when it is passed to loadcontrol.
        Select Case ComboBox1.Text
            Case "Table Rows / Data in each table"
                ' SQL Server pages are 8 KB, so pages times 8 divided by 1024 gives MB. The
                ' integer division truncates: 1000 pages gives 8000 / 1024 = 7. The filter
                ' index_id <= 1 keeps only the heap or clustered index, so each table's rows are
                ' counted once.
                SelectedQuery = "SELECT     t.NAME AS TableName,    p.[Rows],    sum(a.total_pages) as TotalPages,     sum(a.used_pages) as UsedPages,  sum(a.data_pages) as DataPages,     (sum(a.total_pages) * 8) / 1024 as TotalSpaceMB,     (sum(a.used_pages) * 8) / 1024 as UsedSpaceMB,     (sum(a.data_pages) * 8) / 1024 as DataSpaceMB                 FROM  sys.tables t INNER Join sys.indexes i ON t.OBJECT_ID = i.object_id INNER Join     sys.partitions p ON i.object_id = p.OBJECT_ID AND i.index_id = p.index_id INNER Join     sys.allocation_units a ON p.partition_id = a.container_id WHERE     t.NAME NOT LIKE 'dt%' AND     i.OBJECT_ID > 255 AND    i.index_id <= 1                 GROUP BY t.NAME, i.object_id, i.index_id, i.name, p.[Rows]                 ORDER BY     object_name(i.object_id) "
            Case "Tables and Modification Dates"
                SelectedQuery = "select NAME,MODIFY_DATE from sys.objects WHERE nAME LIKE 'tbl%' order by modify_date desc"
        End Select

        loadcontrol(DvgData, SelectedQuery, False, False, True, False)
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' Opens frmQueryToString and brings it to the front.
        frmQueryToString.Show()
        frmQueryToString.Focus()
        Dim cn As New sqlControl
        Dim query As String = ""
        query = "create PROCEDURE ListItemMaster(@MItemID as numeric )" & vbCrLf &
                " AS " & vbCrLf &
                "BEGIN" & vbCrLf &
                "Declare @counter int = 1" & vbCrLf &
                "SELECT top 10 * from tblItemmaster   where ItemID=@mItemID      ;" & vbCrLf &
                "SELECT top 10 * from tblCategories         ;"

    End Sub

    ''' <summary>
    ''' Loads the whole item master, shows it as JSON, and then parses that JSON back into a
    ''' DataTable.
    ''' </summary>
    Private Sub cmdJson_Click(sender As Object, e As EventArgs) Handles cmdJson.Click
        Dim cn As New sqlControl
        cn.Open("Select * from tblItemmaster")
        Dim strJson As String = GetJson(cn.sqlDT)
        MsgBox(strJson)
        ConvertJSONToDataTable(strJson)

    End Sub

    ''' <summary>
    ''' Builds a DataTable from a flat JSON array by splitting text, not by using a JSON parser.
    ''' Column names come only from the first object, and every value is stored as a string.
    ''' </summary>
    Private Function ConvertJSONToDataTable(ByVal jsonString As String) As DataTable

        Dim dataTable As New DataTable()
        ' For "[{\"A\":1},{\"A\":2}]" the split gives "{\"A\":1", ",{\"A\":2" and a final empty
        ' string. The leading comma in the second piece becomes an empty entry, which
        ' RemoveEmptyEntries then drops.
        Dim jsonStringArray As String() = jsonString.Replace("[", "").Replace("]", "").Split(New Char() {"}"c})
        Dim ColumnsAdded As New List(Of String)()

        For Each row As String In jsonStringArray

            Dim jsonStringData As String() = row.Replace("{", "").Replace("}", "").Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)

            ' Add columns one time.
            For Each keyValueData As String In jsonStringData

                Try

                    Dim keyValue As Integer = keyValueData.IndexOf(":")
                    ' The "- 1" drops the closing quote of the key. In "\"Name\":\"x\"" the colon
                    ' is at index 6, Substring(0, 5) gives "\"Name", and removing the quotes
                    ' leaves Name.
                    Dim key As String = keyValueData.Substring(0, keyValue - 1)
                    Dim value As String = keyValueData.Substring(keyValue + 1)

                    ' Adding column names once.
                    If Not ColumnsAdded.Contains(key) Then
                        ColumnsAdded.Add(key.Replace("""", ""))
                    End If


                Catch generatedExceptionName As Exception
                    ' A pair with no colon makes IndexOf return -1, so Substring throws. In this
                    ' first pass that aborts the whole conversion with the offending text in the
                    ' message.
                    Throw New Exception(String.Format("Error Parsing Column Name : {0}", keyValueData))
                End Try

            Next

            ' Only the first object is scanned for column names. Keys that appear only in later
            ' objects never become columns.
            Exit For
        Next

        For Each column__1 As String In ColumnsAdded
            dataTable.Columns.Add(column__1)
        Next

        For Each row As String In jsonStringArray
            Dim newRow As DataRow = dataTable.NewRow()
            Dim jsonStringData As String() = row.Replace("{", "").Replace("}", "").Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
            For Each keyValueData As String In jsonStringData

                Try
                    Dim keyValue As Integer = keyValueData.IndexOf(":")
                    Dim key As String = keyValueData.Substring(0, keyValue - 1).Replace("""", "")
                    Dim value As String = keyValueData.Substring(keyValue + 1).Replace("""", "")
                    ' An unknown key or a malformed pair throws here, and the Catch skips just
                    ' that pair, so the row is still added.
                    newRow(key) = value

                Catch generatedExceptionName As Exception
                    ' Ignoring this key value pair.
                    Continue For
                End Try

            Next

            dataTable.Rows.Add(newRow)

        Next

        Return dataTable

    End Function
    ''' <summary>
    ''' Turns each row into a dictionary keyed by column name and serializes the list as a JSON
    ''' array of objects, one object per row, in row order.
    ''' </summary>
    Public Function GetJson(ByVal dt As DataTable) As String
        Dim serializer As New JavaScriptSerializer()
        Dim rows As New List(Of Dictionary(Of String, Object))()
        Dim row As Dictionary(Of String, Object)
        For Each dr As DataRow In dt.Rows
            row = New Dictionary(Of String, Object)()
            For Each col As DataColumn In dt.Columns
                row.Add(col.ColumnName, dr(col))
            Next
            rows.Add(row)
        Next
        Return serializer.Serialize(rows)
    End Function

    Private Sub btnClearTransactions_Click(sender As Object, e As EventArgs) Handles btnClearTransactions.Click
        If MsgBox("Do you want to delete all transactions", vbQuestion + vbYesNo) = vbNo Then Exit Sub
        ' Deletion goes ahead only after the user confirms and frmpassword reports a successful
        ' password. A failed password shows a tray notification instead.
        frmpassword.ShowDialog()
        If frmpassword.BlnPasswordSuccess = False Then
            NotifyIcon("Login data deletion", "wrong user name/password ", 5000)
            Exit Sub
        End If

        If ClearTransactions() = True Then

            MsgBox("All data cleared successfuly", MsgBoxStyle.Exclamation)

        End If

    End Sub

    Friend Sub btnClearAllData_Click(sender As Object, e As EventArgs) Handles btnClearAllData.Click
        If MsgBox("Do you want to delete all transactions and masters including batch. this action will clear all data . it is a critical action", vbQuestion + vbYesNo) = vbNo Then Exit Sub
        frmpassword.ShowDialog()
        If frmpassword.BlnPasswordSuccess = False Then
            NotifyIcon("Login data deletion", "wrong user name/password ", 5000)
            Exit Sub
        End If
        ' Masters are cleared only if clearing transactions returned True, so a failed transaction
        ' clear leaves the masters untouched.
        If ClearTransactions() = True Then
            ClearMasters()
            MsgBox("All data cleared successfuly", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub btncheckdb_Click(sender As Object, e As EventArgs) Handles btncheckdb.Click

        ' On Error Resume Next lets the later steps run even when a DBCC step fails, for example
        ' if the repair cannot run while the database is in use.
        On Error Resume Next
        Dim con As New sqlControl
        con.ShowExceptionAutomatically = False
        con.Execute(" DBCC CHECKDB ")
        ' Runs the repair and then shrinks the database, with 10 as the target percent of free
        ' space.
        con.Execute(" DBCC CHECKDB('" & DCSApp.CompanyCode & "', REPAIR_REBUILD)")
        con.Execute(" DBCC SHRINKDATABASE (" & DCSApp.CompanyCode & ",10)")
        ' Loads the CHECKDB results as rows into the grid. The MessageText column is then widened
        ' so the messages can be read.
        loadcontrol(DvgData, " DBCC CHECKDB('" & DCSApp.CompanyCode & "') WITH TABLERESULTS  ", False, False, True, False)
        DvgData.Columns("MessageText").Width = 500
        ' If any InvID appears more than once in tblsales, the grid is emptied and the fixed I/O
        ' error message is shown instead of the results.
        con.Open("select invid , count(invid) from tblsales group by invid having  count(invid) > 1  ")
        If con.RecordCount > 0 Then
            DvgData.Rows.Clear()
            MsgBox("I/O error (bad page ID) detected during read at offset 0x000034d16d0000 in MDF file ", MsgBoxStyle.Exclamation)
        End If
        con.Execute(" DBCC CHECKDB ")
        con.Execute(" DBCC SHRINKDATABASE (" & DCSApp.CompanyCode & ",10)")

        MsgBox("Check db completed ", MsgBoxStyle.Exclamation)
        Exit Sub

    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        exportGridToCSV(DvgData, "Query analyser", "", "")
    End Sub

    Private Sub btnTouchBatchPatch_Click(sender As Object, e As EventArgs) Handles btnTouchBatchPatch.Click
        Dim con1 As New sqlControl
        ' Walks every sales item in InvID order. Each row rewrites its batch code from the batch
        ' lookup and then rebuilds item stock for that line.
        con1.Open("SELECT        TOP (100) PERCENT InvID,ID, ItemId, BatchCode, BatchUnique, SlNo " & vbCrLf &
                  "FROM            dbo.tblSalesItem" & vbCrLf &
                  "ORDER BY InvID")
        Dim con2 As New sqlControl
        Do While Not con1.eof
            Dim BatchCode As String = GetbatchCodefrombatchMRP(con1("BatchUnique"))

            ' Single quotes in the batch code and the batch key are doubled, so the values can be
            ' placed inside SQL string literals.
            con2.Execute("update tblItemHistory set BatchCode='" & BatchCode.Replace("'", "''") & "' where batchUnique='" & con1("batchUnique").Replace("'", "''") & "' and ItemID=" & con1("ItemID"))
            con2.Execute("update tblsalesItem set BatchCode='" & BatchCode.Replace("'", "''") & "' where ID=" & Val(con1("ID")) & " and ItemID=" & Val(con1("ItemID")) & " and invID=" & Val(con1("invID")) & " and Slno=" & Val(con1("SlNo")))
            ' Calls Sp_InsertItemStock with the item ID, line number, invoice ID and 1, for
            ' example "exec Sp_InsertItemStock 120,3, 5012,1".
            con2.Execute("exec Sp_InsertItemStock " & Val(con1("ItemID")) & "," & Val(con1("Slno")) & ", " & Val(con1("InvID")) & "," & 1)
            btnTouchBatchPatch.Text = con1("ID")
            Application.DoEvents()
            con1.MoveNext()
        Loop
        MsgBox("Done")
    End Sub


End Class
