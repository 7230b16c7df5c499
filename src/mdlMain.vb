' Holds application-wide shared state: the local and online SQL connections, menu caption arrays,
' the loaded voucher-type tables, and collections of item and ledger details. It also provides
' helpers that read and write the database through sqlControl. These helpers validate a combo box
' entry against its list, work out a cash counter's software balance and excess or shortage, write
' offer points for an invoice into tblCCardLedger, open the online connection, name the week of
' the month for a date, seed default print layouts per voucher type, and look up voucher types in
' mytblVchtype. mytblVchtypelOCATE needs mytblVchtype loaded before it is called, and it rebuilds
' mytblVchtypeChild each time. Most helpers catch exceptions themselves and show a message, show a
' notification or return a fallback value.
Imports System.Drawing.Imaging
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports System.Runtime.InteropServices
Imports System.Reflection
Imports Google.Apis.Drive.v3
Imports Google.Apis.Drive.v3.Data
Imports System.Web

Partial Module mdlMain
    Public myMIgrationdata As MIgrationdata
    Public Mycurrency As CurrencyExchange
    Public StockDet As StockDetails
    Public myItemDetails As ItemDetails
    ''' <summary>
    ''' Voucher types are kept as parallel arrays (VchTypeID, VchType, ShortKey, EasyKey,
    ''' ActiveStatus, ParentID, BlnTouchScreen) that share one index, so any change must keep every
    ''' array the same length.
    ''' </summary>
    Public mytblVchtype As tblVchtype
    ''' <summary>
    ''' Filled only by mytblVchtypelOCATE with the children of a parent voucher type, using the same
    ''' parallel-array layout as mytblVchtype.
    ''' </summary>
    Public mytblVchtypeChild As tblVchtype
    Public gobjprint As objPrint
    Public Transaction As SqlClient.SqlTransaction
    Dim TripleDes As New TripleDESCryptoServiceProvider
    Public IsWebConnected As Boolean = False
    ''' <summary>
    ''' Built from the ConnectionString setting when the module is first used; nothing in this
    ''' module opens it.
    ''' </summary>
    Public mycn As New SqlClient.SqlConnection(My.Settings.ConnectionString)
    ''' <summary>
    ''' Starts with no connection string; OpenOnlineConnection can swap in a new, opened connection
    ''' through its ByRef parameter.
    ''' </summary>
    Public myOnlinecn As New SqlClient.SqlConnection
    Public RefCashDesk As Integer
    Public gStrMastersMenu() As String
    Public gStrTransMenu() As String
    Public gStrTransMenuID() As String
    Public gStrTransMenuShortKey() As String
    Public gStrTransMenuStock() As String
    Public gStrTransMenuStockID() As String
    Public gStrAnalysisMenu() As String
    Public gStrAnalysisMenuID() As String
    Public gStrAccountsMenu() As String
    Public gStrReportMenu() As String
    Public gStrToolsMenu() As String
    Public gStrWindowsMenu() As String
    Public gStrUserAdminMenu() As String
    Public gStrhelpmenu() As String
    Public Structure StrucDenomination
        Dim Reciept As String
        Dim Payment As String
        Dim DenominationString As String
        Dim TotalAmount As String
    End Structure
    Public randomuid As New Random()
    Public Denomination As New StrucDenomination
    Public ItemDet As New Collection ' maintains the item details
    Public LedgerDet As New Collection ' maintains the ledger details
    Public DCSApp As New MyApplication 'To maintain the basic values of the application
    Public SoftwareFEatures As New MySoftwareFeatures
    ''' <summary>
    ''' Routes every message through frmCustomMessageBox, so callers get the custom dialog and its
    ''' MsgBoxResult in place of MsgBox.
    ''' </summary>
    Public Function ShowMessage(Title As String, myMessage As String, mymsgboxstyle As MsgBoxStyle) As MsgBoxResult
        Return frmCustomMessageBox.ShowMessage(Title, myMessage, mymsgboxstyle)
    End Function
    ''' <summary>
    ''' Accepts the typed text only when it exactly matches an item in the list; an unmatched entry
    ''' is cleared, and the user is notified if a message is given.
    ''' </summary>
    Public Function AutoCompleteCombovalidate(ByVal cbo As System.Windows.Forms.ComboBox, Optional ByVal MasterType As String = "", Optional MessageString As String = "") As Boolean
        Try
            Dim index As Integer
            ' FindStringExact ignores case and returns -1 when nothing matches; assigning -1 to
            ' SelectedIndex clears the selection.
            index = cbo.FindStringExact(cbo.Text)
            cbo.SelectedIndex = index
            If (index < 0) Then
                ' The notification is shown only when a message string is passed, with MasterType
                ' as its title, for 5000 ms.
                If MessageString <> "" Then
                    NotifyIcon(MasterType, MessageString, 5000)
                End If
                AutoCompleteCombovalidate = False
                ' Clearing the text stops the unmatched entry from staying in the box after focus
                ' leaves it.
                cbo.Text = ""
            Else
                AutoCompleteCombovalidate = False
            End If
        Catch ex As Exception
            ' Any exception while searching or selecting is reported to the caller as False.
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Results come back through the ByRef parameters: DbSoftAmt gets the counter's cash balance
    ''' and DbExcessShort gets the received amount minus that balance. Only cash sales rows that are
    ''' neither cancelled nor held count.
    ''' </summary>
    Public Function GetSoftwareBalanceAndExcessShortage(ByVal IntCounterid As Integer, ByVal DbRecieptAmt As Double, ByRef DbSoftAmt As Double, ByRef DbExcessShort As Double)
        Try
            Dim mySql As New sqlControl
            Dim mySql1 As New sqlControl
            ' The union adds three parts: cash bills with ParentId 3 negated, cash bills with
            ' ParentId 1, and the counter's IssueAmount. For example, issue 1000, ParentId 1 bills
            ' of 5000 and ParentId 3 bills of 300 give 5700.
            mySql.Open("select  23 as ID , 'S/W Cash Balance : ' as TypeOfAmount, '' as NoofInvoice, Cast(Sum(W.Amount)AS varchar(50)) as Amount " & _
                       " from (  select  23 as ID , 'Cash' as TypeOfAmount, '' as NoofInvoice,(sum(BillAmt) * -1 ) as Amount   " & _
                       "  from sales where MOP = 'CASH' and Cancelled = 0  and blnhold=0 and CounterId = " & IntCounterid & " and ParentId =3  " & _
                       " union all  select  23 as ID , 'Cash' as TypeOfAmount,'' as NoofInvoice,sum(BillAmt) as Amount   " & _
                       " from sales where  MOP = 'CASH' and Cancelled = 0  and blnhold=0 and CounterId = " & IntCounterid & " and ParentId =1  " & _
                           "union all  select  distinct 23 as ID , 'Cash' as TypeOfAmount,'' as NoofInvoice,IssueAmount as Amount   " & _
                           "from tblcounterMaster where counterId = " & IntCounterid & " ) as  W")
            ' When no row comes back, DbSoftAmt keeps the value the caller passed in.
            If mySql.RecordCount > 0 Then
                DbSoftAmt = Val(mySql.Item("Amount"))
            End If
            ' Same total as the first query, computed again. The difference from the received
            ' amount is the excess or shortage: received 5650 against a balance of 5700 gives -50.
            mySql1.Open("select  25 as ID , 'Excess/Shortage : ' as TypeOfAmount, '' as NoofInvoice, Cast(Sum(D.Amount)AS varchar(50)) as Amount " & _
                       " from (  select  25 as ID , 'Cash' as TypeOfAmount, '' as NoofInvoice,(sum(BillAmt) * -1 ) as Amount   " & _
                       "  from sales where MOP = 'CASH' and Cancelled = 0  and blnhold=0 and CounterId = " & IntCounterid & " and ParentId =3  " & _
                       "union all select  25 as ID , 'Cash' as TypeOfAmount,'' as NoofInvoice,sum(BillAmt) as Amount   " & _
                       " from sales where  MOP = 'CASH' and Cancelled = 0  and blnhold=0 and CounterId = " & IntCounterid & " and ParentId =1  " & _
                           "union all  select  distinct 25  as ID , 'Cash' as TypeOfAmount,'' as NoofInvoice,IssueAmount as Amount   " & _
                           "from tblcounterMaster where counterId = " & IntCounterid & " ) as  D")
            If mySql1.RecordCount > 0 Then
                DbExcessShort = Val(DbRecieptAmt) - Val(mySql1.Item("Amount"))
            End If
        Catch ex As Exception
            ' Errors are shown to the user. Output parameters already assigned before the failure
            ' keep their values.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Function
    'Inserts the offers in to the offer ledger table.
    Public Sub InsertOffer(ByVal IntLedgerId As Long, ByVal IntInvId As Long, ByVal IntParentVchtypeId As Integer, BlnEdit As Boolean)
        ' Works out offer points from the invoice's lines for every active, in-date offer on the
        ' customer's card and writes one points row per invoice. For voucher parent 3 the points
        ' go to CrPoint; for any other parent they go to DrPoint.
        Dim MysqlOfferSalesLedger As New sqlControl
        Dim mysqlINvSales As New sqlControl
        Dim MysqlfOrCategoryitems As New sqlControl
        Dim MyRds As New sqlControl
        Dim InvVchtypeID As Integer
        Dim IntOfferId As Integer
        Dim DBooffersales As Double = 0 'Offer sales value gai if the total item value is 
        Dim DBOfferSalesInv As Double = 0 ' Total offer sales amount for the invoice conisdering the blnaddpreviousInvoiceValues field
        Dim DBFinalOfferSales As Double = 0 'The final offer sales person for the invoice
        Dim DBPrevOfferSalesInv As Double = 0 'Previous offer sales amount in the table
        Dim DtInvDate As Date
        Dim IntCardID As Integer

        ' Ledger ids 100 and 101 never get offer processing.
        If IntLedgerId = 100 Or IntLedgerId = 101 Then
            Exit Sub
        End If
        ' Reads the invoice's date, card, voucher type and settled points. If the invoice is not
        ' found, the sub ends without writing anything.
        mysqlINvSales.Open("Select Invdate, CCID , VchtypeId  , CustomerPointsSettled from tblsales  where Invid = " & IntInvId)
        If mysqlINvSales.eof = False Then
            DtInvDate = CDate(mysqlINvSales.Item("InVdate"))
            IntCardID = CInt(mysqlINvSales.Item("CCID"))
            InvVchtypeID = Val(mysqlINvSales.Item("VchtypeId"))
            DBPrevOfferSalesInv = Val(mysqlINvSales.Item("CustomerPointsSettled"))
        Else
            Exit Sub
        End If
        ' The points settled on the bill leave the customer's point ledger, as the bill's message
        ' tells; an edited bill's rows were deleted before.
        If DBPrevOfferSalesInv > 0 Then
            Dim mysqlSettled As New sqlControl
            ' OfferID and CustomerID come from the tblLedger row through INSERT…SELECT, so no row
            ' is written when the ledger id does not exist. This block runs outside the Try, so
            ' its errors reach the caller.
            mysqlSettled.AddParam("@InvID", IntInvId) : mysqlSettled.AddParam("@Points", DBPrevOfferSalesInv) : mysqlSettled.AddParam("@VchTypeID", InvVchtypeID)
            mysqlSettled.AddParam("@InvDate", DtInvDate) : mysqlSettled.AddParam("@CCID", IntCardID) : mysqlSettled.AddParam("@LID", IntLedgerId)
            mysqlSettled.Execute("Insert into tblCCardLedger (OfferID,CustomerID,InvID,DrPoint,CrPoint,VchTypeID,Invdate,BillAmount,CCID) Select CustomerCardID,LID,@InvID,0,@Points,@VchTypeID,@InvDate,0,@CCID From tblLedger Where LID=@LID")
        End If

        Try
            'Get the Offers defined for this ledger.
            MysqlOfferSalesLedger.Open("  Select tblOfferCumilativeItems.SalesValue as ItemSalesValue, *  from tblledger inner Join tblOffer on tblOffer.Id = tblledger.CustomerCardId  inner JOin tblOfferCumilativeItems on tblOfferCumilativeItems.ID =tblOffer.ID    where  BlnSaleCateWise <> 0  and tblLedger.LID = " & IntLedgerId & " and    ( tblOffer.CCID like '%,'+ '" & IntCardID & "' or  tblOffer.CCID like '" & IntCardID & "' + ',%' or  tblOffer.CCID like '%,' + '" & IntCardID & "' + ',%' or  tblOffer.CCID= '" & IntCardID & "' )   and tblOffer.Activestatus = 1 and OfferStartDate < = '" & Format(DtInvDate, "dd/MMM/yyyy") & "' and OfferEndDate > = '" & Format(DtInvDate, "dd/MMM/yyyy") & "'")
            While Not MysqlOfferSalesLedger.eof
                ' IntOfferId is overwritten on each offer row, so the row written below carries
                ' the last offer read, while points add up across all offers.
                IntOfferId = CInt(MysqlOfferSalesLedger.Item("CustomerCardId")) 'get the offer id
                ' BlnSaleCateWise 2 treats ItemCategoryId as an item id and tests each invoice
                ' line of that item. Value 1 treats it as a category id and tests the category's
                ' summed total.
                If Val(MysqlOfferSalesLedger.Item("BlnSaleCateWise")) = 2 Then  'Offer is item wise
                    MysqlfOrCategoryitems.Open("Select InetAmount from tblsalesItem  where tblsalesItem.Invid  = " & IntInvId & " and ItemId = " & MysqlOfferSalesLedger.Item("ItemCategoryId"))
                    While Not MysqlfOrCategoryitems.eof
                        ' A line earns points only when its net amount reaches ItemSalesValue, and
                        ' a zero ItemSalesValue is skipped so it is never divided by. Points are
                        ' proportional and unrounded: amount 250, value 100 and 2 points per value
                        ' give 5 points, and 250 is added to the bill amount.
                        If Val(MysqlfOrCategoryitems.Item("InetAmount")) >= Val(MysqlOfferSalesLedger.Item("ItemSalesValue")) And Val(MysqlOfferSalesLedger.Item("ItemSalesValue")) <> 0 Then
                            DBooffersales = DBooffersales + ((Val(MysqlfOrCategoryitems.Item("InetAmount")) / Val(MysqlOfferSalesLedger.Item("ItemSalesValue"))) * Val(MysqlOfferSalesLedger.Item("PointPersaleValueQty")))
                            DBOfferSalesInv = DBOfferSalesInv + Val(MysqlfOrCategoryitems.Item("InetAmount"))
                        End If
                        MysqlfOrCategoryitems.MoveNext()
                    End While
                ElseIf MysqlOfferSalesLedger.Item("BlnSaleCateWise") = 1 Then ''Offer is category wise
                    ' Grouping by category sums every line of the category on the invoice, so the
                    ' threshold applies to the category total and not to single lines.
                    MyRds.Open("Select sum(InetAmount) as InetAmount from  tblsalesItem inner join tblitemmaster on tblitemmaster.ItemId =tblsalesItem.ItemId  inner Join tblCategories on tblCategories.CategoryID =tblItemMaster.CategoryID    where  tblsalesItem.Invid = " & IntInvId & " and tblCategories.CategoryID = " & MysqlOfferSalesLedger.Item("ItemCategoryId") & " Group By tblCategories.CategoryID ")
                    While Not MyRds.eof
                        If Val(MyRds.Item("InetAmount")) >= Val(MysqlOfferSalesLedger.Item("ItemSalesValue")) And Val(MysqlOfferSalesLedger.Item("ItemSalesValue")) <> 0 Then
                            DBooffersales = DBooffersales + ((Val(MyRds.Item("InetAmount")) / Val(MysqlOfferSalesLedger.Item("ItemSalesValue"))) * Val(MysqlOfferSalesLedger.Item("PointPersaleValueQty")))
                            DBOfferSalesInv = DBOfferSalesInv + Val(MyRds.Item("InetAmount"))
                        End If
                        MyRds.MoveNext()
                    End While
                End If
                MysqlOfferSalesLedger.MoveNext()
            End While
            ' When no line or category qualified, nothing is written to tblCCardLedger.
            If Val(DBooffersales) = 0 Or Val(DBOfferSalesInv) = 0 Then
                Exit Sub
            End If
            Dim mysqlInvLedger As New sqlControl
            Dim mysqlExecute As New sqlControl
            ' Parent voucher type 3 writes the points as CrPoint with DrPoint 0; every other
            ' parent writes them as DrPoint with CrPoint 0.
            If IntParentVchtypeId = 3 Then
                If BlnEdit = False Then
                    mysqlExecute.Execute("Insert into tblCCardLedger (OfferID,CustomerID,InvID,DrPoint,CrPoint,VchTypeID,Invdate,BillAmount,CCID) values (" & IntOfferId & " ," & IntLedgerId & " ," & IntInvId & " ,0," & DBooffersales & " , " & InvVchtypeID & " , '" & DtInvDate & "'," & DBOfferSalesInv & "," & IntCardID & ")")
                Else
                    ' On edit, the existing points row is found by invoice, voucher type, a zero
                    ' DrPoint and a nonzero BillAmount. The settled-points row written above has
                    ' BillAmount 0, so it is never matched here.
                    mysqlInvLedger.Open("select * from tblCCardLedger where  Invid =" & IntInvId & " and VchtypeId = " & InvVchtypeID & " and DrPoint = 0  and BillAmount <> 0  ")
                    If mysqlInvLedger.RecordCount = 0 Then
                        mysqlExecute.Execute("Insert into tblCCardLedger (OfferID,CustomerID,InvID,DrPoint,CrPoint,VchTypeID,Invdate,BillAmount,CCID) values (" & IntOfferId & " ," & IntLedgerId & " ," & IntInvId & " ,0," & DBooffersales & " , " & InvVchtypeID & " , '" & DtInvDate & "'," & DBOfferSalesInv & "," & IntCardID & ")")
                    Else
                        ' Updating the found row, instead of inserting, keeps re-saved bills from
                        ' doubling the customer's points.
                        mysqlExecute.Execute("Update tblCCardLedger set OfferID =" & IntOfferId & ",CustomerID=" & IntLedgerId & ",DrPoint = 0 ,CrPoint= " & DBooffersales & ",Invdate='" & DtInvDate & "' ,BillAmount = " & DBOfferSalesInv & " , CCID = " & IntCardID & "  where  Invid =" & IntInvId & " and VchtypeId = " & InvVchtypeID & " and  DrPoint = 0 and BillAmount <> 0")
                    End If
                End If
            Else
                If BlnEdit = False Then
                    mysqlExecute.Execute("Insert into tblCCardLedger (OfferID,CustomerID,InvID,DrPoint,CrPoint,VchTypeID,Invdate,BillAmount,CCID) values (" & IntOfferId & " ," & IntLedgerId & " ," & IntInvId & " ," & DBooffersales & " ,0, " & InvVchtypeID & " , '" & DtInvDate & "'," & DBOfferSalesInv & "," & IntCardID & ")")
                Else
                    ' Same lookup as the credit branch, with CrPoint as the zero column, so the
                    ' BillAmount 0 settled row is likewise left alone.
                    mysqlInvLedger.Open("select * from tblCCardLedger where  Invid =" & IntInvId & " and VchtypeId = " & InvVchtypeID & " and CrPoint = 0  and BillAmount <> 0  ")
                    If mysqlInvLedger.RecordCount = 0 Then
                        mysqlExecute.Execute("Insert into tblCCardLedger (OfferID,CustomerID,InvID,DrPoint,CrPoint,VchTypeID,Invdate,BillAmount,CCID) values (" & IntOfferId & " ," & IntLedgerId & " ," & IntInvId & " ," & DBooffersales & " ,0, " & InvVchtypeID & " , '" & DtInvDate & "'," & DBOfferSalesInv & "," & IntCardID & ")")
                    Else
                        mysqlExecute.Execute("Update tblCCardLedger set OfferID =" & IntOfferId & ",CustomerID=" & IntLedgerId & ",CrPoint = 0 ,DrPoint= " & DBooffersales & ",Invdate='" & DtInvDate & "' ,BillAmount = " & DBOfferSalesInv & " , CCID = " & IntCardID & "  where  Invid =" & IntInvId & " and VchtypeId = " & InvVchtypeID & " and CrPoint = 0 and BillAmount<> 0")
                    End If
                End If
            End If
        Catch ex As Exception
            ' Errors are shown and not rethrown; rows written before the failure stay in the
            ' table.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Whatever state it was in, con is replaced with a new connection built from connectionstring
    ''' and opened. Because con is ByRef, the caller's variable, such as myOnlinecn, receives the
    ''' new object.
    ''' </summary>
    Public Function OpenOnlineConnection(ByRef con As SqlClient.SqlConnection, ByVal connectionstring As String) As Boolean
        Try
            If con.State <> ConnectionState.Open Then
                con.Close()
            End If
            con = New SqlClient.SqlConnection(connectionstring)
            con.Open()
            Return True
        Catch ex As Exception
            ' On failure the tray notification shows for 5 seconds and False is returned. con then
            ' holds the new, unopened connection.
            NotifyIcon("Cloud Server Synch", "Unable to connect with registration server" & ex.Message, 5000)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Walks day by day from the 1st of the month and adds one to the week count on every Sunday,
    ''' so a Sunday starts the next week. If the 1st is a Wednesday, the 5th is a Sunday and the
    ''' 10th, a Friday, gives "Week2Friday".
    ''' </summary>
    Public Function GetDayWeekFromdate(ByVal MyDate As Date) As String
        Try
            Dim FirstDayofMonth As Date
            Dim FirstDayDate As Integer
            Dim LoopIncr1 As Integer
            Dim WeekArray(5) As Integer
            Dim WeekCount As Integer
            Dim WeekDayNumber As Integer
            Dim LoopIncr As Integer
            Dim Weekname As String
            FirstDayofMonth = New Date(MyDate.Year, MyDate.Month, 1)
            FirstDayDate = FirstDayofMonth.DayOfWeek
            WeekCount = 0
            Weekname = ""
            For LoopIncr1 = 1 To DateTime.DaysInMonth(MyDate.Year, MyDate.Month)
                If FirstDayofMonth.DayOfWeek = 1 Then ' It is monday
                    WeekArray(WeekDayNumber) = FirstDayofMonth.DayOfWeek - FirstDayDate + 1 + (WeekCount * 7)
                    WeekDayNumber = WeekDayNumber + 1
                ElseIf FirstDayofMonth.DayOfWeek = 0 Then    'It is sunday
                    WeekCount = WeekCount + 1
                End If
                ' Formatting both dates and parsing them back drops the time part, so only the
                ' calendar day is compared.
                If CDate(Format(FirstDayofMonth, "dd/MMM/yyyy")) = CDate(Format(MyDate, "dd/MMM/yyyy")) Then
                    ' The result joins "Week", the number and the English day name with no
                    ' separator, for example "Week3Monday".
                    Weekname = "Week" & WeekCount + 1 & MyDate.DayOfWeek.ToString
                    Exit For
                End If
                FirstDayofMonth = FirstDayofMonth.AddDays(1)
            Next
            Return Weekname
        Catch ex As Exception
            ' Any error returns an empty string, the same value a caller gets when no day matches.
            Return ""
        End Try
    End Function
    'Creates a defautl print entry if the print entry done not exists
    Public Sub createDeaultPrint(ByVal vchtypeID As Integer)
        ' Makes sure the voucher type has the four layout rows Windows, BarCode, DOS and
        ' FlexiPrint, with isBarcode values 0 to 3 and empty report and design data. Only missing
        ' rows are inserted, so calling it again adds no duplicates.
        Try
            Dim mysql As New sqlControl
            Dim rds As New sqlControl

            rds.Open("  Select * from tblReportXML where ReportName='Windows'  and vchtypeID=" & vchtypeID)
            If rds.eof Then
                mysql.Execute(" Insert into tblReportXML(ReportName,VchtypeID,isBarcode,ReportData,DesignData,CharWidthSerialNo, BlnShowSerialNo,blnShowDescription) Values ('Windows'," & vchtypeID & ",0,'','',0,0,0)")
            End If
            rds.Open("  Select * from tblReportXML where ReportName='BarCode'  and vchtypeID=" & vchtypeID)
            If rds.eof Then
                mysql.Execute(" Insert into tblReportXML(ReportName,VchtypeID,isBarcode,ReportData,DesignData,CharWidthSerialNo, BlnShowSerialNo,blnShowDescription) Values ('BarCode'," & vchtypeID & ",1,'','',0,0,0)")
            End If
            rds.Open("  Select * from tblReportXML where ReportName='DOS'  and vchtypeID=" & vchtypeID)
            If rds.eof Then
                mysql.Execute(" Insert into tblReportXML(ReportName,VchtypeID,isBarcode,ReportData,DesignData,CharWidthSerialNo, BlnShowSerialNo,blnShowDescription) Values ('DOS'," & vchtypeID & ",2,'','',0,0,0)")
            End If
            rds.Open("  Select * from tblReportXML where ReportName='FlexiPrint'  and vchtypeID=" & vchtypeID)
            If rds.eof Then
                mysql.Execute(" Insert into tblReportXML(ReportName,VchtypeID,isBarcode,ReportData,DesignData,CharWidthSerialNo, BlnShowSerialNo,blnShowDescription) Values ('FlexiPrint'," & vchtypeID & ",3,'','',0,0,0)")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Has two modes. A positive VCHTYPEID returns its index in mytblVchtype, or -1 if absent, and
    ''' takes precedence. Otherwise a positive pARENTid copies that parent's children into
    ''' mytblVchtypeChild and returns how many were copied.
    ''' </summary>
    Public Function mytblVchtypelOCATE(ByVal VCHTYPEID As Integer, ByVal pARENTid As Integer) As Integer
        Try
            Dim LopiNCR As Long
            Dim LopiNCRCHILD As Long
            Dim myArraySize As Integer

            LopiNCR = 0
            LopiNCRCHILD = 0

            ' UBound needs mytblVchtype loaded first; if it is not loaded, the error is swallowed
            ' below.
            myArraySize = UBound(mytblVchtype.VchTypeID)

            ' The child arrays are sized to the full list first, so they can hold every entry if
            ' all of them match. This runs in both modes, so any call wipes the previous child
            ' list.
            ReDim mytblVchtypeChild.VchTypeID(myArraySize)
            ReDim mytblVchtypeChild.VchType(myArraySize)
            ReDim mytblVchtypeChild.ShortKey(myArraySize)
            ReDim mytblVchtypeChild.EasyKey(myArraySize)
            ReDim mytblVchtypeChild.ActiveStatus(myArraySize)
            ReDim mytblVchtypeChild.ParentID(myArraySize)
            ReDim mytblVchtypeChild.BlnTouchScreen(myArraySize)

            If VCHTYPEID > 0 Then
                For LopiNCR = 0 To UBound(mytblVchtype.VchTypeID)
                    If mytblVchtype.VchTypeID(LopiNCR) = VCHTYPEID Then
                        Return LopiNCR
                    End If
                Next
                Return -1
            End If


            If pARENTid > 0 Then


                For LopiNCR = 0 To UBound(mytblVchtype.VchTypeID)
                    ' A voucher type whose id equals the parent id is skipped, so a parent
                    ' recorded as its own parent is not listed as its own child.
                    If Val(mytblVchtype.ParentID(LopiNCR)) = pARENTid And Val(mytblVchtype.VchTypeID(LopiNCR)) <> pARENTid Then
                        mytblVchtypeChild.VchTypeID(LopiNCRCHILD) = mytblVchtype.VchTypeID(LopiNCR)
                        mytblVchtypeChild.VchType(LopiNCRCHILD) = mytblVchtype.VchType(LopiNCR)
                        mytblVchtypeChild.ShortKey(LopiNCRCHILD) = mytblVchtype.ShortKey(LopiNCR)
                        mytblVchtypeChild.EasyKey(LopiNCRCHILD) = mytblVchtype.EasyKey(LopiNCR)
                        mytblVchtypeChild.ActiveStatus(LopiNCRCHILD) = mytblVchtype.ActiveStatus(LopiNCR)
                        mytblVchtypeChild.ParentID(LopiNCRCHILD) = mytblVchtype.ParentID(LopiNCR)
                        mytblVchtypeChild.BlnTouchScreen(LopiNCRCHILD) = mytblVchtype.BlnTouchScreen(LopiNCR)
                        LopiNCRCHILD += 1
                    End If
                Next

                myArraySize = LopiNCRCHILD

                ' Preserving up to upper bound LopiNCRCHILD leaves one spare slot after the
                ' children. With 3 children, indices 0 to 2 are filled, index 3 is empty and 3 is
                ' returned, so callers loop from 0 to the result minus 1.
                ReDim Preserve mytblVchtypeChild.VchTypeID(LopiNCRCHILD)
                ReDim Preserve mytblVchtypeChild.VchType(LopiNCRCHILD)
                ReDim Preserve mytblVchtypeChild.ShortKey(LopiNCRCHILD)
                ReDim Preserve mytblVchtypeChild.EasyKey(LopiNCRCHILD)
                ReDim Preserve mytblVchtypeChild.ActiveStatus(LopiNCRCHILD)
                ReDim Preserve mytblVchtypeChild.ParentID(LopiNCRCHILD)
                ReDim Preserve mytblVchtypeChild.BlnTouchScreen(LopiNCRCHILD)

                Return LopiNCRCHILD
            End If

        Catch ex As Exception
        End Try
    End Function
End Module
