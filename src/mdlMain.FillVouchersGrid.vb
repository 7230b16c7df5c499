' Builds the data behind explorer grids and voucher posting. It returns a comma-prefixed list of
' optional voucher type IDs chosen by enabled features. It fills a grid with a SELECT chosen
' either from a master-list name or from a voucher type's parent ID. It also looks up a batch code
' across item master and stock, and writes a paired debit/credit entry into tblVoucher. Grid
' filling hands its query to loadcontrol and then applies styling from My.Settings and
' WindowStyles.GridDefaults. VoucherInsert takes its ID from tblNextInvID, falls back to GetMaxID,
' and reports success through the sqlControl record count after its inserts.
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Text.RegularExpressions
Imports Newtonsoft.Json
Imports System.Web
Imports System.Web.Script.Serialization

Partial Module mdlMain
    
#Region "GetOptionalVoucherList"

    ''' <summary>
    ''' Every ID in the result is preceded by a comma, so the string can be appended straight after
    ''' an existing ID list. For example, with batch codes, barcode, customer offers and cash
    ''' counter on and the other features off, the result is ",40,88,77,102,89". An ID can appear
    ''' twice, since ",40" is added both by the barcode check and by the board rate updater check.
    ''' </summary>
    Public Function getoptionalvoucherIDlist() As String

        Try
            Dim strReturn As String = ""

            ' The barcode IDs are considered only when batch codes are enabled; without batch
            ' codes the string stays empty whatever BarCode holds.
            If Not DCSApp.blnBatchCode Then
                strReturn = ""

            Else

                If SoftwareFEatures.BarCode Then
                    strReturn = ",40,88"
                End If


            End If
            ' From here on each enabled feature appends its IDs in a fixed order, so the order of
            ' the result follows the order of these checks, not the numeric order of the IDs.
            If DCSApp.blnCustomerOffers Then strReturn += ",77"


            If SoftwareFEatures.cashCounter Then
                strReturn += ",102,89"

            End If

            ' These three features are compared with Nothing rather than read as booleans, so a
            ' value equal to its type's default leaves their IDs out.
            If Not SoftwareFEatures.RepackingGroupItem = Nothing Then
                strReturn += ",20"
            End If
            If Not SoftwareFEatures.BoardRateUpdator = Nothing Then
                strReturn += ",40"
            End If
            If Not SoftwareFEatures.OrderDeliveryNoteproces = Nothing Then
                strReturn += ",14,15,5,6,90"
            End If

            If SoftwareFEatures.FinancialAccounts Then
                strReturn += ",9,10"
            End If


            If SoftwareFEatures.BlnCostCentre Then
                strReturn += ",16"
            End If


            getoptionalvoucherIDlist = strReturn
        Catch ex As Exception
            ' Any exception discards the IDs gathered so far and yields an empty string, so a
            ' caller can't tell a failure from "no optional types".
            getoptionalvoucherIDlist = ""
        End Try

    End Function

#End Region

    ''' <summary>
    ''' With vchtypeID 0, StrSelectText names a master list and picks a fixed query. With any other
    ''' value, the voucher type's ParentID picks the transaction table. The grid is restyled
    ''' afterwards in both cases.
    ''' </summary>
    Public Sub FillVoucherstogrid(ByVal StrSelectText As String, ByVal DGVExplorer As DataGridView, Optional ByVal vchtypeID As Integer = 0)

        Try
            If vchtypeID = 0 Then

                ' The caller's text is upper-cased, and so is each Case value, so matching ignores
                ' case. The caller's text is not trimmed, so surrounding spaces match no Case.
                ' Text that matches nothing leaves the grid's existing contents and only restyles
                ' it.
                Select Case StrSelectText.ToString.ToUpper
                    Case Convert.ToString("Manufacturer").ToUpper.Trim
                        loadcontrol(DGVExplorer, "SELECT  [MnfID]       ,[MnfName]       ,[DiscPer]   FROM [tblManufacturer] Order by MnfName", False, False, False, True)
                    Case Convert.ToString("ProductGroup").ToUpper.Trim
                        loadcontrol(DGVExplorer, " SELECT  [PGID] ,[PGName],[PGDiscPer] FROM [tblProductGroup]   Order by PGname", False, False, False, True)
                    Case Convert.ToString("UNIT").ToUpper.Trim
                        loadcontrol(DGVExplorer, "SELECT  [UnitID]       ,[UnitName]      ,[DefaultUnitName]       ,[AlterUnitName]       ,[Alter2UnitName]      FROM [tblUnit]  Order by UnitName", False, False, False, True)
                    Case Convert.ToString("CATEGORY").ToUpper.Trim
                        loadcontrol(DGVExplorer, "SELECT  [CategoryID]       ,[Category]            ,[CatDiscPer]   FROM [tblCategories] Order by [Category] ", False, False, False, True)
                    Case Convert.ToString("DEPARTMENT").ToUpper.Trim
                        loadcontrol(DGVExplorer, "SELECT  [DepartmentID]       ,[Department]            ,[Description]   FROM [tblDepartment] Order by [Department] ", False, False, False, True)
                    Case Convert.ToString("ACCOUNTGROUP").ToUpper.Trim, Convert.ToString("ACCOUNTGROUP").ToUpper.Trim
                        loadcontrol(DGVExplorer, "SELECT  [AccountGroupID]       ,[AccountGroup]      ,[Nature]  FROM   [tblAccountGroup] Order by AccountGroup ", False, False, False, True)
                    ' This value is compared as written, without upper-casing; it is already upper
                    ' case, so it matches "ItemMaster" in any casing. Only items with ActiveStatus
                    ' = 1 are listed.
                    Case Convert.ToString("ITEMMASTER")
                        loadcontrol(DGVExplorer, "SELECT   ItemID,     ItemCode, ItemName, ItemCodeUniCode, ItemNameUniCode, Qty FROM            dbo.tblItemMaster WHERE        (ActiveStatus = 1) ORDER BY ItemCode ", False, False, False, True)
                    Case Convert.ToString("TAXCLASS").ToUpper.Trim, Convert.ToString("TAXCLASS").ToUpper.Trim
                        loadcontrol(DGVExplorer, "SELECT  [TaxClassID]       ,[TaxName]       ,[ActiveStatus]       ,[IGSTTaxPer]       ,[VAT]          FROM [tblTaxClass] Order by TaxName ", False, False, False, True)
                    Case Convert.ToString("ProductGroup").ToUpper.Trim
                        loadcontrol(DGVExplorer, "SELECT [SeasonID] ,[SeasonName],[StartDate],[EndDate] FROM [tblSeason] Order by SeasonName ", False, False, False, True)
                    Case Convert.ToString("CATEGORY").ToUpper.Trim
                        loadcontrol(DGVExplorer, "SELECT [CategoryID] ,[Category] ,[Remarks] ,[Visible],[RoomType] ,[Amenities] FROM [tblRoomCategory]Order by category ", False, False, False, True)
                    Case Convert.ToString("DEPARTMENT").ToUpper.Trim
                        loadcontrol(DGVExplorer, "SELECT [DepartmentID] ,[Department] ,[Description]  FROM [tblDepartment] Order by Department ", False, False, False, True)
                    Case Convert.ToString("HSNCode").ToUpper.Trim
                        loadcontrol(DGVExplorer, " SELECT  [HSNID]      ,[HSNCODE]       ,[HSNDECRIPTION]       ,TaxClassID,StockOrService    FROM [tblHSNCode]  Order by HSNCODE ", False, False, False, True)
                    Case Convert.ToString("Ledger").ToUpper.Trim
                        ' AnyWhere joins the ledger's text fields into one column for searching.
                        ' Under SQL Server's default settings, a NULL in any of those fields makes
                        ' AnyWhere NULL for that row. Ledgers in the CUSTOMER and SUPPLIER groups,
                        ' and those with a TaxParameter other than DEFAULT, are left out.
                        loadcontrol(DGVExplorer, "SELECT LID ,LedgerName ,LedgerCode,Phone ,MobileNo ,EmailAddress,Address, LedgerName+LedgerCode+Phone+MobileNo+EmailAddress+Address as AnyWhere  FROM tblLedger where groupName not in('CUSTOMER','SUPPLIER') and  isnull(TaxParameter,'DEFAULT')='DEFAULT'  order by LedgerName  ", False, False, False, True)
                    Case Convert.ToString("AGENT").ToUpper.Trim
                        loadcontrol(DGVExplorer, "SELECT [AgentID],[AgentCode],[AgentName],[Area]FROM [tblAgent] order by AgentCode", False, False, False, True)
                    Case Convert.ToString("AREA").ToUpper.Trim
                        loadcontrol(DGVExplorer, "SELECT [AreaID],[Area],[Remarks] FROM [tblArea] order by Area", False, False, False, True)
                    Case Convert.ToString("CUSTOMER").ToUpper.Trim
                        ' The customer list holds the tblLedger rows with AccountGroupID 10, and
                        ' the supplier list below holds those with 11. LName and LAliasName are
                        ' shown under the aliases ledgerCode and ledgerName.
                        loadcontrol(DGVExplorer, " SELECT  [LID] ,[LName] as ledgerCode,[LAliasName] as ledgerName,[GroupName]	,[Address],[Phone],[Email],[MobileNo],[ActiveStatus],[CurrentBalance]FROM [tblLedger] where AccountGroupID  in (10) Order by LaliasName", False, False, False, True)
                    Case Convert.ToString("SUPPLIER").ToUpper.Trim
                        loadcontrol(DGVExplorer, " SELECT  [LID] ,[LName] as ledgerCode,[LAliasName] as ledgerName,[GroupName]	,[Address],[Phone],[Email],[MobileNo],[ActiveStatus],[CurrentBalance]FROM [tblLedger] where AccountGroupID  in (11) Order by LaliasName", False, False, False, True)
                    Case Convert.ToString("VOUCHER TYPE").ToUpper.Trim, "VOUCHERTYPE"
                        ' Only voucher types whose ParentID is in this fixed list are shown,
                        ' ordered by SortOrder. VchType is repeated as AnyWhere for searching.
                        loadcontrol(DGVExplorer, "Select VchTypeID      ,VchType      ,SortOrder,ShortKey,VchType as AnyWhere  FROM tblVchType where ParentID in(1,2,3,4,5,6,7,8,9,10,14,15,16,40,41,1005,88,77,18,89,90,20,102) order by SortOrder", False, False, False, True)
                    ' UCase yields "COST CENTRE" and "COST CENTER", and the space-free spellings
                    ' are accepted as well.
                    Case UCase("Cost Centre"), UCase("Cost Center"), "COSTCENTER", "COSTCENTRE"
                        loadcontrol(DGVExplorer, " Select CCID,CCname from tblcostCentre Order by CCname ", False, False, False, True)
                    Case Convert.ToString("EMPLOYEE").ToUpper.Trim
                        loadcontrol(DGVExplorer, " SELECT  [EmpID] ,[Name] ,[Address] ,[PhNo] FROM [tblEmployee]   Order by [Name] ", False, False, False, True)
                    Case Convert.ToString("EMPLOYEECATEGORY").ToUpper.Trim
                        loadcontrol(DGVExplorer, " SELECT  [CategoryID] ,[Category] ,[Remarks] FROM [tblPayCategories]   Order by [Category] ", False, False, False, True)
                    Case Convert.ToString("User").ToUpper.Trim
                        loadcontrol(DGVExplorer, " SELECT [UserID],[UserName]         ,[HintQuestion]  FROM  [tblUserMaster] Order by UserName", False, False, False, True)
                    Case Convert.ToString("User Group").ToUpper.Trim, Convert.ToString("UserGroup").ToUpper.Trim
                        loadcontrol(DGVExplorer, " SELECT [ID]       ,[GroupName]   FROM [tblUserGroupMaster] Order by GroupName", False, False, False, True)
                    Case Convert.ToString("Currency").ToUpper.Trim
                        loadcontrol(DGVExplorer, "SELECT  [CurrencyID]      ,[FormalName]      ,[MajorSymbol]      ,[MinirSymbol]  FROM [tblCurrency] Order by FormalName", False, False, False, True)
                    Case Convert.ToString("CurrencyExchange").ToUpper.Trim, Convert.ToString("Currency Exchange").ToUpper.Trim
                        loadcontrol(DGVExplorer, "SELECT [CurrencyDetailID]      ,[CurrencyID]      ,[VchDate]      ,[Conversion]  FROM [tblCurrencyDetail] order by vchdate desc", False, False, False, True)
                    Case Convert.ToString("SMS Sheme").ToUpper.Trim, Convert.ToString("SMS Sheme").ToUpper.Trim
                        loadcontrol(DGVExplorer, "SELECT distinct  [SMSSchID]       ,[SMSName]         ,[APIString]   FROM [tbltransSMSScheme] ", False, False, False, True)
                    Case Convert.ToString("CHANGEPASSWORD").ToUpper.Trim, Convert.ToString("SMS Sheme").ToUpper.Trim
                        loadcontrol(DGVExplorer, "SELECT distinct  [UserID]       ,[UserName]         FROM [tblUserMaster] ", False, False, False, True)
                End Select

            Else

                ' The voucher branch shows data for one voucher type, identified by its ParentID.
                Dim intParentID As Long = 0
                Dim strSql As String = ""
                If intParentID = 0 Then
                    ' Val turns a missing or non-numeric ParentID into 0. That value matches no
                    ' Case below, so strSql stays empty and the grid is left cleared.
                    intParentID = Val(GetTableValue("tblvchtype", "ParentID", "Where VchTypeID=" & vchtypeID).ToString())
                End If

                ' For example, a type whose ParentID is 3 reads tblSales filtered by that
                ' VchTypeID. TOP (1) with InvDate then AutoNum descending shows only that type's
                ' latest invoice.
                Select Case intParentID

                    Case 1, 3

                        strSql = " SELECT        TOP (1) InvId, InvNo, InvDate, MOP, Party, BillAmt, Cancelled, InvNo + CAST(InvDate AS varchar(11)) + MOP + Party + CAST(BillAmt AS varchar(50)) AS AnyWhere FROM            dbo.tblSales where VchTYpeID=" & vchtypeID & " Order by INvdate desc,AutoNum DESC"

                    Case 2, 4

                        strSql = " SELECT        TOP (1) InvId, InvNo, InvDate, MOP, Party, BillAmt, Cancelled, InvNo + CAST(InvDate AS varchar(11)) + MOP + Party + CAST(BillAmt AS varchar(50)) AS AnyWhere FROM            dbo.tblPurchase where VchTYpeID=" & vchtypeID & " Order by INvdate desc,AutoNum DESC"

                    Case 5, 6, 16, 1005
                        strSql = " SELECT        TOP (1) InvId, InvNo, InvDate, MOP, Party, BillAmt, Cancelled, InvNo + CAST(InvDate AS varchar(11)) + MOP + Party + CAST(BillAmt AS varchar(50)) AS AnyWhere FROM            dbo.tblStockJournal where VchTYpeID=" & vchtypeID & " Order by INvdate desc,AutoNum DESC"
                    Case 14, 15, 90
                        strSql = " SELECT        TOP (1) InvId, InvNo, InvDate, MOP, Party, BillAmt, Cancelled, InvNo + CAST(InvDate AS varchar(11)) + MOP + Party + CAST(BillAmt AS varchar(50)) AS AnyWhere FROM            dbo.tblOrder where VchTYpeID=" & vchtypeID & " Order by INvdate desc,AutoNum DESC"
                    ' Accounting vouchers join tblLedger to show the ledger code instead of a
                    ' party. There is no TOP (1) here, so every voucher of the type is listed,
                    ' newest first by InvDate and then BillTime.
                    Case 7, 8, 9, 10
                        strSql = " SELECT        dbo.tblAccVoucher.InvId, dbo.tblAccVoucher.InvNo, dbo.tblAccVoucher.InvDate, dbo.tblLedger.LedgerCode, dbo.tblAccVoucher.DebitCredit, dbo.tblAccVoucher.BillAmt" &
                                 " FROM            dbo.tblAccVoucher INNER JOIN  dbo.tblLedger ON dbo.tblAccVoucher.ACCLedgerID = dbo.tblLedger.LID where VchTYpeID=" & vchtypeID & " Order by dbo.tblAccVoucher.InvDate Desc,BillTime Desc"

                    ' Repacking rows have no MOP or Party, so AnyWhere is built from number, date
                    ' and amount only.
                    Case 20
                        strSql = " SELECT        TOP (1) InvId, InvNo, InvDate,  BillAmt, Cancelled, InvNo + CAST(InvDate AS varchar(11)) + CAST(BillAmt AS varchar(50)) AS AnyWhere FROM            dbo.tblrepacking where VchTYpeID=" & vchtypeID & " Order by INvdate desc,AutoNum DESC"
                End Select
                ' The grid is unbound and cleared before loading, so when no query applies it ends
                ' up empty instead of showing the previous data. The master-list branch above does
                ' not clear first.
                DGVExplorer.DataSource = Nothing
                DGVExplorer.Rows.Clear()
                If strSql <> "" Then
                    loadcontrol(DGVExplorer, strSql, False, False, False, True)
                End If

            End If

            DGVExplorer.Refresh()

            ' The background and header colours come from user settings. EnableHeadersVisualStyles
            ' must be False for the header BackColor to take effect.
            DGVExplorer.BackgroundColor = My.Settings.MyBGColor
            DGVExplorer.EnableHeadersVisualStyles = False
            DGVExplorer.ColumnHeadersVisible = True
            DGVExplorer.RowHeadersVisible = False
            DGVExplorer.RowHeadersDefaultCellStyle.BackColor = My.Settings.MyBGColor
            DGVExplorer.ColumnHeadersDefaultCellStyle.BackColor = My.Settings.MyBGColor
            DGVExplorer.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Orange
            DGVExplorer.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White

            ' Every query in this routine puts its ID column first, so that column is hidden. A
            ' grid with only one column keeps it visible.
            If DGVExplorer.Columns.Count > 1 Then
                DGVExplorer.Columns(0).Visible = False

            End If

            ' The font is rebuilt from settings on each call; a FontSize that can't be converted
            ' throws and lands in the handler below.
            DGVExplorer.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
            DGVExplorer.ColumnHeadersDefaultCellStyle.ForeColor = System.Drawing.Color.Black
            Dim ws As New WindowStyles
            ' GridDefaults runs after all the styling above, so any setting it makes takes
            ' precedence.
            ws.GridDefaults(DGVExplorer)
        Catch ex As System.Exception
            ' Failures from loadcontrol or the styling are shown to the user and not rethrown, so
            ' the grid may be left partly styled.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True when any stock row has exactly this BatchCode, and sets StrItemName to the
    ''' ItemCode (not the item name) of the first row returned. Quotes are doubled, so a code such
    ''' as AB'1 is matched literally.
    ''' </summary>
    Public Function isDuplicateBatchExists(strBatchCode As String, ByRef StrItemName As String) As Boolean
        Try
            Dim sql As New sqlControl
            ' Both outputs are reset first, so an exception leaves False and an empty item code
            ' behind the warning.
            isDuplicateBatchExists = False
            StrItemName = ""
            sql.Open("Select ItemCode from tblitemmaster , tblitemStock where tblitemStock.ItemId =tblitemmaster.ItemId  and  tblitemStock.BatchCode = '" & Replace(strBatchCode, "'", "''") & "'")
            If Not sql.eof Then


                StrItemName = sql.fields("ItemCode").ToString
                isDuplicateBatchExists = True
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName,
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' Writes two tblVoucher rows sharing one vchID. The first row puts drlid in drlid and the
    ''' amount in AmountD. The second swaps the ledgers and puts the amount in AmountC. CHECKINGTAG
    ''' is stored in the usernarration column and usernarration in mynarration, and Conversion is
    ''' always written as 0.
    ''' </summary>
    Public Function VoucherInsert(ByVal CCID As Integer, ByVal vchtypeID As Integer, ByVal VchDate As Date, ByVal vchtime As Date,
        ByVal drlid As Long, ByVal crlid As Long, ByVal RefID As Long, ByVal VchNo As String, ByVal CHECKINGTAG As String, ByVal AmountD As Double, ByVal AmountC As Double, ByVal AgentID As Long, ByVal SalesmanID As Long, ByVal Optionalfield As Integer, ByVal currencyID As Long, Optional ByVal BlnReconciled As Boolean = False, Optional ByVal usernarration As String = "") As Boolean
        Try
            Dim sql As New sqlControl
            Dim vchID As Long
            ' A missing row or a non-numeric invid gives 0 through Val, which triggers the
            ' GetMaxID fallback.
            sql.Open("Select invid From tblNextInvID Where tableName='tblVoucher'")
            If Not sql.eof Then vchID = Val(If(sql("invid"), ""))
            If vchID <= 0 Then vchID = GetMaxID("tblVoucher", "VChID", "")
            usernarration = usernarration.Replace("'", "''")
            ' The amount posted is the sum of both arguments. For example, AmountD 150 and AmountC
            ' 0 post 150 in each row, so callers normally pass the value in only one of them.
            Dim DbAmt As Double = AmountD + AmountC
            ' A total of zero or less writes nothing and returns False, the default; the ID lookup
            ' has already run by this point.
            If DbAmt <= 0 Then Exit Function

            If BlnReconciled Then

                ' The date is written as day/abbreviated-month/year text and the time as 24-hour
                ' text. Quotes in VchNo and CHECKINGTAG are doubled in the statement;
                ' usernarration was doubled above.
                sql.Execute("INSERT INTO tblvoucher (vchid, VchDate, vchtime, drlid, crlid, RefID, VchNo, AmountD, AmountC, AgentID, SalesmanID, usernarration, optional, currencyID, Conversion, vchtypeID, CCID, mynarration) VALUES     (" & vchID & ",'" & Format(VchDate, "dd/MMM/yyyy") & "','" & Format(vchtime, "HH:mm:ss") &
                            "'," & drlid & "," & crlid & "," & Val(RefID) & ",'" & VchNo.Replace("'", "''") & "'," & DbAmt & ",0," & AgentID & "," & SalesmanID & ",'" & CHECKINGTAG.Replace("'", "''") & "'," & Optionalfield & "," & currencyID &
                            ",0," & vchtypeID & "," & CCID & ",'" & usernarration & "')")
                ' This mirror row is what balances the entry: the ledgers are swapped and the same
                ' total moves from AmountD to AmountC.
                sql.Execute("INSERT INTO tblvoucher (vchid, VchDate, vchtime, drlid, crlid, RefID, VchNo, AmountD, AmountC, AgentID, SalesmanID, usernarration, optional, currencyID, Conversion, vchtypeID, CCID, mynarration) VALUES     (" & vchID & ",'" & Format(VchDate, "dd/MMM/yyyy") & "','" & Format(vchtime, "HH:mm:ss") &
                            "'," & crlid & "," & drlid & "," & Val(RefID) & ",'" & VchNo.Replace("'", "''") & "',0," & DbAmt & "," & AgentID & "," & SalesmanID & ",'" & CHECKINGTAG.Replace("'", "''") & "'," & Optionalfield & "," & currencyID &
                            ",0," & vchtypeID & "," & CCID & ",'" & usernarration & "')")

            Else

                sql.Execute("INSERT INTO tblvoucher (vchid, VchDate, vchtime, drlid, crlid, RefID, VchNo, AmountD, AmountC, AgentID, SalesmanID, usernarration, optional, currencyID, Conversion, vchtypeID, CCID, mynarration) VALUES     (" & vchID & ",'" & Format(VchDate, "dd/MMM/yyyy") & "','" & Format(vchtime, "HH:mm:ss") &
                           "'," & drlid & "," & crlid & "," & Val(RefID) & ",'" & VchNo.Replace("'", "''") & "'," & DbAmt & ",0," & AgentID & "," & SalesmanID & ",'" & CHECKINGTAG.Replace("'", "''") & "'," & Optionalfield & "," & currencyID &
                           ",0," & vchtypeID & "," & CCID & ",'" & usernarration & "')")
                sql.Execute("INSERT INTO tblvoucher (vchid, VchDate, vchtime, drlid, crlid, RefID, VchNo, AmountD, AmountC, AgentID, SalesmanID, usernarration, optional, currencyID, Conversion, vchtypeID, CCID, mynarration) VALUES     (" & vchID & ",'" & Format(VchDate, "dd/MMM/yyyy") & "','" & Format(vchtime, "HH:mm:ss") &
                           "'," & crlid & "," & drlid & "," & Val(RefID) & ",'" & VchNo.Replace("'", "''") & "',0," & DbAmt & "," & AgentID & "," & SalesmanID & ",'" & CHECKINGTAG.Replace("'", "''") & "'," & Optionalfield & "," & currencyID &
                           ",0," & vchtypeID & "," & CCID & ",'" & usernarration & "')")

            End If


            ' The result is read from sql.RecordCount after the second insert, and is True only
            ' when that count is above zero.
            If sql.RecordCount > 0 Then
                VoucherInsert = True
            Else
                VoucherInsert = False
            End If

        Catch ex As Exception
            ' After showing the message, the function returns False because no result was
            ' assigned. The suffix is appended without a separating space.
            MsgBox(ex.Message + "Insert  to voucher function", MsgBoxStyle.Critical)
        End Try
    End Function

End Module
