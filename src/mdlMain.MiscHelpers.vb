' Shared helper routines: one checks whether an offer id is referenced in voucher or ledger
' tables, one turns a query's rows into a fixed-width per-user sales summary, one sends a single
' message through Gmail SMTP, one fills a temporary search table from a stored procedure, one
' changes the thread's short date pattern, and one records a recent-documents line in a
' per-company file. Most of them catch their own exceptions and show a warning box, so callers get
' False or Nothing instead of an exception. changeDateformat ignores errors silently, and
' AddToRecentDocuments lets them propagate. The helpers share no state beyond the application
' settings they read.
Imports ZensaNo.DataAccess
Imports System.IO
Imports System.Globalization
Imports DCS_StockViewer.StockHelper
Imports Microsoft.Reporting.WinForms
Imports System.Drawing.Printing
Imports Google.Apis.Drive.v3
Imports Google.Apis.Drive.v3.Data

Partial Module mdlMain


    ''' <summary>
    ''' Runs three lookups in order and returns True at the first one that finds rows; Exit Try
    ''' skips the remaining queries. OfferID is an Integer, so only a number is concatenated into
    ''' each query.
    ''' </summary>
    Public Function CheckOfferUsed(ByVal OfferID As Integer) As Boolean
        Try
            ' The result is set to False first, so a failure in any query leaves the answer False
            ' after the warning.
            CheckOfferUsed = False
            Dim rs As New sqlControl
            Dim rs3 As New sqlControl
            rs.Open("Select * from tblGiftVoucher where offerid = " & OfferID)
            If rs.RecordCount > 0 Then
                CheckOfferUsed = True
                Exit Try
            End If
            rs = New sqlControl
            ' The same id is also matched against CustomerCardId in the ledger table.
            rs.Open("Select * from tblLedger where CustomerCardId = " & OfferID)
            If rs.RecordCount > 0 Then
                CheckOfferUsed = True
                Exit Try
            End If
            rs = New sqlControl
            rs.Open("Select * from tblGiftVoucher where OfferGiftID = " & OfferID)
            If rs.RecordCount > 0 Then
                CheckOfferUsed = True
                Exit Try
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' Walks the rows for their TypeOfAmount, amount and NoofInvoice columns and builds fixed-width
    ''' text with Aligntext, passing a width and a 0 or 1 flag. DblExcessShort is written only when
    ''' an "Excess/Shortage :" row is present, and the last such row wins.
    ''' </summary>
    Public Function GetUserDetailsOnMonth(ByVal StrSQL As String, ByRef DblExcessShort As Double, ByVal DblSWCach As Double) As String
        Try
            Dim rsChild As New sqlControl
            ' With empty SQL the function returns Nothing. So does any error, after a warning is
            ' shown.
            If StrSQL = "" Then
                MsgBox("Please Select Option", MsgBoxStyle.Exclamation)
                Exit Try
            End If
            rsChild.Open(StrSQL)
            Dim mStr As String = ""
            While Not rsChild.eof
                ' Rows with an empty NoofInvoice are labels or totals. Rows that have a count are
                ' printed as "Name(count)" with their amount.
                If rsChild("NoofInvoice") = "" Then 'noof invoice empty then
                    ' "Total Sales" gets a dashed rule both before and after its line, because the
                    ' same test appears again below.
                    If rsChild("TypeOfAmount").ToUpper = "Total Sales : ".ToUpper Then
                        mStr = mStr & Aligntext("---------------------------------", 30, 0) & vbCrLf
                    End If
                    If rsChild("TypeOfAmount").ToUpper = "User Name:".ToUpper Then
                        mStr = mStr & Aligntext(rsChild("TypeOfAmount"), 10, 0) & Aligntext(rsChild("amount"), 22, 1) & vbCrLf
                    ElseIf rsChild("TypeOfAmount").ToUpper = "CATEGORY WISE SALES" Or rsChild("TypeOfAmount").ToUpper = "LogOut Time: ".ToUpper Or rsChild("TypeOfAmount").ToUpper = "Login Time: ".ToUpper Or rsChild("TypeOfAmount").ToUpper = "Login Date: ".ToUpper Then
                        mStr = mStr & Aligntext(rsChild("TypeOfAmount"), 20, 0) & Aligntext(rsChild("amount") & "", 12, 1) & vbCrLf
                    ElseIf Trim(rsChild("TypeOfAmount")) = "Excess/Shortage :" Then
                        ' Appending "" before Val means an empty amount reads as 0 instead of
                        ' failing.
                        If Val(rsChild("amount") & "") < 0 Then
                            mStr = mStr & Aligntext("Excess : ", 20, 0) & Aligntext(Format(Math.Abs(Val(rsChild("amount") & "")), DCSApp.GBizAmt), 10, 1) & vbCrLf
                            DblExcessShort = Val(rsChild("amount") & "")
                        Else
                            mStr = mStr & Aligntext("Shortage : ", 20, 0) & Aligntext(Format(Val(rsChild("amount") & ""), DCSApp.GBizAmt), 10, 1) & vbCrLf
                            DblExcessShort = Val(rsChild("amount") & "") * -1
                        End If

                    Else
                        mStr = mStr & Aligntext(rsChild("TypeOfAmount"), 20, 0) & Aligntext(Format(Val(rsChild("amount") & ""), DCSApp.GBizAmt), 10, 1) & vbCrLf
                    End If

                    If rsChild("TypeOfAmount").ToUpper = "CATEGORY WISE SALES" Then
                        mStr = mStr & Aligntext("-------------------------------", 30, 0) & vbCrLf
                    End If

                    If rsChild("TypeOfAmount").ToUpper = "Total Sales : ".ToUpper Then
                        mStr = mStr & Aligntext("---------------------------------", 30, 0) & vbCrLf
                    End If

                    If rsChild("TypeOfAmount").ToUpper = "Cash Balance : ".ToUpper Then
                        mStr = mStr & Aligntext("---------------------------------", 30, 0) & vbCrLf
                    End If
                Else
                    ' These seven payment modes are indented three spaces and use a 12-wide label
                    ' instead of the usual 20.
                    If Trim(rsChild("TypeOfAmount")) = "Cash" Or Trim(rsChild("TypeOfAmount")) = "Card" Or Trim(rsChild("TypeOfAmount")) = "Wallets" Or Trim(rsChild("TypeOfAmount")) = "Coupons" Or Trim(rsChild("TypeOfAmount")) = "Credit" Or _
                        Trim(rsChild("TypeOfAmount")) = "Cheque" Or Trim(rsChild("TypeOfAmount")) = "Bank" Then
                        mStr = mStr & Space(3) & Aligntext(rsChild("TypeOfAmount") & "(" & rsChild("NoofInvoice") & ")", 12, 0) & Aligntext(Format(Val(rsChild("amount") & ""), DCSApp.GBizAmt), 10, 1) & vbCrLf
                    Else
                        mStr = mStr & Aligntext(rsChild("TypeOfAmount") & "(" & rsChild("NoofInvoice") & ")", 20, 0) & Aligntext(Format(Val(rsChild("amount") & ""), DCSApp.GBizAmt), 10, 1) & vbCrLf
                    End If
                End If
                rsChild.MoveNext()
            End While
            ' The result is reached only if every row formatted without error, and it ends with an
            ' END rule and blank lines.
            GetUserDetailsOnMonth = mStr & vbCrLf & Aligntext("--------------END----------------", 30, 0) & vbCrLf & vbCrLf & vbCrLf
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function
    ''' <summary>
    ''' Connects to Gmail SMTP on port 587 with SSL, logging in as the sender address. The Using
    ''' block disposes the message and the client. The "mail Send" box appears only after Send
    ''' returns, and any failure goes to the warning box.
    ''' </summary>
    Public Sub SendMailOneAttachment(ByVal FromMail As String, ByVal password As String, ByVal ToMail As String, ByVal Subject As String, ByVal Body As String, Optional ByVal attachmentpath As String = "")
        Try
            Using mail As New System.Net.Mail.MailMessage, smtpserver As New System.Net.Mail.SmtpClient("smtp.gmail.com")
            mail.From = New System.Net.Mail.MailAddress(FromMail)
            mail.To.Add(ToMail)
            mail.Subject = Subject
            mail.Body = Body
            ' An empty path means the message is sent with no attachment.
            If attachmentpath <> "" Then
                Dim attachment As System.Net.Mail.Attachment
                attachment = New System.Net.Mail.Attachment(attachmentpath)
                mail.Attachments.Add(attachment)
            End If
            smtpserver.Port = 587
            smtpserver.Credentials = New System.Net.NetworkCredential(FromMail, password)


            smtpserver.EnableSsl = True
            smtpserver.Send(mail)
            End Using
            MessageBox.Show("mail Send")
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Passes the comma-separated table list and the trimmed search text to SP_SearchTables. It
    ''' then replaces the contents of tblTempAnyWhere with one row for each result row of every
    ''' returned table.
    ''' </summary>
    Public Sub readAnywhere(searchString As String)

        Try
            Dim Tablenames As String = "tblAgent,tblArea,tblCategories,tblEmployee,tblHSNCode,tblItemMaster,tblLedger,tblManufacturer,tblvchtype,tblProductGroup,tblPurchase,tblPurchaseItem,tblsales,tblSalesItem,tblTaxClass,tblTaxMode,tblUserMaster,tblStates,tblCurrency,TblPricelist,Tblunit,tblCostCentre,tblAccountGroup,tblAccVoucher,tblAccVoucherItem"
            Dim rs As New sqlControl

            Dim spParamName() As String = {"@Tablenames", "@SearchStr"}
            Dim spParamValue() As String = {Tablenames.Trim, searchString.Trim}

            Dim ds As DataSet
            ds = rs.readFromSp("SP_SearchTables", spParamName, spParamValue)
            ' The truncate runs after the procedure call, so if the procedure throws, the earlier
            ' rows stay in the table.
            rs.Execute("Truncate table tblTempAnyWhere ")

            For y = 0 To ds.Tables.Count - 1
                For i = 0 To ds.Tables(y).Rows.Count - 1
                    Dim FieldName As String = ds.Tables(y).Rows(i).Item(0).ToString
                    ' Drops the first seven characters and then any trailing "]". A value shorter
                    ' than seven characters throws and stops the whole loop through the catch.
                    FieldName = FieldName.Substring(7)
                    FieldName = FieldName.TrimEnd("]")

                    ' Quotes are doubled so the text is valid inside the SQL literals. Column 1
                    ' goes through Val, so a non-numeric value becomes 0. The trimmed name is
                    ' stored in the tablename column, while FieldName and VchTypeID get empty and
                    ' 0.
                    rs.Execute("insert into tblTempAnyWhere(SearchString,UniqueID,VchTypeID,FieldName,tablename)values('" & searchString.Replace("'", "''") & "', " & Val(ds.Tables(y).Rows(i).Item(1).ToString) & ",0,'','" & FieldName.Replace("'", "''") & "')")
                Next
            Next
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' Clones the culture so it can be changed, then sets a pattern of two-digit day, abbreviated
    ''' month name and four-digit year, joined with hyphens. Only the current thread is affected.
    ''' </summary>
    Public Sub changeDateformat()
        Try
            Dim ci As CultureInfo = DirectCast(System.Threading.Thread.CurrentThread.CurrentCulture.Clone(), CultureInfo)
            ci.DateTimeFormat.ShortDatePattern = "dd-MMM-yyyy"
            ci.DateTimeFormat.DateSeparator = "-"

            System.Threading.Thread.CurrentThread.CurrentCulture = ci
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Writes a line of name, type id, parent id, EDIT or NEW, and RefID joined by "&lt;|&gt;" to a
    ''' per-company file in Resources. An empty name writes nothing.
    ''' </summary>
    Public Function AddToRecentDocuments(ByVal VchtypeID As Integer, ByVal VchtypeName As String, ByVal ParentVchID As Long, ByVal BlnEdit As Boolean, ByVal RefID As Long)
        If VchtypeName = "" Then Exit Function
        Dim RsFile = New ClsFileOperation
        ' A missing file is created empty, and Dispose releases the handle so FileOperation can
        ' open it.
        If System.IO.File.Exists(Application.StartupPath & "\Resources\" & DCSApp.CompanyCode & "MRuLIst.txt") = False Then System.IO.File.Create(Application.StartupPath & "\Resources\" & DCSApp.CompanyCode & "MRuLIst.txt").Dispose()
        RsFile.FileOperation(Application.StartupPath & "\Resources\" & DCSApp.CompanyCode & "MRuLIst.txt", False, VchtypeName & "<|>" & VchtypeID & "<|>" & ParentVchID & "<|>" & IIf(BlnEdit, "EDIT", "NEW") & "<|>" & RefID & vbCrLf, True)
    End Function

End Module
