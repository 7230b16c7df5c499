' Handles the reports form's select-all checkboxes and its accounts-report button, and builds the
' SQL Server views that the stock and ledger reports read. Each stock function derives a
' per-workstation view name from DCSApp.StrComputerName and looks that name up in sys.views. It
' drops any existing copy through one sqlControl, then sends a CREATE VIEW built by string
' concatenation through another. It returns the view name, or Nothing after showing the error.
' Cut-off dates are written into the view text as literals, so a view holds only the dates of its
' last rebuild and must be recreated before each report that needs other dates. The ledger view is
' the exception: it has a fixed shared name and reports nothing on failure.
Partial Public Class frmMyreports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Bound to txtParty.TextChanged but empty, so typing a party name runs no code from this part
    ''' of the form.
    ''' </summary>
    Private Sub txtParty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtParty.TextChanged
    End Sub
    ''' <summary>
    ''' Copies the master checkbox into the View cell of each grid row, so the report's field list
    ''' becomes all on or all off in one click.
    ''' </summary>
    Private Sub chkReporFields_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkReporFields.CheckedChanged
        Try
            For cnt As Integer = 0 To dgvFields.Rows.Count - 1
                ' Rows with no FieldName, such as a blank trailing row, are left untouched.
                If dgvFields.Item("FieldName", cnt).Value IsNot Nothing Then
                    ' Every named field follows the master checkbox, which overwrites any ticks
                    ' made one by one.
                    dgvFields.Item("View", cnt).Value = chkReporFields.Checked
                End If
            Next
        Catch ex As Exception
            ' An exception stops the loop at the failing row. Rows already updated keep the new
            ' value, so the grid can be left partly ticked after the message.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub rbtcsv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Sets every entry in LstState to match ChkState. SetItemChecked raises the list's ItemCheck
    ''' event for each item, so any ItemCheck handler runs once per entry.
    ''' </summary>
    Private Sub ChkState_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkState.CheckedChanged
        Try
            ' Unticking the master clears every state as well, not only those it ticked.
            If ChkState.Checked Then
                ' Items.Count is read once when the loop starts. With an empty list the range is 0
                ' To -1, and nothing runs.
                For cnt As Integer = 0 To LstState.Items.Count - 1
                    LstState.SetItemChecked(cnt, True)
                Next
            Else
                For cnt As Integer = 0 To LstState.Items.Count - 1
                    LstState.SetItemChecked(cnt, False)
                Next
            End If
        Catch ex As Exception
            ' Only reached if setting an item fails. Items earlier in the list keep their new
            ' state.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub LstState1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Keeps LstGstType in step with ChkGstType, in the same way ChkState drives LstState.
    ''' </summary>
    Private Sub ChkGstType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkGstType.CheckedChanged
        Try
            ' This mirrors the state toggle for the tax-type list.
            If ChkGstType.Checked Then
                For cnt As Integer = 0 To LstGstType.Items.Count - 1
                    LstGstType.SetItemChecked(cnt, True)
                Next
            Else
                For cnt As Integer = 0 To LstGstType.Items.Count - 1
                    LstGstType.SetItemChecked(cnt, False)
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Empty handler, so choosing a cost centre runs no code from this part of the form.
    ''' </summary>
    Private Sub LstCostCentre_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LstCostCentre.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Opens the accounts report group only for users allowed to display the AccountsReports
    ''' window. The same literal is passed as the permission key and as the report group to load.
    ''' </summary>
    Private Sub btnAccounts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccounts.Click
        ' The date-change flag is reset before every load, whether or not permission is granted.
        MblnDateChange = False
        ' LoadReports runs only when the check passes. Otherwise the user sees a message and
        ' nothing loads.
        If CheckUserPermission(UserActivity.DisplayWindow, "AccountsReports", False, "") Then
            LoadReports("AccountsReports", 0)
        Else
            MessageBox.Show("Permission Denied", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
    ''' <summary>
    ''' Returns a per-workstation view that lists, for each item, batch and cost centre, the net
    ''' piece quantity up to DtpDate, with its weighted average cost rate and value. Only history
    ''' rows dated on or before DtpDate count, and the join to tblitemstock is limited to UnitID 0
    ''' rows.
    ''' </summary>
    Function CreateAutoViewDateWithoutUnit(ByVal DtpDate As Date) As String
        Try
            ' cmd only runs the CREATE VIEW at the end. The existence check and the drop go
            ' through cmd1.
            Dim cmd As New sqlControl
            Dim strQuery As String

            ' The suffix is the first three characters and the three that start four from the end
            ' of the computer name, after dropping "-" and "*". For "WS-01ACCT" the cleaned name
            ' is "WS01ACCT" (8 characters), so Mid(...,5,3) gives "ACC" and the view is
            ' "VWStockReportwithout_WS0_ACC". Names shorter than four characters give Mid a start
            ' below 1, which throws into the Catch.
            Dim StrViewName As String = "VWStockReportwithout_" & Mid(DCSApp.StrComputerName.Replace("-", "").Replace("*", ""), 1, 3) & "_" & Mid(DCSApp.StrComputerName.Replace("-", "").Replace("*", ""), Math.Max(1, DCSApp.StrComputerName.Replace("-", "").Replace("*", "").Length - 3), 3)
            strQuery = ""
            Dim cmd1 As sqlControl = New sqlControl
            cmd1 = New sqlControl
            ' CREATE VIEW fails if the name already exists, so any earlier copy for this
            ' workstation is dropped first.
            cmd1.Open("select 1 as Found from sys.views where Name = '" & StrViewName & "'")
            ' No row back means no view of that name exists, so the drop is skipped and the CREATE
            ' below runs on a free name.
            If cmd1.RecordCount = 1 Then
                ' Found is the constant 1 selected by the lookup, so this test passes whenever the
                ' row came back.
                If CDbl(cmd1("Found")) = 1 Then
                    ' The drop uses the bare name, so it acts on the view of that name in the
                    ' connection's default schema.
                    cmd1.Execute("Drop View " & StrViewName)
                End If
            End If

            ' Quantities are rounded to 3 decimals before the HAVING test. In 1.0004 and out 1
            ' rounds to 0, so that batch is left out rather than listed with a tiny residue.
            strQuery = " create View " & StrViewName & " as  Select DISTINCT 'Stock' as OpenType , " & _
                " TblItemmaster.CategoryId as CID ,tblitemmaster.MNFID as MNFID,tblitemmaster.PGID as PGID,tblitemmaster.ProductType as ProductType ,  " & _
                " TblItemmaster.ItemId, ItemCode ,Itemname ,Srate1,Srate2,Srate3,Srate4,Srate5, " & _
                " basebatchunique as BaseBatch ,MyStockHistory.ccid, CCName as CostCentre , round(sum(isnull(TotalPieceQtyIn,0 )) - sum(isnull(totalPieceQtyOut,0)),3) as TotalQty ," & _
                " (sum(round(isnull(TotalPieceQtyIn,0),3) *  round(Isnull(BaseWACrate,0),3)) - Sum(round(isnull(TotalPieceQtyout,0),3) * round(Isnull(BaseWACrate,0),3)))/(case when (round(sum(isnull(TotalPieceQtyIn,0 )) - sum(isnull(totalPieceQtyOut,0)),3))=0 then 1 else (sum(round(isnull(TotalPieceQtyIn,0),3)-round(isnull(TotalPieceQtyOut,0),3))) end) AS WeightedAverageCostRate, " & _
                " ( case when (round(sum(isnull(TotalPieceQtyIn,0 )) - sum(isnull(totalPieceQtyOut,0)),3)) = 0 then 0 else  sum(round(isnull(TotalPieceQtyIn,0),3) * round( Isnull(BaseWACrate,0),3)) - Sum(round(isnull(TotalPieceQtyOut,0),3) * round(Isnull(BaseWACrate,0),3)) end )  AS [vALUE]  " & _
                "   from MyStockHistory inner join tblitemmaster on  tblitemmaster.ItemId = MyStockHistory.ItemId" & _
                " inner join tblcostcentre on tblcostcentre.ccid = MyStockHistory.ccid" & _
                " inner join tblitemstock on tblitemstock.ItemId = MyStockHistory.ItemId and MyStockHistory.BasebatchUnique = tblitemstock.batchunique AND tblitemstock.uNITid = 0 and MyStockHistory.vchdate< ='" & DtpDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'" & _
                "	group by " & _
                " TblItemmaster.CategoryId ,tblitemmaster.MNFID,tblitemmaster.PGID ,tblitemmaster.ProductType ,   TblItemmaster.ItemId, ItemCode ,Itemname ,Srate1,Srate2,Srate3,Srate4,Srate5,   basebatchunique  ,MyStockHistory.ccid, CCName having (round(sum(isnull(TotalPieceQtyIn,0 )) - sum(isnull(totalPieceQtyOut,0)),3)) <>0"

            ' The rate divides in-value minus out-value by the net quantity, or by 1 when the
            ' rounded net is 0. For example, in 10 and out 4 at BaseWACrate 5 give (50 - 20) / 6 =
            ' 5, and a value of 30. DtpDate is written as yyyyMMdd HH:mm:ss with the invariant
            ' culture, a form that SQL Server reads the same way under any language setting.
            cmd.Execute(strQuery)
            ' Callers query the view by this name. It keeps its content until the next call on
            ' this workstation drops and rebuilds it.
            Return StrViewName
        Catch ex As Exception
            ' On any failure the message is shown and the function returns Nothing, so callers
            ' must not use the result as a view name without checking.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Builds a per-workstation view of the batches whose tblitemstock expiry date lies between
    ''' frmDate and DtpDate, both ends included. No voucher-date limit applies, so every history
    ''' movement of those batches counts toward the remaining quantity.
    ''' </summary>
    Function CreateAutoViewDateExpiry(ByVal DtpDate As Date, ByVal frmDate As Date) As String
        Try
            Dim cmd As New sqlControl
            Dim strQuery As String

            ' This uses the same workstation suffix as the other stock views, under an expiry
            ' prefix so it does not clash with them.
            Dim StrViewName As String = "VWStockReportExpiry_" & Mid(DCSApp.StrComputerName.Replace("-", "").Replace("*", ""), 1, 3) & "_" & Mid(DCSApp.StrComputerName.Replace("-", "").Replace("*", ""), Math.Max(1, DCSApp.StrComputerName.Replace("-", "").Replace("*", "").Length - 3), 3)
            strQuery = ""
            Dim cmd1 As sqlControl = New sqlControl
            cmd1 = New sqlControl
            cmd1.Open("select 1 as Found from sys.views where Name = '" & StrViewName & "'")
            If cmd1.RecordCount = 1 Then
                If CDbl(cmd1("Found")) = 1 Then
                    cmd1.Execute("Drop View " & StrViewName)
                End If
            End If

            ' ExpiryDate is part of both the select and the group, so one batch with two expiry
            ' dates gives two rows.
            strQuery = " create View " & StrViewName & " as  Select DISTINCT 'Stock' as OpenType , " & _
                " TblItemmaster.CategoryId as CID ,tblitemmaster.MNFID as MNFID,tblitemmaster.PGID as PGID,tblitemmaster.ProductType as ProductType ,  " & _
                " TblItemmaster.ItemId, ItemCode ,Itemname ,Srate1,Srate2,Srate3,Srate4,Srate5," & _
                " tblitemstock.expiryDate,  basebatchunique as BaseBatch ,MyStockHistory.ccid, CCName as CostCentre , sum(isnull(TotalPieceQtyIn,0 )) - sum(isnull(totalPieceQtyOut,0)) as TotalQty " & _
                " ,  (sum(isnull(TotalPieceQtyIn,0) * Isnull(BaseWACrate,0)) - Sum(isnull(TotalPieceQtyOut,0) * Isnull(BaseWACrate,0)))/(case when (sum(isnull(TotalPieceQtyIn,0)-isnull(TotalPieceQtyOut,0)))=0 then 1 else (sum(isnull(TotalPieceQtyIn,0)-isnull(TotalPieceQtyOut,0))) end) AS WeightedAverageCostRate, " & _
                "   sum(isnull(TotalPieceQtyIn,0) * Isnull(BaseWACrate,0)) - Sum(isnull(TotalPieceQtyOut,0) * Isnull(BaseWACrate,0))  AS [vALUE]  " & _
                "   from MyStockHistory inner join tblitemmaster on  tblitemmaster.ItemId = MyStockHistory.ItemId" & _
                " inner join tblcostcentre on tblcostcentre.ccid = MyStockHistory.ccid" & _
                " inner join tblitemstock on tblitemstock.ItemId = MyStockHistory.ItemId and MyStockHistory.BasebatchUnique = tblitemstock.batchunique AND tblitemstock.uNITid = 0 and tblitemstock.expirydate< ='" & DtpDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' and tblitemstock.expirydate> ='" & frmDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'" & _
                "	group by " & _
                " TblItemmaster.CategoryId ,tblitemmaster.MNFID,tblitemmaster.PGID ,tblitemmaster.ProductType ,   TblItemmaster.ItemId, ItemCode ,Itemname ,Srate1,Srate2,Srate3,Srate4,Srate5, tblitemstock.ExpiryDate,  basebatchunique  ,MyStockHistory.ccid, CCName having sum(isnull(TotalPieceQtyIn,0)) - sum(isnull(totalPieceQtyOut,0)) <>0 "

            ' Unlike the view without units, quantities here are not rounded. HAVING keeps any
            ' nonzero residue, and Value is not forced to 0. For example, in 1.0004 against out 1
            ' keeps the batch with quantity 0.0004.
            cmd.Execute(strQuery)
            ' Both bounds use the same invariant yyyyMMdd HH:mm:ss form. If frmDate is later than
            ' DtpDate, no expiry date can satisfy both bounds, so the view is created with no
            ' rows.
            Return StrViewName
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' This drops and recreates one shared view with no workstation suffix. Every error is
    ''' swallowed, and the function returns Nothing.
    ''' </summary>
    Function CreateViewAccountGroupWiseLedger()
        Try
            Dim cmd As New sqlControl
            ' Swallowed without a box as well: SQL Server refuses the drop (3701) while the view does not exist yet.
            cmd.ShowExceptionAutomatically = False
            ' The rebuilt view sums vouchers with Optional 0 for each ledger, joined on DrLID
            ' only. It fills StateCode and State only when the account group is 10, has parent 10,
            ' or has ,10, or ,11, inside its HID. Other ledgers get empty strings. Ledgers without
            ' an area or state still appear through the outer joins, with nulls in those columns.
            cmd.Execute("Drop View vwAccountGroupWiseLedger ")
            ' A ledger's net balance lands in only one column. AmountD 500 and AmountC 200 gives
            ' Debit 300 and Credit 0, and equal sums give 0 in both.
            cmd.Execute("Create View vwAccountGroupWiseLedger as " & vbCrLf & _
                        "SELECT  dbo.tblLedger.LID, dbo.tblLedger.LAliasName AS Name, tblAccountGroup.AccountGroupID, dbo.tblLedger.Address as Address, dbo.tblLedger.Phone as Phone, " & vbCrLf & _
                        "	dbo.tblLedger.ContactPerson as ContactPerson, dbo.tblLedger.LedgerNameUnicode as LedgerNameUnicode," & vbCrLf & _
                        "	dbo.tblLedger.LedgerAliasNameUnicode as LedgerAliasNameUnicode, " & vbCrLf & _
                        "	CASE WHEN charindex(',10,',tblAccountGroup.HID)>0 OR charindex(',11,',tblAccountGroup.HID)>0 OR tblAccountGroup.ParentID=10 OR tblAccountGroup.AccountGroupID=10 " & vbCrLf & _
                        "	THEN dbo.tblStates.StateCode ELSE '' END as StateCode, " & vbCrLf & _
                        "	CASE WHEN charindex(',10,',tblAccountGroup.HID)>0 OR charindex(',11,',tblAccountGroup.HID)>0 OR tblAccountGroup.ParentID=10 OR tblAccountGroup.AccountGroupID=10 " & vbCrLf & _
                        "	THEN dbo.tblStates.State ELSE '' END as State, " & vbCrLf & _
                        "	dbo.tblLedger.MobileNo as MobileNo, dbo.tblLedger.Notes as Notes, dbo.tblArea.Area as Area, " & vbCrLf & _
                        "	dbo.tblLedger.EmailAddress as Email," & vbCrLf & _
                        "	case when (SUM(dbo.tblVoucher.AmountD)-SUM(DBO.TBLVOUCHER.AMOUNTC) > 0) " & vbCrLf & _
                        "	Then (SUM(dbo.tblVoucher.AmountD)-SUM(DBO.TBLVOUCHER.AMOUNTC)) else 0 end  AS Debit," & vbCrLf & _
                        "	case when (SUM(dbo.tblVoucher.AmountC)-SUM(DBO.TBLVOUCHER.AMOUNTD) > 0) " & vbCrLf & _
                        "	then SUM(dbo.tblVoucher.AmountC)-SUM(DBO.TBLVOUCHER.AMOUNTD) else 0 end   AS CREDIT " & vbCrLf & _
                        "FROM    dbo.tblVoucher INNER JOIN dbo.tblLedger ON dbo.tblVoucher.DrLID = dbo.tblLedger.LID " & vbCrLf & _
                        "		INNER JOIN tblAccountGroup ON tblLedger.AccountGroupID = tblAccountGroup.AccountGroupID " & vbCrLf & _
                        "		LEFT OUTER JOIN  dbo.tblArea ON dbo.tblLedger.AreaID = dbo.tblArea.AreaID " & vbCrLf & _
                        "		LEFT OUTER JOIN dbo.tblStates ON dbo.tblLedger.StateID = dbo.tblStates.StateId " & vbCrLf & _
                        "WHERE tblVoucher.Optional = 0 " & vbCrLf & _
                        "GROUP BY 	tblAccountGroup.AccountGroupID, dbo.tblAccountGroup.HID, tblAccountGroup.ParentID, dbo.tblLedger.LID , dbo.tblLedger.LAliasName , " & vbCrLf & _
                        "	dbo.tblLedger.Address , dbo.tblLedger.Phone , dbo.tblLedger.ContactPerson , dbo.tblLedger.LedgerNameUnicode ,	" & vbCrLf & _
                        "	dbo.tblLedger.LedgerAliasNameUnicode , dbo.tblLedger.MobileNo , dbo.tblLedger.Notes , dbo.tblArea.Area , " & vbCrLf & _
                        "	dbo.tblLedger.EmailAddress , dbo.tblStates.StateCode , dbo.tblStates.State ")
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Builds the per-workstation current-stock view as of DCSApp.AppDate. Items count when
    ''' activestatus is 1 or null, but stock rows count only when activestatus is exactly 1, so a
    ''' batch whose stock row has a null activestatus is left out.
    ''' </summary>
    Function CreateAutoViewCurrentStock() As String
        Try
            Dim cmd As New sqlControl
            Dim strQuery As String

            ' This view is dated by DCSApp.AppDate instead of a parameter, and each workstation
            ' rebuilds its own copy on every call.
            Dim StrViewName As String = "VWCurrentStockReport_" & Mid(DCSApp.StrComputerName.Replace("-", "").Replace("*", ""), 1, 3) & "_" & Mid(DCSApp.StrComputerName.Replace("-", "").Replace("*", ""), Math.Max(1, DCSApp.StrComputerName.Replace("-", "").Replace("*", "").Length - 3), 3)
            ' DCSApp.AppDate is concatenated into the filter as it stands, not formatted with the
            ' invariant yyyyMMdd pattern the other dated views use. The literal therefore takes
            ' whatever form that value's own string conversion gives.
            strQuery = ""
            Dim cmd1 As sqlControl = New sqlControl
            cmd1 = New sqlControl
            cmd1.Open("select 1 as Found from sys.views where Name = '" & StrViewName & "'")
            If cmd1.RecordCount = 1 Then
                If CDbl(cmd1("Found")) = 1 Then
                    cmd1.Execute("Drop View " & StrViewName)
                End If
            End If

            ' MRP and BatchCode are grouped, so they split rows the same way the batch does.
            strQuery = " Create View " & StrViewName & " as " & _
            "Select DISTINCT 'Stock' as OpenType , " & _
            " TblItemmaster.CategoryId as CID ,tblitemmaster.MNFID as MNFID,tblitemmaster.PGID as PGID,tblitemmaster.ProductType as ProductType ,  " & _
            " TblItemmaster.ItemId, ItemCode ,Itemname ,Srate1,Srate2,Srate3,Srate4,Srate5,tblItemstock.MRP, " & _
            "  basebatchunique as BaseBatch , tblitemstock.batchcode , MyStockHistory.ccid, CCName as CostCentre , round(sum(isnull(TotalPieceQtyIn,0 )) - sum(isnull(totalPieceQtyOut,0)),3) as TotalQty " & _
            " , (sum(round(isnull(TotalPieceQtyIn,0),3) *  round(Isnull(BaseWACrate,0),3)) - Sum(round(isnull(TotalPieceQtyout,0),3) * round(Isnull(BaseWACrate,0),3)))/(case when (sum(round(isnull(TotalPieceQtyIn,0),3)-round(isnull(TotalPieceQtyOut,0),3)))=0 then 1 else (sum(round(isnull(TotalPieceQtyIn,0),3)-round(isnull(TotalPieceQtyOut,0),3))) end) AS WeightedAverageCostRate, " & _
            "  (case when ( round(sum(isnull(TotalPieceQtyIn,0 )) - sum(isnull(totalPieceQtyOut,0)),3) = 0 )" & _
            " then 0 else  sum(round(isnull(TotalPieceQtyIn,0),3) * round( Isnull(BaseWACrate,0),3)) - Sum(round(isnull(TotalPieceQtyOut,0),3) * round(Isnull(BaseWACrate,0),3)) end )  AS [vALUE]  " & _
            "   from MyStockHistory inner join tblitemmaster on  isnull(tblitemmaster.activestatus,1)=1 and tblitemmaster.ItemId = MyStockHistory.ItemId" & _
            " inner join tblcostcentre on tblcostcentre.ccid = MyStockHistory.ccid" & _
            " inner join tblitemstock on tblitemstock.ItemId = MyStockHistory.ItemId and MyStockHistory.BasebatchUnique = tblitemstock.batchunique AND tblitemstock.activestatus=1 and tblitemstock.uNITid = 0 " & _
            " and MyStockHistory.vchdate < = '" & DCSApp.AppDate & "'" & _
            "	group by " & _
            " TblItemmaster.CategoryId ,tblitemmaster.MNFID,tblitemmaster.PGID ,tblitemmaster.ProductType ," & _
            "   TblItemmaster.ItemId, ItemCode ,Itemname ,Srate1,Srate2,Srate3,Srate4,Srate5, tblItemstock.mrp, " & _
            " basebatchunique  ,tblitemstock.BatchCode, MyStockHistory.ccid, CCName having" & _
            "  round(sum(isnull(TotalPieceQtyIn,0 )) - sum(isnull(totalPieceQtyOut,0)),3) <>0 "

            ' Execute runs on a separate sqlControl from the one used for the drop.
            cmd.Execute(strQuery)
            ' The rate's zero test sums per-row rounded differences, while Value and HAVING round
            ' the net of raw sums. For example, two rows each in 0.0004 and out 0 round to 0 per
            ' row, but the raw net 0.0008 rounds to 0.001. The batch is then kept with quantity
            ' 0.001, a rate divided by 1, and a value of 0.
            Return StrViewName

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Builds a per-workstation stock view as of DtpDate, with quantity text in converted units,
    ''' category and manufacturer names, and the average reorder level. Inner joins to tblCategories
    ''' and tblManufacturer drop any item whose CategoryID or MNFID has no match.
    ''' </summary>
    Function CreateAutoViewDateWiseStock(ByVal DtpDate As Date) As String
        Try
            Dim cmd As New sqlControl
            Dim strQuery As String

            ' Every call from the same workstation reuses this name, so two reports open at once
            ' on that machine both read whichever date was built last.
            Dim StrViewName As String = "VWStockReport_" & Mid(DCSApp.StrComputerName.Replace("-", "").Replace("*", ""), 1, 3) & "_" & Mid(DCSApp.StrComputerName.Replace("-", "").Replace("*", ""), Math.Max(1, DCSApp.StrComputerName.Replace("-", "").Replace("*", "").Length - 3), 3)
            strQuery = ""
            Dim cmd1 As sqlControl = New sqlControl
            cmd1 = New sqlControl
            cmd1.Open("select 1 as Found from sys.views where Name = '" & StrViewName & "'")
            If cmd1.RecordCount = 1 Then
                If CDbl(cmd1("Found")) = 1 Then
                    cmd1.Execute("Drop View " & StrViewName)
                End If
            End If

            ' The outer query regroups by item, batch and cost centre and adds unit text. It has
            ' no HAVING, so zero-stock rows stay in with Value forced to 0.
            strQuery = " create View " & StrViewName & " as SELECT        X.OpenType, X.CID, X.MNFID, X.PGID, X.ProductType, X.ItemID, X.ItemCode, X.ItemName, X.Srate1, X.Srate2, X.Srate3, X.Srate4, X.Srate5, X.BaseBatch, X.CCID, X.CostCentre, " & _
                        "X.UnitConve1, X.UnitConve2, round(SUM(X.TotalQty),3)                         AS totalQty, CAST(dbo.FNQTYCONVERSION(X.ItemID, X.BaseBatch, SUM(X.TotalQty), 0) AS vARCHAR) + ' (' + X.Unit3 + ')' AS QTYUNIT1, " & _
                        "CAST(dbo.FNQTYCONVERSION(X.ItemID, X.BaseBatch, SUM(X.TotalQty), 1) AS vARCHAR)                          + ' (' + X.Unit2 + ')' AS QTYUNIT2, CAST(dbo.FNQTYCONVERSION(X.ItemID, X.BaseBatch, SUM(X.TotalQty), 2) AS vARCHAR) + ' (' + X.Unit1 + ')' " & _
                        "AS QTYUNIT3, (round(SUM(X.QtyIn) - SUM(X.QtyOut),3)) / (CASE WHEN (round(SUM(x.TotalQty),3)) = 0 THEN 1 ELSE (round(SUM(x.TotalQty),3)) END) AS WeightedAverageCostRate, " & _
                        " ( CASE WHEN (round(SUM(x.TotalQty),3)) = 0 then 0 else (round(SUM(X.QtyIn) - SUM(X.QtyOut),3)) end)  AS Value, avg(X.ROL) AS Rol, dbo.tblCategories.Category, dbo.tblManufacturer.MnfName " & _
                        "FROM            (SELECT        Y.OpenType, Y.CID, Y.MNFID, Y.PGID, Y.ProductType, Y.ItemID, Y.ItemCode, Y.ItemName, Y.BaseBatch, Y.CCID, Y.CostCentre, Y.TotalQty, Y.QtyIn, Y.QtyOut, Y.ROL," & _
                        " dbo.tblItemStock.Srate1,                                                     " & _
                        "dbo.tblItemStock.Srate2, dbo.tblItemStock.Srate3, dbo.tblItemStock.Srate4, dbo.tblItemStock.Srate5, '1 ' + dbo.tblItemStock.Unit3 + ' = ' + CAST(dbo.tblItemStock.Unit3Conv AS varchar)                                                     " & _
                        "+ ' ' + dbo.tblItemStock.Unit2 AS UnitConve1, '1 ' + dbo.tblItemStock.Unit2 + ' = ' + CAST(dbo.tblItemStock.Unit1Conv AS varchar) + ' ' + dbo.tblItemStock.Unit1 AS UnitConve2, dbo.tblItemStock.Unit3,                                                     " & _
                        "dbo.tblItemStock.Unit2, dbo.tblItemStock.Unit1                          " & _
                        "FROM            (SELECT        'Stock' AS OpenType, dbo.tblItemMaster.CategoryID AS CID, dbo.tblItemMaster.MNFID, dbo.tblItemMaster.PGID, dbo.tblItemMaster.ProductType, dbo.tblItemMaster.ItemID, dbo.tblItemMaster.ItemCode,                                                                               " & _
                        "dbo.tblItemMaster.ItemName, dbo.MyStockHistory.BaseBatchUnique AS BaseBatch, dbo.MyStockHistory.CCID, dbo.tblCostCentre.CCName AS CostCentre, round(ISNULL(dbo.MyStockHistory.TotalPieceQtyIn, 0),3)                                                                               " & _
                        "- round(ISNULL(dbo.MyStockHistory.TotalPieceQtyOut, 0),3) AS TotalQty, round(ISNULL(dbo.MyStockHistory.TotalPieceQtyIn, 0),3) * ISNULL(dbo.MyStockHistory.BaseWACrate, 0) AS QtyIn,                                                                              " & _
                        "round( ISNULL(dbo.MyStockHistory.TotalPieceQtyOut, 0),3) * ISNULL(dbo.MyStockHistory.BaseWACrate, 0) AS QtyOut, dbo.tblItemMaster.ROL                                                    " & _
                        "FROM            dbo.MyStockHistory INNER JOIN                                                                              dbo.tblItemMaster ON dbo.tblItemMaster.ItemID = dbo.MyStockHistory.ItemID INNER JOIN                                                                              " & _
                        "dbo.tblCostCentre ON dbo.tblCostCentre.CCID = dbo.MyStockHistory.CCID AND dbo.MyStockHistory.VchDate <= '" & DtpDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "') AS Y INNER JOIN                                                    dbo.tblItemStock ON dbo.tblItemStock.ItemID = Y.ItemID AND Y.BaseBatch = dbo.tblItemStock.BatchUnique AND dbo.tblItemStock.UnitID = 0) AS X INNER JOIN                         dbo.tblCategories ON X.CID = dbo.tblCategories.CategoryID INNER JOIN                         dbo.tblManufacturer ON X.MNFID = dbo.tblManufacturer.MnfID " & _
                        "GROUP BY X.OpenType, X.CID, X.MNFID, X.PGID, X.ProductType, X.ItemID, X.ItemCode, X.ItemName, X.Srate1, X.Srate2, X.Srate3, X.Srate4, X.Srate5, X.BaseBatch, X.CCID, X.CostCentre, X.UnitConve1, X.UnitConve2, X.Unit3, X.Unit2,                          " & _
                        "X.Unit1, dbo.tblCategories.Category, dbo.tblManufacturer.MnfName"

            ' Y holds one row per history movement, with its in-value and out-value at
            ' BaseWACrate. X attaches the tblItemStock rates and unit labels, and the outer query
            ' sums each group. The rate is net value over net quantity: in-values 50 and
            ' out-values 20 over a net of 6 give 5. When the net is 0 the divisor is 1, so the
            ' rate equals the leftover value. QTYUNIT1 to QTYUNIT3 pass levels 0, 1 and 2 to
            ' dbo.FNQTYCONVERSION and are labelled with Unit3, Unit2 and Unit1.
            cmd.Execute(strQuery)
            Return StrViewName

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function
    ''' <summary>
    ''' Builds a per-workstation view from tblitemhistory as of DtpDate. The rate column is the
    ''' batch's stored tblitemstock.prate, while Value sums each history row's own Prate, so Value
    ''' need not equal quantity times rate. For example, in 10 at Prate 5 and out 4 at Prate 6 give
    ''' quantity 6 and Value 26.
    ''' </summary>
    Function CreateAutoViewDateWiseOnlyStock(ByVal DtpDate As Date) As String
        Try
            Dim cmd As New sqlControl
            Dim strQuery As String

            Dim StrViewName As String = "VWStockReportOnlyStock_" & Mid(DCSApp.StrComputerName.Replace("-", "").Replace("*", ""), 1, 3) & "_" & Mid(DCSApp.StrComputerName.Replace("-", "").Replace("*", ""), Math.Max(1, DCSApp.StrComputerName.Replace("-", "").Replace("*", "").Length - 3), 3)
            strQuery = ""
            Dim cmd1 As sqlControl = New sqlControl
            cmd1 = New sqlControl
            cmd1.Open("select 1 as Found from sys.views where Name = '" & StrViewName & "'")
            If cmd1.RecordCount = 1 Then
                If CDbl(cmd1("Found")) = 1 Then
                    cmd1.Execute("Drop View " & StrViewName)
                End If
            End If

            ' This view reads tblitemhistory and skips rows where blncancel is set (null counts as
            ' not cancelled). It has no HAVING, so zero-quantity batches appear with Value 0.
            strQuery = " create View " & StrViewName & " as " & _
            " select 'Stock' as OpenType , " & _
            " TblItemmaster.CategoryId as CID ,tblitemmaster.MNFID as MNFID,tblitemmaster.PGID as PGID,tblitemmaster.ProductType as ProductType , " & _
            " TblItemmaster.ItemId, ItemCode ,Itemname ,Srate1,Srate2,Srate3,Srate4,Srate5," & _
            "basebatchunique as BaseBatch,tblitemhistory.CCID ,CCNAME as Costcentre , " & _
            " Sum(round(isnull(tblitemhistory.TotalPieceQtyIn,0 ),3)) - Sum( round(isnull(tblitemhistory.totalPieceQtyOut,0),3)) as totalQTY ," & _
            "tblitemstock.prate as WeightedAverageCostRate" & _
            " , tblitemstock.Mrp as BASEBATCHmRP," & _
            " (case when(Sum(round(isnull(tblitemhistory.TotalPieceQtyIn,0 ),3)) - Sum( round(isnull(tblitemhistory.totalPieceQtyOut,0),3))) = 0  then 0 else    Sum((round(Isnull(tblitemhistory.TotalPieceQtyIn,0),3) * Isnull(tblitemhistory. Prate,0)))" & _
            " -Sum((round(Isnull(tblitemhistory.TotalPieceQtyOut,0),3) *Isnull(tblitemhistory. Prate,0))) end ) as [Value] " & _
            " from tblitemhistory inner join tblItemStock  on tblitemhistory.ItemID = tblItemStock.ItemID and tblItemHistory.BaseBatchUnique = tblItemStock.BatchUnique  and tblItemStock.UnitId = 0 " & _
            " inner join tblitemmaster on  tblitemmaster.ItemId = tblitemhistory.ItemId" & _
            " inner join tblcostcentre on tblcostcentre.ccid = tblitemhistory.ccid  AND tblitemstock.uNITid = 0 and tblitemhistory.vchdate < = '" & DtpDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' and isnull(blncancel, 0 )  = 0 " & " group by " & _
            "TblItemmaster.CategoryId  ,tblitemmaster.MNFID ,tblitemmaster.PGID,tblitemmaster.ProductType , " & _
            " TblItemmaster.ItemId, ItemCode ,Itemname ,basebatchunique ,tblitemhistory.CCID ,CCNAME , tblitemstock.prate,tblitemstock.mrp,Srate1,Srate2,Srate3,Srate4,Srate5"

            ' tblitemstock.prate and MRP are grouping columns, so a batch appears once for each
            ' distinct prate and MRP pair that the UnitId 0 join returns. There is no DISTINCT
            ' here.
            cmd.Execute(strQuery)
            Return StrViewName
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

End Class
