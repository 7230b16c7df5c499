' Recalls other vouchers into the current transaction, fills messaging templates, resolves
' slab-based tax rates, and applies agent commission and offers to the item grid. The convert
' buttons (order, quotation, transform, hold) each refill cmbVchtype with voucher types and then
' call LOADCONVERTVOUCHERS. Changing the selected type goes through BtnAllShow_CheckedChanged, so
' the list is reloaded using the text in txtSearchVchNo. For messaging, GetEmailIDwithPassword
' reads the credentials and template from tblMessagingMaster, and APIDataReplacement turns that
' template into a request using createOrginalMessagingBody. The agent and offer handlers end by
' recalculating totals through CALCTOTAL or calcItemAmount.
Imports System.Data.SqlClient
Imports Google.Apis.Drive.v3.Data
Imports BarcodeFree
Imports System.Drawing.Printing
Imports System.Web
Imports System.Windows
Imports PrintDialog = System.Windows.Forms.PrintDialog
Imports cls = ZensaNo.publicModule
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Net.Mail
Imports System.Security.AccessControl
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports Message = System.Windows.Forms.Message

Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows panelHold as an overlay at the top of the form, sized to three quarters of the form
    ''' width and centred. If no voucher IDs are selected in lblSelectedVChIDS, the type combo is
    ''' narrowed to the current voucher type only. The cursor is reset on both the normal path and
    ''' the error path.
    ''' </summary>
    Private Sub btnConvert_Click(sender As System.Object, e As System.EventArgs) Handles btnConvert.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            panelHold.Visible = True
            panelHold.BringToFront()
            panelHold.BackColor = My.Settings.MyContrastColor
            panelHold.Top = 2
            ' Example: a form 1000 pixels wide gives a panel 750 wide with Left = (1000 - 750) / 2
            ' = 125.
            panelHold.Width = Me.Width * 0.75
            panelHold.Left = (Me.Width - panelHold.Width) / 2
            If lblSelectedVChIDS.Text = "" Then
                cmbVchtype.Items.Clear()
                cmbVchtype.AddItem(mytrans.MVchType, mytrans.MVchTypeID, "", -1)
                cmbVchtype.SelectItem(mytrans.MVchTypeID)
                btnCancelledShow.Checked = True
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub btnOrder_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles btnOrder.CheckedChanged
        ' For these parent voucher type IDs the order list is not offered, and the handler leaves
        ' before touching the combo or the list.
        If MParentVchTypeID = 1005 Or
           MParentVchTypeID = 3 Or
           MParentVchTypeID = 4 Or
           MParentVchTypeID = 18 Or
           MParentVchTypeID = 14 Or
           MParentVchTypeID = 15 Then Exit Sub
        ' strOrderVchTypeIDS is spliced directly into the IN clause below. An empty list would
        ' produce "in()", so the user is told to configure it and the handler stops.
        If mytrans.strOrderVchTypeIDS = "" Then
            MsgBox("Please goto vchtype Settings and select concerned Order Voucher types to proceed")
            Exit Sub
        End If
        ' The combo is cleared here before the order types are loaded into it; the quotation and
        ' transform handlers do not clear it first.
        cmbVchtype.Items.Clear()
        mdlMain.loadcontrol(cmbVchtype, "Select vchtypeID,vchtype,ParentID from tblvchtype where vchtypeID in(" & mytrans.strOrderVchTypeIDS & ")", False, False, True, False)
        ' Empty arguments load the convertible vouchers without any voucher-number search filter.
        LOADCONVERTVOUCHERS("", "")
    End Sub
    ''' <summary>
    ''' Selecting a type reuses the show-all handler, so the list reloads for the new type filtered
    ''' by the current search text.
    ''' </summary>
    Private Sub cmbVchtype_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbVchtype.SelectedIndexChanged
        BtnAllShow_CheckedChanged(sender, e)
    End Sub

    ''' <summary>
    ''' strQuotationVchTypeIDS is used in the same way as the order list: an empty value stops the
    ''' handler before the IN clause is built.
    ''' </summary>
    Private Sub btnQuotation_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles btnQuotation.CheckedChanged
        If mytrans.strQuotationVchTypeIDS = "" Then
            MsgBox("Please goto vchtype Settings and select concerned Order Voucher types ro proceed")
            Exit Sub
        End If
        mdlMain.loadcontrol(cmbVchtype, "Select vchtypeID,vchtype,parentID from tblvchtype where vchtypeID in(" & mytrans.strQuotationVchTypeIDS & ")", False, False, True, False)
        LOADCONVERTVOUCHERS("", "")
    End Sub

    ''' <summary>
    ''' The label is changed before the check, so it reads "Source Voucher Type" even when the
    ''' handler exits early. strNoteVchTypeIDS only gates the load; the query itself selects by a
    ''' fixed set of parent IDs.
    ''' </summary>
    Private Sub btntransform_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles btntransform.CheckedChanged
        lblSearchVchtype.Text = "Source Voucher Type"
        If mytrans.strNoteVchTypeIDS = "" Then
            MsgBox("Please goto vchtype Settings and select concerned Order Voucher types ro proceed")
            Exit Sub
        End If
        mdlMain.loadcontrol(cmbVchtype, "Select vchtypeID,vchtype,ParentID from tblvchtype where ParentID in (1,2,3,4,5,6,7,16 ) ", False, False, True, False)
        LOADCONVERTVOUCHERS("", "")
    End Sub

    ''' <summary>
    ''' The body runs only when this button is the active control, so a click raised while focus is
    ''' elsewhere does nothing. Errors are ignored because of On Error Resume Next.
    ''' </summary>
    Private Sub btnholdshow_Click(sender As System.Object, e As System.EventArgs) Handles btnholdshow.Click
        On Error Resume Next
        If ActiveControl.Name <> btnholdshow.Name Then Exit Sub
        cmbVchtype.Items.Clear()
        ' The combo holds just the current voucher type, which is selected at index 0 before the
        ' list is loaded for it.
        cmbVchtype.AddItem(mytrans.MVchType, mytrans.MVchTypeID, mytrans.MVchType, 0)
        cmbVchtype.SelectedIndex = 0
        LOADCONVERTVOUCHERS("", "")
    End Sub
    ''' <summary>
    ''' Copies the template into the ByRef output and replaces each placeholder with values from the
    ''' form. The balance, cheque and download-link placeholders are replaced with empty text. On an
    ''' exception the output keeps whatever replacements were already made.
    ''' </summary>
    Public Sub createOrginalMessagingBody(ByVal StrMessageBody As String, ByRef strOrginalMessage As String)
        Try

            strOrginalMessage = StrMessageBody

            If InStr(strOrginalMessage, "<INVOICEDOWNLOADLINK>") > 0 Then
            End If

            strOrginalMessage = strOrginalMessage.Replace("<INVNO>", txtvchnoPrefix.Text & txtVchNo.Text)
            ' The voucher date is a Date, and it is converted to text with the current culture's
            ' format when it is inserted.
            strOrginalMessage = strOrginalMessage.Replace("<INVDATE>", dtpVchDate.Value)
            strOrginalMessage = strOrginalMessage.Replace("<AMOUNT>", lblBalance.Text)
            strOrginalMessage = strOrginalMessage.Replace("<MOBNO>", txtMobileNo.Text)
            strOrginalMessage = strOrginalMessage.Replace("<VOUCHERNAME>", mytrans.MVchType)

            strOrginalMessage = strOrginalMessage.Replace("<PARTY>", txtpartySearch.Text)
            strOrginalMessage = strOrginalMessage.Replace("<PARTYNAME>", txtpartyName.Text)

            strOrginalMessage = strOrginalMessage.Replace("<PREVBALAMOUNT>", "")
            strOrginalMessage = strOrginalMessage.Replace("<CURBALAMT>", "")

            strOrginalMessage = strOrginalMessage.Replace("<NARRATION>", txtNarration.Text)
            strOrginalMessage = strOrginalMessage.Replace("<CHEQNO>", "")
            strOrginalMessage = strOrginalMessage.Replace("<CHEQDATE>", "")

            strOrginalMessage = strOrginalMessage.Replace("<INVOICEDOWNLOADLINK>", "")
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try
    End Sub


    ''' <summary>
    ''' strType picks which messaging row to read ("EMAIL", "SMS" or "WHATSAPP"), and every result
    ''' is returned through ByRef parameters. If a row is missing, all outputs are set to empty.
    ''' When IntVchTypeId is 0 or strType is not recognised, the outputs keep the values the caller
    ''' passed in.
    ''' </summary>
    Private Sub GetEmailIDwithPassword(strType As String, IntVchTypeId As Integer, ByRef strEmailAddress As String,
                                       ByRef StrEmailPassword As String, ByRef StrMessageBody As String,
                                       Optional ByRef StrSubject As String = "", Optional ByRef StrAPI As String = "")


        Try
            Dim msgCon As New sqlControl
            If Val(IntVchTypeId) <> 0 Then
                If strType = "EMAIL" Then
                    ' The IN list holds a single quoted value, so a row matches only when its
                    ' vchtypeids equals this one ID exactly.
                    msgCon.Open("Select UserName, Password ,MessageBody,MessageSubject from tblMessagingMaster where vchtypeids in ('" & IntVchTypeId & "') and MessagingAppName = 'Gmail Sharing Settings' and API= 'Email' and SendingScenarios = 'On Making Transaction'")
                    If Not msgCon.eof Then
                        strEmailAddress = msgCon("UserName").ToString
                        StrEmailPassword = msgCon("Password").ToString
                        StrMessageBody = msgCon("MessageBody".ToString)
                        StrSubject = msgCon("MessageSubject").ToString
                        StrAPI = ""
                    Else
                        strEmailAddress = ""
                        StrEmailPassword = ""
                        StrMessageBody = ""
                        StrSubject = ""
                        StrAPI = ""
                    End If
                ElseIf strType = "SMS" Then
                    ' The SMS row also returns the API request template that APIDataReplacement
                    ' later fills in; no subject is used.
                    msgCon.Open("Select UserName, Password ,MessageBody,API from tblMessagingMaster where vchtypeids in ('" & IntVchTypeId & "') and MessagingAppName = 'SMS ( Short Messaging Service) API'  and SendingScenarios = 'On Making Transaction'")
                    If Not msgCon.eof Then
                        strEmailAddress = msgCon("UserName").ToString
                        StrEmailPassword = msgCon("Password").ToString
                        StrMessageBody = msgCon("MessageBody").ToString
                        StrSubject = ""
                        StrAPI = msgCon("API").ToString
                    Else
                        strEmailAddress = ""
                        StrEmailPassword = ""
                        StrMessageBody = ""
                        StrSubject = ""
                        StrAPI = ""
                    End If
                ElseIf strType = "WHATSAPP" Then
                    msgCon.Open("Select UserName, Password ,MessageBody,API from tblMessagingMaster where vchtypeids in ('" & IntVchTypeId & "') and MessagingAppName = 'WhatsApp Messaging App API' and SendingScenarios = 'On Making Transaction'")
                    If Not msgCon.eof Then
                        strEmailAddress = msgCon("UserName").ToString
                        StrEmailPassword = msgCon("Password").ToString
                        StrMessageBody = msgCon("MessageBody").ToString
                        StrSubject = ""
                        StrAPI = msgCon("API").ToString
                    Else
                        strEmailAddress = ""
                        StrEmailPassword = ""
                        StrMessageBody = ""
                        StrSubject = ""
                        StrAPI = ""
                    End If

                End If
            End If
            ' The connection is closed only when no exception occurs before this point.
            msgCon.Close()


        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try
    End Sub
    ''' <summary>
    ''' Builds the message text from the template and then places it into the API template. For
    ''' "SMS" the filled request is only returned. Any other value fills a different set of
    ''' placeholders and sends the request through getresponse. If an exception occurs, the function
    ''' returns Nothing.
    ''' </summary>
    Private Function APIDataReplacement(strSMSorWhatsapp As String, API As String, StrMessage As String, Optional StrUserName As String = "", Optional StrPassword As String = "") As String
        Try
            Dim strOrginalMessage As String = ""

            If strSMSorWhatsapp = "SMS" Then
                createOrginalMessagingBody(StrMessage, strOrginalMessage)
                APIDataReplacement = ""
                APIDataReplacement = API
                APIDataReplacement = APIDataReplacement.Replace("<UserName>", StrUserName)
                APIDataReplacement = APIDataReplacement.Replace("<PASSWORD>", StrPassword)
                ' SMS templates receive the user name, password, mobile number and message in
                ' place of their tokens.
                APIDataReplacement = APIDataReplacement.Replace("<MOBNO>", txtMobileNo.Text)
                APIDataReplacement = APIDataReplacement.Replace("<MESSAGE>", strOrginalMessage)

            Else
                createOrginalMessagingBody(StrMessage, strOrginalMessage)

                APIDataReplacement = ""
                APIDataReplacement = API
                ' The mobile number is prefixed with "91" for this template's customer-number
                ' token.
                APIDataReplacement = APIDataReplacement.Replace("<CUSTOMERMOBNO>", "91" & txtMobileNo.Text)
                APIDataReplacement = APIDataReplacement.Replace("<MESSAGE>", strOrginalMessage)
                ' Next(1, 1000) returns 1 to 999. Example: prefix "INV", number "25" and i = 42
                ' replace the literal token "MSG-7321" with "INV2542".
                Dim i As Integer = randomuid.Next(1, 1000)
                APIDataReplacement = APIDataReplacement.Replace("MSG-7321", txtvchnoPrefix.Text & txtVchNo.Text & i)
                getresponse(APIDataReplacement)

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try
    End Function

    ''' <summary>
    ''' slabtaxString holds four "//"-separated slabs, each in the form
    ''' "min&lt;-&gt;max&lt;-&gt;taxClassID". The first slab whose inclusive range contains the rate
    ''' picks the tax class, and that class's IGSTTaxPer is returned. Example: with
    ''' "0&lt;-&gt;999&lt;-&gt;3//1000&lt;-&gt;4999&lt;-&gt;5//..." a rate of 1200 falls in slab 1,
    ''' so class 5 is read.
    ''' </summary>
    Private Function getSlabbasedTaxRate(ByVal slabtaxString As String, ByVal rate As Double) As Double
        Try
            Dim taxslabper(4) As String
            Dim taxslabperID(4) As String

            Dim strTaxSlabs() As String = Split(slabtaxString, "//")
            ' Fewer than four segments throws here. The exception is swallowed, so the function
            ' returns 0. Any segments beyond the fourth are ignored.
            taxslabper(0) = strTaxSlabs(0)
            taxslabper(1) = strTaxSlabs(1)
            taxslabper(2) = strTaxSlabs(2)
            taxslabper(3) = strTaxSlabs(3)

            Dim dblRate As Double = rate
            Dim j As Long
            Dim IntWhichSlab As Integer
            Dim IntTaxClassID As Long
            Dim arrSlabRanges() As String

            For j = 0 To 3
                arrSlabRanges = Split(strTaxSlabs(j), "<->")
                If dblRate >= Val(arrSlabRanges(0)) And dblRate <= Val(arrSlabRanges(1)) Then
                    IntWhichSlab = j
                    ' If no slab matches, IntTaxClassID stays 0 and TaxClassID=0 is looked up; a
                    ' missing row gives a result of 0.
                    IntTaxClassID = Val(arrSlabRanges(2))
                    Exit For
                End If
            Next
            Dim sqlControl As New sqlControl
            sqlControl.Open("select  * from tbltaxclass where TaxClassID=" & Val(IntTaxClassID))
            If Not sqlControl.eof Then
                getSlabbasedTaxRate = Val(sqlControl("IGSTTaxPer"))

                getSlabbasedTaxRate = Val(sqlControl("IGSTTaxPer"))
            Else
                getSlabbasedTaxRate = 0
            End If
            sqlControl.Close()
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Opens the customer analysis window as an MDI child for the party ID kept in
    ''' txtpartyName.Tag. Val gives 0 when the Tag is empty.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        frmCustomerAnalysis.MdiParent = frmMDIParent
        frmCustomerAnalysis.Show()

        Call frmCustomerAnalysis.loadwindow(Val(txtpartyName.Tag))
        frmCustomerAnalysis.Focus()


    End Sub

    ''' <summary>
    ''' The tooltip text is assigned at hover time rather than when the form loads; the next two
    ''' handlers work the same way.
    ''' </summary>
    Private Sub btnsettings_MouseHover(sender As Object, e As EventArgs) Handles btnsettings.MouseHover
        ToolTip1.SetToolTip(btnsettings, "Click here to open the settings of the Voucher")
    End Sub

    Private Sub btnEdit_MouseHover(sender As Object, e As EventArgs) Handles btnEdit.MouseHover
        ToolTip1.SetToolTip(btnEdit, "Click here for loading general EDIT window")
    End Sub


    Private Sub btngrid_MouseHover(sender As Object, e As EventArgs) Handles btngrid.MouseHover
        ToolTip1.SetToolTip(btngrid, "Click here for watching Expanded View of items grid")
    End Sub
    Private Sub dtpVchDate_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpVchDate.ValueChanged
    End Sub

    ''' <summary>
    ''' Reloads the convertible voucher list using whatever is in txtSearchVchNo. cmbVchtype changes
    ''' also come through here.
    ''' </summary>
    Private Sub BtnAllShow_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles BtnAllShow.CheckedChanged
        Try

            LOADCONVERTVOUCHERS(txtSearchVchNo.Text, "")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub cmbCostCentre_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbCostCentre.KeyDown
        ' Pressing Enter moves focus to the next entry control instead of leaving the key to the
        ' combo.
        If e.KeyCode = Keys.Enter Then
            LabelDCS3.Focus()
        End If
    End Sub
    Private Sub cmbCostCentre_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbCostCentre.SelectedIndexChanged

    End Sub
    Private Sub cboDestCostCentre_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles cboDestCostCentre.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSearch.Focus()
        End If
    End Sub
    Private Sub cboDestCostCentre_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboDestCostCentre.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' First resets the commission marker stored through dgv.SetValue to "NONE" and the agent
    ''' ledger Tag to 0, then reloads both from the selected agent. CALCTOTAL runs even when no
    ''' agent row is found, so the totals reflect the reset values.
    ''' </summary>
    Private Sub cmbagent_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbagent.SelectedIndexChanged
        Try
            dgv.SetValue(cItemID, "NONE")
            cmbagent.Tag = 0
            Dim sqlControl As New sqlControl
            sqlControl.Open("Select [AgentID] ,[blnItemwiseCommission] ,[AgentDiscount],Commission,LID   FROM [tblAgent] WHERE AgentID=" & cmbagent.ItemData(Me.cmbagent.SelectedIndex))
            If Not sqlControl.eof Then
                cmbagent.Tag = IIf(IsDBNull(sqlControl("lid")), 0, sqlControl("lid"))
                ' The agent discount replaces the bill discount only in mode 2 and only while
                ' txtDiscper is enabled. A missing or non-positive discount writes 0.
                If mytrans.IntFillBillDiscountNoneCA = 2 Then
                    If txtDiscper.Enabled Then
                        If Val(IIf(IsDBNull(sqlControl("AgentDiscount")), 0, sqlControl("AgentDiscount"))) > 0 Then
                            txtDiscper.Text = IIf(IsDBNull(sqlControl("AgentDiscount")), 0, sqlControl("AgentDiscount"))
                        Else
                            txtDiscper.Text = 0
                        End If
                    End If
                End If

                If Val(sqlControl("blnItemwiseCommission")) = 1 Then dgv.SetValue(cItemID, "ITEM")
                If Val(sqlControl("Commission")) > 0 Then dgv.SetValue(cItemID, "BILL@" & Val(sqlControl("Commission")))
            End If
            CALCTOTAL(False)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub dgvSubMenu_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSubMenu.CellContentClick

    End Sub

    Private Sub dgvSubMenu_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles dgvSubMenu.KeyDown
        ' On Enter, the first cell of the selected row is taken as the item stock ID and its batch
        ' key is looked up. That key is placed in txtSearch, and an Enter key is sent so
        ' txtSearch's own Enter handling adds the item. SuppressKeyPress stops the grid from
        ' handling the key as well.
        If e.KeyCode = Keys.Enter Then
            Try
                NotifyasBaloon("", "Please focus to search text box. you cant click enter from here")
                Dim ItemstockID As Integer = Val(dgvSubMenu.Rows(dgvSubMenu.SelectedCells(0).RowIndex).Cells(0).Value.ToString)
                txtSearch.Text = GetTableValue("tblItemStock", "batchunique", "where itemstockid=" & ItemstockID)
                txtSearch.Focus()
                SendKeys.Send("{ENTER}")
            Catch ex As Exception

            End Try
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub txtpartyAddress_GotFocus(sender As Object, e As System.EventArgs) Handles txtpartyAddress.GotFocus
        Try
            ' Places the caret at the end of the address so typing adds to the existing text
            ' instead of replacing a selection.
            txtpartyAddress.SelectionStart = txtpartyAddress.Text.Length
            txtpartyAddress.Focus()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtMobileNo_TextChanged(sender As Object, e As EventArgs) Handles txtMobileNo.TextChanged
    End Sub

    Private Sub txtpartySearch_Validated(sender As System.Object, e As System.EventArgs) Handles txtpartySearch.Validated
        ' The Tag holds the party text that was last resolved. If the text now differs, the party
        ' is looked up again. A Tag of Nothing compares equal to "" in Visual Basic, so it skips
        ' the lookup.
        If txtpartySearch.Tag <> "" Then
            If txtpartySearch.Tag <> txtpartySearch.Text Then
                FillParty(txtpartySearch.Text, "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the grid to base prices, removes the offer rows added earlier, applies the offers
    ''' again for the listed items, and then reports gift-voucher eligibility before recalculating
    ''' item amounts.
    ''' </summary>
    Private Sub btnOffer_Click(sender As Object, e As EventArgs) Handles btnOffer.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim strOffersIDs As String = ""
            For j = 0 To DGVItem.RowCount - 1
                ' The item code Tags are collected with a leading comma, for example ",12,15", and
                ' this list is passed to fillOffersTogrid.
                If Trim(DGVItem(CItemName, j).Value) <> "" Then strOffersIDs = strOffersIDs & "," & DGVItem(CItemCode, j).Tag.ToString
                ' The first time a row is seen, its rate is saved in the rate cell's Tag and
                ' copied to the cost rate. Later runs restore the rate from that saved value
                ' instead of from a rate an offer has changed.
                If Val(DGVItem(cRate, j).Tag) = 0 Then
                    DGVItem(cRate, j).Tag = Val(DGVItem(cRate, j).Value)
                    DGVItem(cCostRate, j).Value = DGVItem(cRate, j).Value
                End If
                DGVItem(cRateDiscPer, j).Value = 0

            Next

20:         For i = 0 To DGVItem.RowCount - 1
                If Val(DGVItem(cBlnOfferItem, i).Value) = 1 Then
                    ' Removing a row shifts the rows after it, so GoTo 20 restarts the scan from
                    ' row 0 rather than continuing with indices that have moved.
                    DGVItem.Rows().RemoveAt(i)

                    GoTo 20
                ElseIf DGVItem(cStrOfferDetails, i).Value <> "" Then
                    ' Rows that carry offer details get back their saved rate, and their quantity
                    ' is taken from the free-cell Tag when that is positive.
                    DGVItem(cRate, i).Value = Val(DGVItem(cRate, i).Tag)
                    If Val(DGVItem(cFree, i).Tag) > 0 Then DGVItem(cQty, i).Value = Val(DGVItem(cFree, i).Tag)
                End If
            Next i
            fillOffersTogrid(strOffersIDs)
            ' Only a party whose Tag is numerically above 101 is checked. A bill at or above the
            ' eligibility amount earns the gift; otherwise the message explains the gift when an
            ' eligibility amount is set.
            If Val(txtpartySearch.Tag) > 101 Then
                If Val(lblBalance.Text) >= MyOfferDetails.EligibilityBillAmount Then
                    MsgBox("This Bill is eligible for a Gift Voucher " & MyOfferDetails.GiftVoucherName & " For an Amount of rs :" & MyOfferDetails.GiftVchAmt & " " & MyOfferDetails.GiftDescription)
                ElseIf MyOfferDetails.EligibilityBillAmount > 0 Then
                    MsgBox("this customer will get a Gift Voucher " & MyOfferDetails.GiftVoucherName & " if he purchase for an Amount of rs :" & MyOfferDetails.GiftVchAmt & " " & MyOfferDetails.GiftDescription)
                End If
            End If
            calcItemAmount()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Sets the font and background of a single cell. Style 1 is italic light blue, 2 is bold
    ''' orange, and 3 is underlined pink; any other number leaves the cell unchanged.
    ''' </summary>
    Private Sub StyleGridCell(ByRef Dgv As DataGridView, ByVal gridColumn As String, ByVal gridRow As Integer, ByVal StyleNUmbers As Integer)
        Select Case StyleNUmbers
            Case 1 'Latest Record
                Dgv(gridColumn, gridRow).Style.Font = New Font(My.Settings.FontName, 12, FontStyle.Italic)
                Dgv(gridColumn, gridRow).Style.BackColor = Color.FromArgb(156, 194, 232)
            Case 2 'Highlights
                Dgv(gridColumn, gridRow).Style.Font = New Font(My.Settings.FontName, 12, FontStyle.Bold)
                Dgv(gridColumn, gridRow).Style.BackColor = Color.FromArgb(255, 171, 116)
            Case 3 'Dark
                Dgv(gridColumn, gridRow).Style.Font = New Font(My.Settings.FontName, 12, FontStyle.Underline)
                Dgv(gridColumn, gridRow).Style.BackColor = Color.FromArgb(255, 0, 154)
        End Select
    End Sub
    ''' <summary>
    ''' Styles every cell in the row. Style 3 here is italic on a pale yellow, unlike style 3 in
    ''' StyleGridCell, and style 4 adds bold on GhostWhite.
    ''' </summary>
    Private Sub StyleGridRow(ByRef Dgv As DataGridView, ByVal gridRow As Integer, ByVal StyleNUmbers As Integer)
        For i = 0 To Dgv.Columns.Count - 1
            Select Case StyleNUmbers
                Case 1 'Latest Record
                    Dgv(i, gridRow).Style.Font = New Font(My.Settings.FontName, 12, FontStyle.Italic)
                    Dgv(i, gridRow).Style.BackColor = Color.FromArgb(156, 194, 232)
                Case 2 'Highlights
                    Dgv(i, gridRow).Style.Font = New Font(My.Settings.FontName, 12, FontStyle.Bold)
                    Dgv(i, gridRow).Style.BackColor = Color.FromArgb(255, 171, 116)
                Case 3 'Dark
                    Dgv(i, gridRow).Style.Font = New Font(My.Settings.FontName, 12, FontStyle.Italic)
                    Dgv(i, gridRow).Style.BackColor = Color.FromArgb(255, 229, 154)
                Case 4 'Ghost White HightLight for selection lin..e
                    Dgv(i, gridRow).Style.Font = New Font(My.Settings.FontName, 12, FontStyle.Bold)
                    Dgv(i, gridRow).Style.BackColor = Color.GhostWhite

            End Select
        Next
    End Sub

    Private Sub DGVItem_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DGVItem.CellLeave
        Try
            ' The last grid row is skipped, because Count - 2 < RowIndex means RowIndex is at
            ' least Count - 1.
            If Val(DGVItem.Rows.Count - 2) < e.RowIndex Then Exit Sub
            Dim strVal As String = ""
            If Not IsDBNull(DGVItem.CurrentCell.Value) Then
                strVal = DGVItem.CurrentCell.Value
            Else
                ' A DBNull cell is replaced with 0, so later arithmetic on the grid sees a number.
                DGVItem.CurrentCell.Value = 0
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DGVItem_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DGVItem.CellValidated
        On Error Resume Next
        ' Totals are recalculated after every validated cell, and any error is ignored because of
        ' On Error Resume Next.
        CALCTOTAL(False)
    End Sub

End Class
