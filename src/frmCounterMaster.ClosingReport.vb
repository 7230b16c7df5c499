' Builds and shows a counter closing report. Clicking a row in the counter history grid loads that
' counter and builds one UNION query of labelled rows: user, login and logout times, invoice
' counts and totals per payment mode, and cash balances. GetUserDetailsOnMonth turns the query
' into text, which goes into txtPrintData. The same text is what btnPrint_Click sends to the
' chosen printer and what buttonSMS_Click puts into the SMS API template. The system, user and
' date filters each refill the grid through FillCounterHistory. Opening cash and counted cash are
' read from txtIssueamount and txtReceiptAmount when the query is built, so those boxes must hold
' the right values by then.
Imports System.IO.Ports
Imports System.Drawing.Printing
Partial Public Class frmCounterMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every section selects the same four columns (ID, TypeOfAmount, NoofInvoice, Amount), with
    ''' counts and sums cast to text so the UNION columns match. All sections sit inside a derived
    ''' table that is closed at the end, with ORDER BY ID, so the fixed ID of each section sets its
    ''' print position. Rows labelled as sales filter ParentId = 1, and rows labelled as returns
    ''' filter ParentId = 3.
    ''' </summary>
    Private Function fnMakeSqlQuery(Counterid As Integer, CurDate As Date) As String
        Try
            ' Assigning the function name first means the method returns an empty string if an
            ' exception reaches the Catch.
            fnMakeSqlQuery = ""
            Dim strSql As String = ""
            ' The user row (ID 0) is always included: the user name followed by the system name in
            ' square brackets. This string also opens the parenthesis of the outer derived table
            ' M.
            strSql = "select m.TypeOfAmount ,m. NoofInvoice ,m. Amount from (select distinct 0 as ID , 'User Name:' as TypeOfAmount ,'' as NoofInvoice, " & _
                     "tblUserMaster.UserName + '[' + tblcounterMaster.systemname + ']'  as  Amount  from tblcounterMaster inner join tblUserMaster on " & _
                     "tblUserMaster.Userid =tblcounterMaster.UserId   where  tblcounterMaster.CounterId = " & Counterid & " "

            ' Each optional section is appended only when checktruecondition returns False for its
            ' number. Skipped sections leave gaps in the IDs, but the remaining rows keep their
            ' relative order.
            If Not checktruecondition(10000) Then
                ' CONVERT style 106 gives day, abbreviated month and year separated by spaces, and
                ' the REPLACE calls turn those spaces into hyphens.
                strSql = strSql & " Union  select 1 as ID , 'Login Date: ' as TypeOfAmount ,'' as NoofInvoice, REPLACE(REPLACE(CONVERT(VARCHAR,issueDate,106), ' ','-'), ',','') as Amount    from tblcounterMaster " & _
                                    "where CounterId = " & Counterid & " "
            End If
            If Not checktruecondition(10001) Then
                ' Login time is the earliest IssueTime and logout time is the latest receiptTime,
                ' each formatted with style 100 as 12-hour clock text ending in AM or PM. The
                ' opening cash row doubles any single quotes so the text stays one SQL literal. It
                ' selects from sales with no filter, so it yields one identical row per sale;
                ' UNION removes the duplicates and leaves a single row.
                strSql = strSql & " Union  Select 2 as ID , 'Login Time: '  as TypeOfAmount ,'' as NoofInvoice," & _
                            "cast(CONVERT(varchar(8),CAST( Min(IssueTime) AS TIME),100) AS varchar(50)) as  Amount    from tblcounterMaster where CounterId = " & Counterid & "  Union Select 3 as ID , 'LogOut Time: '  as TypeOfAmount ,'' as NoofInvoice," & _
                            "cast(CONVERT(varchar(8),CAST( Max(receiptTime) AS TIME),100) AS varchar(50)) as  Amount   from tblcounterMaster where CounterId = " & Counterid & " union  Select 4 as ID , 'Opening Cash : '  as TypeOfAmount ,'' as NoofInvoice, '" & txtIssueamount.Text.Replace("'", "''") & "' as  Amount   from sales "
            End If
            If Not checktruecondition(10007) Then
                ' COUNT and SUM run over cash sales that are neither cancelled nor on hold. With
                ' no matching sales, NoofInvoice is '0' and Amount is NULL, because SUM over no
                ' rows is NULL.
                strSql = strSql & " Union  select 8 as ID , 'Cash Sales' as TypeOfAmount ,cast(COUNT(*)AS varchar(50)) as NoofInvoice, Cast(Sum(BillAmt)AS varchar(50)) as Amount    from sales where MOP = 'CASH' and Cancelled = 0  and blnhold=0 and CounterId = " & Counterid & " and ParentId =1 "
            End If
            If Not checktruecondition(10008) Then
                strSql = strSql & " Union  select 9 as ID , 'Credit Sales' as TypeOfAmount ,cast(COUNT(*)AS varchar(50)) as NoofInvoice, cast(Sum(BillAmt) AS varchar(50)) as Amount    from sales where MOP = 'CREDIT'  and Cancelled = 0 and blnhold=0 and CounterId = " & Counterid & " and ParentId =1 "
            End If
            If Not checktruecondition(10009) Then
                strSql = strSql & " Union  select 10 as ID , 'Mixed Sales' as TypeOfAmount ,cast(COUNT(*)AS varchar(50)) as NoofInvoice, cast(Sum(BillAmt)AS varchar(50)) as Amount    from sales where MOP = 'Mixed'  and Cancelled = 0 and blnhold=0 and CounterId = " & Counterid & " and ParentId =1 "
            End If
            If Not checktruecondition(10016) Then
                ' Returns use the same mode, cancel and hold filters as sales, but select ParentId
                ' = 3.
                strSql = strSql & " Union  select  17 as ID , 'Cash Return' as TypeOfAmount, cast(COUNT(*)AS varchar(50)) as NoofInvoice, Cast(Sum(BillAmt)AS varchar(50)) as Amount    from sales where MOP = 'CASH' and Cancelled = 0  and blnhold=0 and CounterId = " & Counterid & " and ParentId =3 "
            End If
            If Not checktruecondition(10017) Then
                strSql = strSql & " Union  select  18 as ID , 'Credit Return' as TypeOfAmount, cast(COUNT(*)AS varchar(50)) as NoofInvoice, cast(Sum(BillAmt) AS varchar(50)) as Amount    from sales where MOP = 'CREDIT'  and Cancelled = 0 and blnhold=0 and CounterId = " & Counterid & " and ParentId =3 "
            End If
            If Not checktruecondition(10018) Then
                strSql = strSql & " Union  select  19 as ID , 'Mixed Return' as TypeOfAmount , cast(COUNT(*)AS varchar(50)) as NoofInvoice, cast(Sum(BillAmt)AS varchar(50)) as Amount    from sales where MOP = 'Mixed'  and Cancelled = 0 and blnhold=0 and CounterId = " & Counterid & " and ParentId =3 "
            End If
            If Not checktruecondition(10019) Then
                ' Cancelled sales ignore both payment mode and hold status and count only ParentId
                ' = 1 rows with Cancelled = 1.
                strSql = strSql & " Union  select 20 as ID , 'Cancelled Sales' as TypeOfAmount ,cast(COUNT(*)AS varchar(50)) as NoofInvoice, cast(Sum(BillAmt)AS varchar(50)) as Amount    from sales where  Cancelled = 1 and CounterId = " & Counterid & " and ParentId =1  "
            End If
            If Not checktruecondition(10022) Then
                ' Total sales sum every payment mode for active, non-held sales of this counter.
                strSql = strSql & " Union    select 24 as ID  ,'Total Sales : '  as TypeOfAmount  ,'' as NoofInvoice ,cast(SUM(BillAmt) AS varchar(50))  AS Amount  from sales " & _
                                 " where  sales.CounterId = " & Counterid & " and ParentId =1 and Cancelled = 0 and blnhold=0 "
            End If
            If Not checktruecondition(10023) Then
                ' Cash balance is cash sales minus cash returns. The returns sum is negated, and
                ' both parts are added with UNION ALL so they stay separate rows even when their
                ' values are equal. Example: sales 5000 and returns 300 give -300 + 5000 = 4700.
                ' If there are no returns, that part is NULL, SUM skips it, and the result is
                ' 5000.
                strSql = strSql & " Union   " & _
                                "(select  25 as ID , 'Cash Balance : ' as TypeOfAmount, '' as NoofInvoice, Cast(Sum(K.Amount)AS varchar(50)) as Amount  from (  select  25 as ID , 'Cash' as TypeOfAmount, '' as NoofInvoice,(sum(BillAmt) * -1 ) as Amount    from sales where MOP = 'CASH' and Cancelled = 0  and blnhold=0 and CounterId = " & Counterid & " and ParentId =3 "

                strSql = strSql & "" & _
                          "  union all select  25 as ID , 'Cash' as TypeOfAmount,'' as NoofInvoice,sum(BillAmt) as Amount    from sales where  MOP = 'CASH' and Cancelled = 0  and blnhold=0 and CounterId = " & Counterid & " and ParentId =1  ) as  K) "
            End If
            If Not checktruecondition(10024) Then
                ' Software cash balance adds opening cash, taken as Val of txtIssueamount, to the
                ' cash balance. DISTINCT reduces the one row per sale to a single opening row.
                ' Example: 4700 + 1000 opening = 5700. A non-numeric box gives 0 through Val.
                strSql = strSql & " Union   " & _
                                "(select  26 as ID , 'S/W Cash Balance : ' as TypeOfAmount, '' as NoofInvoice, Cast(Sum(W.Amount)AS varchar(50)) as Amount  from (  select  26 as ID , 'Cash' as TypeOfAmount, '' as NoofInvoice,(sum(BillAmt) * -1 ) as Amount    from sales where MOP = 'CASH' and Cancelled = 0  and blnhold=0 and CounterId = " & Counterid & " and ParentId =3 "

                strSql = strSql & "" & _
                          "  union all select  26 as ID , 'Cash' as TypeOfAmount,'' as NoofInvoice,sum(BillAmt) as Amount    from sales where  MOP = 'CASH' and Cancelled = 0  and blnhold=0 and CounterId = " & Counterid & " and ParentId =1 " & _
                          " union all select  distinct 26 as ID , 'Cash' as TypeOfAmount,'' as NoofInvoice," & Val(txtIssueamount.Text) & " as Amount    from sales ) as  W) "
            End If
            If Not checktruecondition(10025) Then
                ' Actual cash is Val of txtReceiptAmount, quoted as text; DISTINCT keeps one row
                ' however many sales exist.
                strSql = strSql & " Union select distinct  27 as ID , 'Actual Cash ' as TypeOfAmount,'' as NoofInvoice,'" & Val(txtReceiptAmount.Text) & "' as Amount    from sales"
            End If
            If Not checktruecondition(10026) Then
                ' Excess/Shortage is cash sales minus cash returns plus opening cash minus counted
                ' cash, so it is positive when the counted amount is below the software balance.
                ' Example: 5700 expected and 5650 counted give 50.
                strSql = strSql & " Union   " & _
                                "(select  28 as ID , 'Excess/Shortage : ' as TypeOfAmount, '' as NoofInvoice, Cast(Sum(D.Amount)AS varchar(50)) as Amount  from (  select  28 as ID , 'Cash' as TypeOfAmount, '' as NoofInvoice,(sum(BillAmt) * -1 ) as Amount    from sales where MOP = 'CASH' and Cancelled = 0  and blnhold=0 and CounterId = " & Counterid & " and ParentId =3 "

                strSql = strSql & "" & _
                          "  union all select  28 as ID , 'Cash' as TypeOfAmount,'' as NoofInvoice,sum(BillAmt) as Amount    from sales where  MOP = 'CASH' and Cancelled = 0  and blnhold=0 and CounterId = " & Counterid & " and ParentId =1  " & _
                          " union all select distinct  28 as ID , 'Cash' as TypeOfAmount,'' as NoofInvoice," & Val(txtIssueamount.Text) & " as Amount    from sales  union all select  distinct 28 as ID , 'Cash' as TypeOfAmount,'' as NoofInvoice," & Val(txtReceiptAmount.Text) & " * -1  as Amount    from sales ) as  D) "
            End If
            If strSql <> "" Then
                ' Closes the derived table M opened by the user row and sorts the combined rows by
                ' their section IDs.
                strSql = strSql & ") M  order by M.ID "
            End If

            Return strSql
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Function
    ''' <summary>
    ''' Computes the same software cash balance as report row 26, but takes opening cash from
    ''' IssueAmount in tblcounterMaster for this counter instead of from the text box. DISTINCT on
    ''' that column collapses repeated identical amounts. The result stays 0 when no row comes back
    ''' or an error occurs.
    ''' </summary>
    Private Function GetSoftwareBalance(ByVal IntCounterid As Integer) As Double
        Try
            GetSoftwareBalance = 0
            Dim sqlobj As New sqlControl
            sqlobj.Open("select  23 as ID , 'S/W Cash Balance : ' as TypeOfAmount, '' as NoofInvoice, Cast(Sum(W.Amount)AS varchar(50)) as Amount  from (  select  23 as ID , 'Cash' as TypeOfAmount, '' as NoofInvoice,(sum(BillAmt) * -1 ) as Amount    from sales where MOP = 'CASH' and Cancelled = 0  and blnhold=0 and CounterId = " & IntCounterid & " and ParentId =3 " & _
                        "  union all select  23 as ID , 'Cash' as TypeOfAmount,'' as NoofInvoice,sum(BillAmt) as Amount    from sales where  MOP = 'CASH' and Cancelled = 0  and blnhold=0 and CounterId = " & IntCounterid & " and ParentId =1  " & _
                        " union all select  distinct 23 as ID , 'Cash' as TypeOfAmount,'' as NoofInvoice,IssueAmount as Amount    from tblcounterMaster where counterId = " & IntCounterid & "  ) as  W")
            If sqlobj.RecordCount > 0 Then
                GetSoftwareBalance = Val(sqlobj("Amount"))
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Function
    ''' <summary>
    ''' Clicks on the header row (RowIndex below 0) are ignored. Otherwise the form is cleared, the
    ''' counter in cell 1 is loaded and stored in MCounterID, and the query is built from that id
    ''' and the date in cell 4. GetUserDetailsOnMonth then returns the report text and fills the
    ''' expense and net amounts by reference.
    ''' </summary>
    Private Sub dgvCounterHistory_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCounterHistory.CellContentClick
        Try
            Dim CurrentQuery As String
            Dim DblExpenses As Double, DblNetAmount As Double
            If e.RowIndex < 0 Then Exit Sub


            ClearData()
            CounterDetails(Trim(dgvCounterHistory.Rows(e.RowIndex).Cells(1).Value))
            MCounterID = Trim(dgvCounterHistory.Rows(e.RowIndex).Cells(1).Value)
            CurrentQuery = fnMakeSqlQuery(Trim(dgvCounterHistory.Rows(e.RowIndex).Cells(1).Value), Trim(dgvCounterHistory.Rows(e.RowIndex).Cells(4).Value))

            Dim str As String = GetUserDetailsOnMonth(CurrentQuery, DblExpenses, DblNetAmount)
            txtPrintData.Text = ""
            txtPrintData.Text = str
            ' Courier New is monospaced, so the fixed-width report lines up. The on-screen size
            ' follows the FontSize setting plus 3, while MyFont is fixed at 12 points.
            txtPrintData.Font = New System.Drawing.Font("Courier New", Convert.ToSingle(My.Settings.FontSize) + 3, System.Drawing.FontStyle.Bold)
            txtPrintData.MyFont = New System.Drawing.Font("Courier New", Convert.ToSingle(12), System.Drawing.FontStyle.Bold)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' With On Error GoTo L0 and Resume Next, any failing statement is skipped and the rest still
    ''' run, so a failed lookup leaves mytrans or the cost centre list partly filled without any
    ''' message.
    ''' </summary>
    Public Sub SetWindow(ByVal MVchTypeID)
        On Error GoTo L0
        Me.Visible = False
        mytrans.MVchTypeID = CInt(MVchTypeID)
        FillVchTypeClass(mytrans.MVchTypeID, mytrans)
        ' strPrimaryCCIDS is appended directly after "where 1=1", so it must begin with its own
        ' AND clause or be empty.
        Call loadcontrol(cmbCostCentre, "select CCID,CCName from tblCostCentre where 1=1" & mytrans.strPrimaryCCIDS & " Order by CCName")
        Exit Sub
L0:
        Resume Next
    End Sub
    Public Function LoadWindow(ByVal VchType As String, ByVal blnedit As Boolean, Optional ByVal refID As Long = -1, Optional ByVal AdnlRefNO As String = "", Optional ByVal blnSupressUserPermission As Boolean = False, Optional ByVal VchtypeID As Long = 1, Optional ByVal ParentVchTypeID As Long = 1, Optional ByVal ItemID As Integer = -1, Optional ByVal blnNoStartTrans As Boolean = False) As Boolean
        mytrans.BlnEditMode = blnedit
        If blnSupressUserPermission = False Then
        End If

    End Function

    ''' <summary>
    ''' Each filter change (system, user, from date, to date) rebuilds the history grid at once.
    ''' </summary>
    Private Sub cboSystem_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSystem.SelectedIndexChanged
        FillCounterHistory()
    End Sub
    Private Sub cboUser_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUser.SelectedIndexChanged
        FillCounterHistory()

    End Sub
    Private Sub dtpfrom_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpfrom.ValueChanged
        FillCounterHistory()
    End Sub
    Private Sub dtpTo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTo.ValueChanged
        FillCounterHistory()
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("This is a customised feature. Extra charges applicable. Kindly contact vendor", MsgBoxStyle.OkOnly)
    End Sub
    ''' <summary>
    ''' The SMS settings for the current voucher type supply a URL template with &lt;UserName&gt;,
    ''' &lt;PASSWORD&gt;, &lt;MOBNO&gt; and &lt;MESSAGE&gt; placeholders. Sending stops with a
    ''' message if no template is set or no number is entered. Every exit path, including the Catch,
    ''' restores the default cursor.
    ''' </summary>
    Private Sub buttonSMS_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try

            Dim StrApi As String = ""
            Dim EmailID As String = ""
            Dim GetMessageBody As String = ""
            Dim EmailPassword As String = ""
            Dim strMessage As String = ""

            Me.Cursor = Cursors.WaitCursor

            GetEmailIDwithPassword("SMS", mytrans.MVchTypeID, EmailID, EmailPassword, StrMessageBody:=GetMessageBody, StrAPI:=StrApi)
            If StrApi = "" Then
                MessageBox.Show("Cant send SMS now .Default SMS is not set in this application.", "SalesSMS", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' InputBox returns an empty string when the user cancels, so cancelling takes the same
            ' path as leaving the number blank.
            Dim strMobile As String = InputBox("Enter mobile number", "SMS to owners", "")
            If strMobile = "" Then
                MessageBox.Show("Cant send SMS now .Enter a mobile no.", "Counter Closing SMS", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            strMessage = txtPrintData.Text

            ' The SMS body is the report text exactly as shown in txtPrintData, put with the
            ' number entered into the SMS API's address, as the sales window fills it.
            SendSMSWHATSAPP("SMS", StrApi.Replace("<UserName>", EmailID).Replace("<PASSWORD>", EmailPassword).Replace("<MOBNO>", strMobile).Replace("<MESSAGE>", strMessage), "", "", "", "")
            Me.Cursor = Cursors.Default


        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub
    ''' <summary>
    ''' Reads the user name, password, message body and either a subject (email) or an API template
    ''' (SMS, WhatsApp) from tblMessagingMaster. The row must match the voucher type, the messaging
    ''' app for the requested type, and the "On Making Transaction" scenario. If no row matches, all
    ''' outputs are blanked. If the type id is 0 or the type is not one of the three, the ByRef
    ''' values are left as the caller passed them.
    ''' </summary>
    Private Sub GetEmailIDwithPassword(ByVal strType As String, ByVal IntVchTypeId As Integer, ByRef strEmailAddress As String, ByRef StrEmailPassword As String, ByRef StrMessageBody As String, Optional ByRef StrSubject As String = "", Optional ByRef StrAPI As String = "")
        Try

            Dim sqlObj As New sqlControl

            If Val(IntVchTypeId) <> 0 Then
                If strType = "EMAIL" Then
                    ' The IN list holds one quoted value, so vchtypeids must equal the voucher
                    ' type id as text to match.
                    sqlObj.Open("Select UserName, Password ,MessageBody,MessageSubject from tblMessagingMaster where vchtypeids in ('" & IntVchTypeId & "') and MessagingAppName = 'Gmail Sharing Settings' and API= 'Email' and SendingScenarios = 'On Making Transaction'")
                    If Not sqlObj.eof Then
                        strEmailAddress = sqlObj("UserName").ToString()
                        StrEmailPassword = sqlObj("Password").ToString()
                        StrMessageBody = sqlObj("MessageBody".ToString())
                        StrSubject = sqlObj("MessageSubject").ToString()
                        StrAPI = ""
                    Else
                        strEmailAddress = ""
                        StrEmailPassword = ""
                        StrMessageBody = ""
                        StrSubject = ""
                        StrAPI = ""
                    End If

                ElseIf strType = "SMS" Then
                    sqlObj.Open("Select UserName, Password ,MessageBody,API from tblMessagingMaster where vchtypeids in ('" & IntVchTypeId & "') and MessagingAppName = 'SMS ( Short Messaging Service) API'  and SendingScenarios = 'On Making Transaction'")
                    If Not sqlObj.eof Then
                        strEmailAddress = sqlObj("UserName").ToString()
                        StrEmailPassword = sqlObj("Password").ToString()
                        StrMessageBody = sqlObj("MessageBody").ToString()
                        StrSubject = ""
                        StrAPI = sqlObj("API").ToString()
                    Else
                        strEmailAddress = ""
                        StrEmailPassword = ""
                        StrMessageBody = ""
                        StrSubject = ""
                        StrAPI = ""
                    End If

                ElseIf strType = "WHATSAPP" Then
                    sqlObj.Open("Select UserName, Password ,MessageBody,API from tblMessagingMaster where vchtypeids in ('" & IntVchTypeId & "') and MessagingAppName = 'WhatsApp Messaging App API' and SendingScenarios = 'On Making Transaction'")
                    If Not sqlObj.eof Then
                        strEmailAddress = sqlObj("UserName").ToString()
                        StrEmailPassword = sqlObj("Password").ToString()
                        StrMessageBody = sqlObj("MessageBody").ToString()
                        StrSubject = ""
                        StrAPI = sqlObj("API").ToString()
                    Else
                        strEmailAddress = ""
                        StrEmailPassword = ""
                        StrMessageBody = ""
                        StrSubject = ""
                        StrAPI = ""
                    End If
                End If
            End If
            ' The reader is closed after whichever branch ran, including when no query was opened.
            sqlObj.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    Private Sub txtIssueamount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIssueamount.TextChanged

    End Sub

    Private Sub txtPrintData_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrintData.TextChanged

    End Sub

    ''' <summary>
    ''' Printing needs both a selected printer and generated report text. The text is sent as a raw
    ''' string to the printer named in the combo box.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If cboActivePrinter.SelectedIndex < 0 Then
                MsgBox("Please select a printer to print.", MsgBoxStyle.Information)
                Exit Sub
            ElseIf txtPrintData.Text.ToString = "" Then
                MsgBox("Please generate report to print.", MsgBoxStyle.Information)
                Exit Sub
            End If
            PrintFileDirectlyPrinter.SendStringToPrinter(cboActivePrinter.Text.ToString(), txtPrintData.Text.ToString())


        Catch ex As Exception

        End Try

    End Sub

End Class
