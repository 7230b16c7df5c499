' Event handlers on the transaction form for test printing, bulk re-saving of vouchers, exporting
' the bill to Word, emailing it as a PDF and sending it by SMS, plus a helper that calls a URL and
' reports a JSON success flag. The print, export and email handlers all go through PrintBill with
' the scheme chosen in cmbPrintScheme1 and an output file named from txtvchnoPrefix and txtVchNo.
' The email and SMS handlers share the mstrPDFPath field. Each handler resets the cursor and shows
' its errors in a message box instead of letting them escape.
Imports System.IO
Imports System.Drawing.Printing

Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form

#Region "Self Declared Functions"
    ''' <summary>
    ''' Picks a route from the ItemDataString of the selected print scheme. Code 2 opens
    ''' frmPrintDesigner, code 3 opens frmWindowsPrintDesigner, code 1 opens frmBarCode docked in
    ''' the MDI parent, and any other value goes to ShowWindowsPrint.
    ''' </summary>
    Private Async Sub btnTestPrint1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestPrint1.Click
        Try
            If cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex) = 2 Then
                ' Both designer routes call FillPrintDetails before creating the designer, so the
                ' designer's SetformType runs after the print details are filled.
                Me.FillPrintDetails(False, True, 1)
                Dim frmobj1 As New frmPrintDesigner
                frmobj1.SetformType(mytrans.MParentVchTypeID, Val(cmbPrintScheme1.ItemData(cmbPrintScheme1.SelectedIndex)), mytrans.MVchTypeID, cmbPrintScheme1.Text, True, False)

                frmobj1.Show()
                frmobj1.Focus()
            ElseIf Val(cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex)) = 3 Then
                Me.FillPrintDetails(False, True, 1)
                Dim frmobj1 As New frmWindowsPrintDesigner
                frmobj1.SetformType(mytrans.MParentVchTypeID, Val(cmbPrintScheme1.ItemData(cmbPrintScheme1.SelectedIndex)), mytrans.MVchTypeID, cmbPrintScheme1.Text, True, False)
                frmobj1.Show()
                frmobj1.Focus()
            ElseIf cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex) = 1 Then
                Dim Printschemename As String = cmbPrintScheme1.Text
                Dim frmobject As New frmBarCode
                frmobject.MdiParent = frmMDIParent
                DockChildForm(frmobject, "")
                frmobject.Show()
                ' loadwindow gets the voucher number as prefix plus numeric value, so prefix "S"
                ' with "0012" in txtVchNo passes "S12".
                Call frmobject.loadwindow(mytrans.MVchTypeID, Val(txtVchNo.Tag), txtvchnoPrefix.Text & Val(txtVchNo.Text), Printschemename)
                frmobject.Focus()
            Else
                Await ShowWindowsPrint(True)

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads and re-saves every voucher of one type that has a non-empty IntegrityStatus and is
    ''' neither cancelled nor on hold, in Invdate order. Because this is an Async Sub, callers can't
    ''' await it and get control back at the first Await.
    ''' </summary>
    Public Async Sub ResaveIntegrity(ByVal VchtypeID As Long, ByVal ParentVchTypeID As Long, Optional ByVal blnMObileSynch As Boolean = False)
        Dim con1 As New sqlControl
        Dim con2 As New sqlControl
        Dim con3 As New sqlControl

        ' SetWindow runs before the query is built from StrMastertableName.
        Me.SetWindow(ParentVchTypeID)
        Dim frmobj As New frmProgress
        frmobj.Show()
        Dim BlnMobileSynchString As String = ""
        ' With blnMObileSynch set, the query is limited to rows whose SystemName is NULL.
        If blnMObileSynch Then BlnMobileSynchString = " and SystemName IS NULL "
        Call con1.Open("Select *  from " & Me.StrMastertableName & " where isnull(IntegrityStatus,'')<>'' and  CANCeLLED =0 AND BLNHOLD=0 AND VchTypeID=" & VchtypeID & BlnMobileSynchString & " Order by Invdate")

        frmobj.Show()
        Do While Not con1.eof
            ' Each row is loaded into this form, and its totals are recalculated, before it is
            ' saved again.
            Call LoadWindow("", True, con1.Item("INvID"), "", True, VchtypeID, ParentVchTypeID, -1, False)
            Call CALCTOTAL(False)
            Me.Focus()
            ' The tblvoucher rows for this invoice and voucher type are deleted before
            ' SaveToDatabase, so the save runs without them present.
            Call con2.Execute("Delete from tblvoucher where refid=" & Val(con1.Item("INvID")) & " and vchtypeID=" & VchtypeID)
            ' Hold is cleared so that each re-save is a normal save.
            Hold = ""
            Await SaveToDatabase(True)
            frmobj.lblStatus.Text = con1.Item("inVnO")
            frmobj.changeprgValue(0)
            con1.MoveNext()
        Loop
        frmobj.Close()
        MsgBox("Finished. ")
    End Sub

    Private Async Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        Me.Cursor = Cursors.WaitCursor
        ' Writes the bill as a Word .doc file named from the prefix and voucher number, for
        ' example prefix "S" and number "12" gives invS12.doc under the local data path.
        Dim fileName As String = frmBackupManager.LocalPath("C:\DCSData\Report1.rdlc")
        Dim Schemename As String = cmbPrintScheme1.Text
        Await PrintBill(False, fileName, Schemename, False, "Word", frmBackupManager.LocalPath("C:\DCSData\inv") & txtvchnoPrefix.Text & txtVchNo.Text & ".doc", 1)
        Me.Cursor = Cursors.Default

    End Sub

    Private Async Sub btnEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmail.Click
        Try
            Dim StrEmailID As String = ""
            Dim StrPassword As String = ""
            Dim mstrVchTypeName As String = ""
            Dim strSQL As String = ""
            Dim FromEmailID As String = ""
            Dim EmailToAddress As String = ""
            Dim cc As String = ""
            Me.Cursor = Cursors.WaitCursor
            ' The two checks below read StrEmailID and StrPassword after this lookup, and strSQL
            ' and mstrVchTypeName are later used for the body and the subject argument.
            Call GetEmailIDwithPassword("EMAIL", mytrans.MVchTypeID, StrEmailID, StrPassword, strSQL, mstrVchTypeName, FromEmailID)
            If StrEmailID = "" Or StrPassword = "" Then
                MessageBox.Show("Cant send mail now .Default Email Account is not set in this application.", "SalesMail", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If txtEmail.Text = "" Then
                MessageBox.Show("Cant send mail now .Customer is not having EmailId.", "SalesMail", MessageBoxButtons.OK, MessageBoxIcon.Information)
                If txtEmail.Visible Then
                    txtEmail.Focus()
                End If

                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' mstrPDFPath is set to the same path that PrintBill is given for its PDF output.
            Dim fileName As String = frmBackupManager.LocalPath("C:\DCSData\Report1.rdlc")
            Dim Schemename As String = cmbPrintScheme1.Text
            mstrPDFPath = frmBackupManager.LocalPath("C:\DCSData\inv") & txtvchnoPrefix.Text & txtVchNo.Text & ".pdf"
            Await PrintBill(False, fileName, Schemename, False, "PDF", frmBackupManager.LocalPath("C:\DCSData\inv") & txtvchnoPrefix.Text & txtVchNo.Text & ".pdf", 1)
            ' The empty check reads mstrPDFPath after PrintBill has run.
            If mstrPDFPath = "" Then
                MessageBox.Show("Cant send mail now .Incorrect Bill", "SalesMail", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' The body is built from the strSQL returned by the lookup, with cc passed along to
            ' it.
            Call createOrginalMessagingBody(strSQL, cc)
            ' Sends from the configured account to the address in txtEmail, with the PDF at
            ' mstrPDFPath as the only attachment.
            Call SendMailOneAttachment(StrEmailID, StrPassword, txtEmail.Text, mstrVchTypeName, cc, mstrPDFPath)
            frmReportViewer.Close()

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    Private Async Sub btnSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSMS.Click
        Try
            Dim StrEmailID As String = ""
            Dim StrPassword As String = ""
            Dim mstrVchTypeName As String = ""
            Dim strSQL As String = ""
            Dim FromEmailID As String = ""
            Dim EmailToAddress As String = ""
            Dim cc As String = ""
            Me.Cursor = Cursors.WaitCursor
            ' Uses the same lookup as the email handler with "SMS" and a different argument order;
            ' only the last output, StrEmailID, is checked before sending.
            Call GetEmailIDwithPassword("SMS", mytrans.MVchTypeID, EmailToAddress, cc, FromEmailID, StrPassword, StrEmailID)
            If StrEmailID = "" Then

                MessageBox.Show("Cant send SMS now .Default SMS is not set in this application.", "SalesSMS", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If txtMobileNo.Text = "" Then
                MessageBox.Show("Cant send SMS now .Customer is not having valid Mobile No.", "SalesSMS", MessageBoxButtons.OK, MessageBoxIcon.Information)
                If txtMobileNo.Visible Then
                    txtMobileNo.Focus()
                End If

                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' The message text comes from APIDataReplacement using the values returned by the
            ' lookup.
            Dim msg As String = APIDataReplacement("SMS", StrEmailID, FromEmailID, EmailToAddress, cc)
            ' Passes mstrPDFPath, the form field that btnEmail_Click assigns.
            Call SendSMSWHATSAPP("SMS", msg, "", "", "", "", mstrPDFPath)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Sends a blocking GET to url and shows whether the JSON reply has "success" set to the string
    ''' "True". For example, the reply {"success":"True"} shows "Message Sent".
    ''' </summary>
    Public Async Function getresponse(ByVal url As String) As Task
        Dim response As System.Net.HttpWebResponse = Nothing
        Try

            Dim request As System.Net.HttpWebRequest =
       DirectCast(System.Net.WebRequest.Create(url), System.Net.HttpWebRequest)
            ' GetResponse blocks the calling thread because nothing in this function is awaited.
            response = DirectCast(request.GetResponse(), System.Net.HttpWebResponse)
            Dim reader As New System.IO.StreamReader(response.GetResponseStream())

            'Return the text of the response.
            Dim json As String = reader.ReadToEnd()
            reader.Close()
            response.Close()

            Dim js As New System.Web.Script.Serialization.JavaScriptSerializer()
            ' The reply must be a flat JSON object whose values deserialize as strings; any other
            ' shape throws and ends up in the Catch.
            Dim dict As Dictionary(Of String, String) =
           js.Deserialize(Of Dictionary(Of String, String))(json)


            ' If the "success" key is missing, the dictionary lookup throws and its message is
            ' shown by the Catch.
            Dim message As String = dict("success")
            ' The comparison is case-sensitive, so "true" falls to the failure message.
            If message = "True" Then
                MessageBox.Show("Message Sent", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Cant sent message now.Please check your whats app connection", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Function

#End Region

End Class
