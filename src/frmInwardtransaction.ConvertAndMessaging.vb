' Supports the inward transaction form's convert/hold panel, its messaging text and several grid
' and key handlers. The convert toggles fill the voucher-type picker from comma-separated ID lists
' kept on mytrans, then call LOADCONVERTVOUCHERS to list candidate source vouchers. Outgoing
' messages are built in two stages. GetEmailIDwithPassword reads credentials, body and API
' template from tblMessagingMaster for one voucher type. APIDataReplacement then runs
' createOrginalMessagingBody to fill the body's placeholder tokens from the form's fields and
' merges that body into the API template. The remaining members style grid cells, look up a
' slab-based tax rate and move focus on Enter.
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

Imports System.Drawing.Printing
Imports Microsoft.Reporting.WinForms
Imports System.Net.Mail
Imports System.IO.Compression
Imports System.Math
Imports Google.Apis.Drive.v3
Imports Google.Apis.Drive.v3.Data
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Services
Imports Google.Apis.Util.Store
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq


Partial Public Class frmInwardtransaction
    Inherits Form

    Private Sub btnConvert_Click(sender As Object, e As EventArgs) Handles btnConvert.Click
        Try

            ' Shows the hold panel near the top of the form, three quarters of the form's width
            ' and centred. For example, a 1200-pixel form gives a 900-pixel panel at Left 150.
            Me.Cursor = Cursors.WaitCursor
            panelHold.Visible = True
            panelHold.BringToFront()
            panelHold.BackColor = My.Settings.MyContrastColor
            panelHold.Top = 2
            panelHold.Width = Me.Width * 0.75
            panelHold.Left = (Me.Width - panelHold.Width) / 2
            ' With no source vouchers chosen yet, the picker is reset to hold only the current
            ' voucher type, and cancelled vouchers are set to show.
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

    Private Sub btnOrder_CheckedChanged(sender As Object, e As EventArgs) Handles btnOrder.CheckedChanged

        Try
            ' For parent voucher types in this fixed list, the order toggle does nothing, and the
            ' picker keeps whatever it already holds.
            If MParentVchTypeID = 1005 Or MParentVchTypeID = 3 Or MParentVchTypeID = 4 Or MParentVchTypeID = 18 Or MParentVchTypeID = 14 Or MParentVchTypeID = 15 Then
                Return
            End If
            ' The ID list is pasted straight into the SQL IN clause. An empty list would produce
            ' "in()", so it is rejected with a prompt before any query runs.
            If mytrans.strOrderVchTypeIDS = "" Then
                MsgBox("Please goto vchtype Settings and select concerned Order Voucher types to proceed")
                Return
            End If
            cmbVchtype.Items.Clear()
            ' The picker is filled with only the voucher types named in the order list, and the
            ' candidate list is then reloaded with no filters.
            mdlMain.loadcontrol(cmbVchtype, "Select vchtypeID,vchtype,ParentID from tblvchtype where vchtypeID in(" & mytrans.strOrderVchTypeIDS & ")", False, False, True, False)
            LOADCONVERTVOUCHERS("", "")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub cmbVchtype_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbVchtype.SelectedIndexChanged
        Try
            ' Routes a picker change through the BtnAllShow handler, so a change of type and that
            ' toggle share one refresh path.
            BtnAllShow_CheckedChanged(sender, e)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub btnQuotation_CheckedChanged(sender As Object, e As EventArgs) Handles btnQuotation.CheckedChanged
        Try

            ' The quotation list feeds the IN clause the same way as the order list, so an empty
            ' value is stopped here first.
            If mytrans.strQuotationVchTypeIDS = "" Then
                MsgBox("Please goto vchtype Settings and select concerned Order Voucher types ro proceed")
                Return
            End If
            mdlMain.loadcontrol(cmbVchtype, "Select vchtypeID,vchtype,parentID from tblvchtype where vchtypeID in(" & mytrans.strQuotationVchTypeIDS & ")", False, False, True, False)
            LOADCONVERTVOUCHERS("", "")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub btntransform_CheckedChanged(sender As Object, e As EventArgs) Handles btntransform.CheckedChanged
        Try
            lblSearchVchtype.Text = "Source Voucher Type"
            ' The guard tests the note ID list, but the picker is filled from every voucher type
            ' whose ParentID is in the fixed list below, not from that list.
            If mytrans.strNoteVchTypeIDS = "" Then
                MsgBox("Please goto vchtype Settings and select concerned Order Voucher types ro proceed")
                Return
            End If
            mdlMain.loadcontrol(cmbVchtype, "Select vchtypeID,vchtype,ParentID from tblvchtype where ParentID in (1,2,3,4,5,6,7,16 ) ", False, False, True, False)
            LOADCONVERTVOUCHERS("", "")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub btnholdshow_Click(sender As Object, e As EventArgs) Handles btnholdshow.Click
        On Error Resume Next


        ' Runs only when the hold button itself has focus, so calls that reach this handler while
        ' another control is active exit at once. On Error Resume Next lets any later step fail
        ' silently.
        If Not Me.ActiveControl.Name = btnholdshow.Name Then Exit Sub
        cmbVchtype.Items.Clear()
        ' The picker is narrowed to the current voucher type at index 0, so the hold list shows
        ' only vouchers of this type.
        cmbVchtype.AddItem(mytrans.MVchType, mytrans.MVchTypeID, mytrans.MVchType, -1)
        cmbVchtype.SelectedIndex = 0
        LOADCONVERTVOUCHERS("", "")
    End Sub

    ''' <summary>
    ''' Returns the result through the ByRef strOrginalMessage, with each token in the template
    ''' replaced by the matching form value. Tokens that have no source here, such as the balances,
    ''' the cheque details and the download link, become empty text so no raw tag reaches the
    ''' recipient.
    ''' </summary>
    Public Sub createOrginalMessagingBody(ByVal StrMessageBody As String, ByRef strOrginalMessage As String)
        Try
            strOrginalMessage = StrMessageBody
            If InStr(strOrginalMessage, "<INVOICEDOWNLOADLINK>") > 0 Then
            End If
            strOrginalMessage = strOrginalMessage.Replace("<INVNO>", txtvchnoPrefix.Text & txtVchNo.Text)
            ' The date is turned into text by implicit conversion, so its format follows the
            ' current culture settings.
            strOrginalMessage = strOrginalMessage.Replace("<INVDATE>", dtpVchDate.Value)
            strOrginalMessage = strOrginalMessage.Replace("<AMOUNT>", lblBalance.Text)
            strOrginalMessage = strOrginalMessage.Replace("<MOBNO>", txtMobileNo.Text)
            strOrginalMessage = strOrginalMessage.Replace("<VOUCHERNAME>", mytrans.MVchType)
            ' "<PARTY>" includes its closing bracket, so it does not touch "<PARTYNAME>". Both
            ' tokens receive the same party text.
            strOrginalMessage = strOrginalMessage.Replace("<PARTY>", txtpartySearch.Text)
            strOrginalMessage = strOrginalMessage.Replace("<PARTYNAME>", txtpartySearch.Text)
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
    ''' Returns through its ByRef arguments the first matching messaging row for a channel ("EMAIL",
    ''' "SMS" or "WHATSAPP") and voucher type. When the ID is 0 or the type is not one of these, the
    ''' outputs keep the values the caller passed in. When no row matches, all outputs are set to
    ''' empty text.
    ''' </summary>
    Private Sub GetEmailIDwithPassword(ByVal strType As String, ByVal IntVchTypeId As Integer, ByRef strEmailAddress As String, ByRef StrEmailPassword As String, ByRef StrMessageBody As String, Optional ByRef StrSubject As String = "", Optional ByRef StrAPI As String = "")
        Try
            Dim msgSql As New sqlControl
            If Val(IntVchTypeId) <> 0 Then
                If strType = "EMAIL" Then
                    ' The ID is quoted inside the IN list, so a row matches only when its
                    ' vchtypeids value equals that single ID as text. The email branch also
                    ' requires API = 'Email', while the SMS and WhatsApp branches filter on the
                    ' app name alone.
                    msgSql.Open("Select UserName, Password ,MessageBody,MessageSubject from tblMessagingMaster where vchtypeids in ('" & IntVchTypeId & "') and MessagingAppName = 'Gmail Sharing Settings' and API= 'Email' and SendingScenarios = 'On Making Transaction'")
                    If Not msgSql.eof Then
                        strEmailAddress = msgSql("UserName").ToString
                        StrEmailPassword = msgSql("Password").ToString
                        StrMessageBody = msgSql("MessageBody".ToString)
                        StrSubject = msgSql("MessageSubject").ToString
                        StrAPI = ""
                    Else
                        strEmailAddress = ""
                        StrEmailPassword = ""
                        StrMessageBody = ""
                        StrSubject = ""
                        StrAPI = ""
                    End If
                ElseIf strType = "SMS" Then
                    msgSql.Open("Select UserName, Password ,MessageBody,API from tblMessagingMaster where vchtypeids in ('" & IntVchTypeId & "') and MessagingAppName = 'SMS ( Short Messaging Service) API'  and SendingScenarios = 'On Making Transaction'")
                    If Not msgSql.eof Then
                        ' For SMS and WhatsApp, the UserName and Password fields still come back
                        ' through the email-named arguments, and the API template comes back
                        ' through StrAPI.
                        strEmailAddress = msgSql("UserName").ToString
                        StrEmailPassword = msgSql("Password").ToString
                        StrMessageBody = msgSql("MessageBody").ToString
                        StrSubject = ""
                        StrAPI = msgSql("API").ToString
                    Else
                        strEmailAddress = ""
                        StrEmailPassword = ""
                        StrMessageBody = ""
                        StrSubject = ""
                        StrAPI = ""
                    End If
                ElseIf strType = "WHATSAPP" Then
                    msgSql.Open("Select UserName, Password ,MessageBody,API from tblMessagingMaster where vchtypeids in ('" & IntVchTypeId & "') and MessagingAppName = 'WhatsApp Messaging App API' and SendingScenarios = 'On Making Transaction'")
                    If Not msgSql.eof Then
                        strEmailAddress = msgSql("UserName").ToString
                        StrEmailPassword = msgSql("Password").ToString
                        StrMessageBody = msgSql("MessageBody").ToString
                        StrSubject = ""
                        StrAPI = msgSql("API").ToString
                    Else
                        strEmailAddress = ""
                        StrEmailPassword = ""
                        StrMessageBody = ""
                        StrSubject = ""
                        StrAPI = ""
                    End If
                End If
            End If
            msgSql.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the final API request text. It fills the message body first, then substitutes
    ''' credentials, mobile number and message into the API template. The SMS branch only returns
    ''' the filled text. The WhatsApp branch also sends it through getresponse and then returns it.
    ''' </summary>
    Private Function APIDataReplacement(ByVal strSMSorWhatsapp As String, ByVal API As String, ByVal StrMessage As String, Optional ByVal StrUserName As String = "", Optional ByVal StrPassword As String = "") As String
        Try
            Dim strMessage1 As String = ""
            If strSMSorWhatsapp = "SMS" Then
                createOrginalMessagingBody(StrMessage, strMessage1)
                APIDataReplacement = ""
                APIDataReplacement = API
                APIDataReplacement = APIDataReplacement.Replace("<UserName>", StrUserName)
                APIDataReplacement = APIDataReplacement.Replace("<PASSWORD>", StrPassword)
                APIDataReplacement = APIDataReplacement.Replace("<MOBNO>", txtMobileNo.Text)
                APIDataReplacement = APIDataReplacement.Replace("<MESSAGE>", strMessage1)
            Else
                createOrginalMessagingBody(StrMessage, strMessage1)
                APIDataReplacement = ""
                APIDataReplacement = API
                ' The WhatsApp template uses its own token, with the fixed digits 91 placed before
                ' the mobile number.
                APIDataReplacement = APIDataReplacement.Replace("<CUSTOMERMOBNO>", "91" & txtMobileNo.Text)
                APIDataReplacement = APIDataReplacement.Replace("<MESSAGE>", strMessage1)
                ' Next(1, 1000) gives 1 to 999. The literal "MSG-7321" in the template becomes the
                ' voucher number plus this value. For example, prefix "IN", number 42 and random 7
                ' give "IN427".
                Dim intRandom As Integer = mdlMain.randomuid.Next(1, 1000)
                APIDataReplacement = APIDataReplacement.Replace("MSG-7321", txtvchnoPrefix.Text & txtVchNo.Text & intRandom)
                getresponse(APIDataReplacement)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Function

    ''' <summary>
    ''' Expects four slabs separated by "//", each written as "low&lt;-&gt;high&lt;-&gt;taxClassID".
    ''' It returns the IGSTTaxPer of the tax class in the first slab whose inclusive range contains
    ''' the rate. For "0&lt;-&gt;1000&lt;-&gt;5//1000.01&lt;-&gt;5000&lt;-&gt;6//..." and a rate of
    ''' 1500, the second slab matches and class 6's rate is returned. If there are fewer than four
    ''' slabs, the exception is swallowed and the function returns 0.
    ''' </summary>
    Private Function getSlabbasedTaxRate(ByVal slabtaxString As String, ByVal rate As Double) As Double
        Try
            Dim strArraySlab(4) As String
            Dim strArrayRetunString(4) As String
            Dim strArraySlab1() As String
            strArraySlab1 = Split(slabtaxString, "//")
            strArraySlab(0) = strArraySlab1(0)
            strArraySlab(1) = strArraySlab1(1)
            strArraySlab(2) = strArraySlab1(2)
            strArraySlab(3) = strArraySlab1(3)
            Dim dblrate As Double = rate
            Dim intIndex As Long = 0
            Dim strArraySlabArray() As String
            Dim lngSlabIndex As Integer
            Dim taxClassID As Long
            Dim cnt As Long
            For cnt = 0 To 3
                strArraySlabArray = Split(strArraySlab1(cnt), "<->")
                ' Both bounds are inclusive, so a rate on a shared boundary goes to the earlier
                ' slab. If no slab matches, taxClassID stays 0 and the lookup below is made for
                ' class 0.
                If dblrate >= Val(strArraySlabArray(0)) And dblrate <= Val(strArraySlabArray(1)) Then
                    lngSlabIndex = intIndex
                    taxClassID = Val(strArraySlabArray(2))
                    Exit For
                End If
                intIndex += 1
            Next
            Dim taxSql As New sqlControl
            taxSql.Open("select  * from tbltaxclass where TaxClassID=" & Val(taxClassID))
            If Not taxSql.eof Then
                ' Only the IGST column is read, so the result is the combined rate, not a split
                ' into its parts.
                getSlabbasedTaxRate = Val(taxSql("IGSTTaxPer"))
            Else
                getSlabbasedTaxRate = 0
            End If
            taxSql.Close()

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Opens customer analysis as an MDI child for the customer ID kept in the mobile box's Tag. A
    ''' non-numeric Tag gives Val 0.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs)
        Try
            frmCustomerAnalysis.MdiParent = frmMDIParent
            frmCustomerAnalysis.Show()
            frmCustomerAnalysis.loadwindow(Val(txtMobileNo.Tag))
            frmCustomerAnalysis.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub btnsettings_MouseHover(sender As Object, e As EventArgs) Handles btnsettings.MouseHover
        Try
            ToolTip1.SetToolTip(btnsettings, "Click here to open the settings of the Voucher")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub btnEdit_MouseHover(sender As Object, e As EventArgs)
    End Sub

    Private Sub btngrid_MouseHover(sender As Object, e As EventArgs) Handles btngrid.MouseHover
        Try
            ToolTip1.SetToolTip(btngrid, "Click here for watching Expanded View of items grid")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub dtpVchDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpVchDate.ValueChanged

    End Sub
    Private Sub BtnAllShow_CheckedChanged(sender As Object, e As EventArgs) Handles BtnAllShow.CheckedChanged

    End Sub

    Private Sub cmbCostCentre_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbCostCentre.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus onward instead of being handled by the combo box.
            LabelDCS3.Focus()
        End If
    End Sub
    Private Sub cmbCostCentre_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCostCentre.SelectedIndexChanged

    End Sub
    Private Sub cboDestCostCentre_KeyDown(sender As Object, e As KeyEventArgs)
        Try

            If e.KeyCode = Keys.Enter Then
                txtSearch.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub cboDestCostCentre_SelectedIndexChanged(sender As Object, e As EventArgs)


    End Sub

    Private Sub dgvSubMenu_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSubMenu.CellContentClick

    End Sub

    Private Sub dgvSubMenu_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvSubMenu.KeyDown
        Try

            If e.KeyCode = Keys.Enter Then
                Try
                    ' The notice is shown first, then the row's first cell (an itemstockid) is
                    ' turned into its batchunique code. That code is put into the search box, and
                    ' Enter is sent to it so the search box's own Enter handling does the lookup.
                    mdlMain.NotifyIcon("", "Please focus to search text box. you cant click enter from here", 5000)
                    Dim intRow As Integer = Val(dgvSubMenu.Rows(dgvSubMenu.SelectedCells(0).RowIndex).Cells(0).Value.ToString)
                    txtSearch.Text = mdlMain.GetTableValue("tblItemStock", "batchunique", "where itemstockid=" & intRow)
                    txtSearch.Focus()
                    SendKeys.Send("{ENTER}")
                Catch ex As Exception

                End Try

                ' Suppressing the key stops the grid from moving to the next row while focus
                ' passes to the search box.
                e.SuppressKeyPress = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub txtMobileNo_TextChanged(sender As Object, e As EventArgs) Handles txtMobileNo.TextChanged

    End Sub

    Private Sub txtpartySearch_Validated(sender As Object, e As EventArgs) Handles txtpartySearch.Validated
        Try

            ' The Tag holds the party text last accepted. The party is reloaded only when a Tag
            ' exists and the typed text differs from it.
            If txtpartySearch.Tag.ToString <> "" Then
                If txtpartySearch.Tag.ToString <> txtpartySearch.Text.ToString Then
                    FillParty(txtpartySearch.Text, "")
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Applies one of three preset font and colour styles to a single cell, named by column name
    ''' and row index. Any other style number leaves the cell unchanged.
    ''' </summary>
    Private Sub StyleGridCell(ByRef Dgv As DataGridView, ByVal gridColumn As String, ByVal gridRow As Integer, ByVal StyleNUmbers As Integer)
        Try
            With Dgv
                Select Case StyleNUmbers
                    Case 1
                        .Item(gridColumn, gridRow).Style.Font = New Font(My.Settings.FontName, 12, FontStyle.Italic)
                        .Item(gridColumn, gridRow).Style.BackColor = Color.FromArgb(156, 194, 232)
                    Case 2
                        .Item(gridColumn, gridRow).Style.Font = New Font(My.Settings.FontName, 12, FontStyle.Bold)
                        .Item(gridColumn, gridRow).Style.BackColor = Color.FromArgb(255, 171, 116)
                    Case 3
                        .Item(gridColumn, gridRow).Style.Font = New Font(My.Settings.FontName, 12, FontStyle.Underline)
                        .Item(gridColumn, gridRow).Style.BackColor = Color.FromArgb(255, 0, 154)
                End Select
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Applies a preset style to every column of one row. Style 3 here is italic on pale yellow,
    ''' which differs from style 3 in StyleGridCell. Numbers outside 1 to 4 change nothing.
    ''' </summary>
    Private Sub StyleGridRow(ByRef Dgv As DataGridView, ByVal gridRow As Integer, ByVal StyleNUmbers As Integer)
        Try
            Dim cnt As Integer
            With Dgv
                For cnt = 0 To Dgv.Columns.Count - 1
                    Select Case StyleNUmbers
                        Case 1
                            ' A new Font object is created for each cell rather than shared across
                            ' the row.
                            .Item(cnt, gridRow).Style.Font = New Font(My.Settings.FontName, 12, FontStyle.Italic)
                            .Item(cnt, gridRow).Style.BackColor = Color.FromArgb(156, 194, 232)
                        Case 2
                            .Item(cnt, gridRow).Style.Font = New Font(My.Settings.FontName, 12, FontStyle.Bold)
                            .Item(cnt, gridRow).Style.BackColor = Color.FromArgb(255, 171, 116)
                        Case 3
                            .Item(cnt, gridRow).Style.Font = New Font(My.Settings.FontName, 12, FontStyle.Italic)
                            .Item(cnt, gridRow).Style.BackColor = Color.FromArgb(255, 229, 154)
                        Case 4
                            .Item(cnt, gridRow).Style.Font = New Font(My.Settings.FontName, 12, FontStyle.Bold)
                            .Item(cnt, gridRow).Style.BackColor = Color.GhostWhite
                    End Select
                Next
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub DGVItem_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DGVItem.CellLeave
        Try

            ' Skips the grid's last row. For example, with 5 rows the check is 3 < e.RowIndex, so
            ' only row 4, the new-entry row, exits.
            If Val(DGVItem.Rows.Count - 2) < e.RowIndex Then Exit Sub
            Dim strNumber As String = ""
            If IsDBNull(DGVItem.CurrentCell.Value) = False Then
                strNumber = DGVItem.CurrentCell.Value
            Else
                ' A DBNull cell is replaced with 0 so later total calculations read a number.
                DGVItem.CurrentCell.Value = 0
            End If
        Catch ex As Exception

            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DGVItem_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DGVItem.CellValidated
        On Error Resume Next
        ' Totals are recalculated after every validated cell. On Error Resume Next ensures the
        ' batch-mode tag below is still cleared even if CALCTOTAL fails.
        CALCTOTAL()
        DGVItem.Item(cBatchMode, e.RowIndex).Tag = ""
    End Sub

    Private Sub txtVchNo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtVchNo.KeyDown
        Try

            If e.KeyCode = Keys.Enter Then
                ' In numbering mode 2, pressing Enter checks whether the full number (prefix plus
                ' number) already exists. Quotes are doubled for the SQL text.
                If mytrans.Numberingmode = 2 Then

                    Dim sqlc As New sqlControl
                    sqlc.Open("Select INvID,invno from " & StrMastertableName & " where INvNo='" & (txtvchnoPrefix.Text & txtVchNo.Text).Replace("'", "''") & "'")
                    If sqlc.eof = False Then
                        If MsgBox("An invoice with same number already exists. do you want to load it now", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            ' Accepting reloads the form with the existing invoice, using the
                            ' current voucher type's IDs. Declining leaves the typed number as it
                            ' is.
                            LoadWindow(mytrans.MVchType, True, Val(sqlc("INvID")), "", False, mytrans.MVchTypeID, mytrans.MParentVchTypeID, -1, False)
                            Exit Sub
                        End If

                    End If
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try

            ' BindSubwindow runs on the worker's background thread, and any exception is shown in
            ' a message box.
            BindSubwindow()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs)
        Try

            ' The setting switches the item calculation side grid between a 150-pixel column and a
            ' hidden zero-width column.
            If mytrans.blnShowItemCalcGrid = True Then
                tlpItemGRid.ColumnStyles(1).Width = 150
                dgvItemMaster.Visible = True
            Else
                tlpItemGRid.ColumnStyles(1).Width = 0
                dgvItemMaster.Visible = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub chkshowhide_CheckedChanged(sender As Object, e As EventArgs)

    End Sub


    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        Try

            ' F5 is mentioned only in the tooltip text. The key binding itself is not in this
            ' handler.
            ToolTip1.SetToolTip(btnSave, "Save this voucher F5 is the keybord shortcut")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub
End Class
