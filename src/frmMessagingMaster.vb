' Edits one messaging configuration (WhatsApp, SMS or email) and its message templates. The
' configuration is stored as rows of tblMessagingMaster that share a UniQueID, and each row
' repeats the provider, API, credential, active and export settings next to one template's
' scenario, voucher types, subject and body. Loadwindow resets the controls, reads every row for
' an id, fills the header controls from the first row and the grid with one line per row, and
' keeps that id in rbtnWhatsapp.Tag. Templates are built in the editor controls and pushed into
' the grid with btnaddSMStoGrid, and clicking a grid row pulls it back for an update.
' btnSave_Click replaces all rows for the id inside one transaction, then reloads the form out of
' edit mode.
Imports System.Data.SqlClient
Public Class frmMessagingMaster
    ''' <summary>
    ''' True when the form is bound to an existing id; btnSave_Click refuses to save while it is
    ''' False, and only Loadwindow sets it.
    ''' </summary>
    Dim MblnEditMode As Boolean
    ''' <summary>
    ''' cn runs the save's delete and inserts inside its transaction, while rs1 reads the record in
    ''' Loadwindow.
    ''' </summary>
    Dim cn As New sqlControl
    Dim rs As New sqlControl
    Dim rs1 As New sqlControl
    ''' <summary>
    ''' Grid row that the next add or update writes into: btnaddSMStoGrid_Click sets it to a newly
    ''' added row, and dgvSMSTemplates_CellContentClick sets it to the clicked row.
    ''' </summary>
    Dim CurRowPos As Integer

    ''' <summary>
    ''' Loads record RefId. The current API text and SMS or email choice are captured first because
    ''' ClearControl wipes them. In edit mode they are put back, so when RefId has no rows the form
    ''' keeps what the radio click handler just entered, and rbtnWhatsapp.Tag still holds RefId for
    ''' saving. Example: rbtnSMS_Click sets the SMS default API text and calls Loadwindow(True, 3);
    ''' with no rows for id 3, that text and the SMS choice survive.
    ''' </summary>
    Public Sub Loadwindow(ByRef blnEditMode As Boolean, Optional ByVal RefId As Int32 = 0)
        Dim RowCnt As String = 0
        Dim StrAPI As String = txtSMSAPI.Text
        Dim blnSMS As Boolean = rbtnSMS.Checked
        Dim blnEmail As Boolean = rbtnEmail.Checked
        MblnEditMode = blnEditMode
        ClearControl()
        If MblnEditMode = True Then
            txtSMSAPI.Text = StrAPI
            rbtnWhatsapp.Tag = RefId
            If blnSMS Then
                rbtnSMS.Checked = True
            ElseIf blnEmail Then
                rbtnEmail.Checked = True
            End If
        End If
        Try


            If MblnEditMode = True Then
                ' Every template is stored as a separate row with the same UniQueID, so this
                ' returns one row per template.
                rs1.Open("select *  from tblMessagingMaster where  UniQueID =" & RefId)
                If Not rs1.eof Then

                    ' The provider is recovered by exact text match against the names
                    ' btnSave_Click writes; any other text leaves the radio state set above.
                    If rs1.fields("MessagingAppName").ToString = "WhatsApp Messaging App API" Then
                        rbtnWhatsapp.Checked = True
                        rbtnEmail.Checked = False
                        rbtnSMS.Checked = False
                    ElseIf rs1.fields("MessagingAppName").ToString = "SMS ( Short Messaging Service) API" Then
                        rbtnWhatsapp.Checked = False
                        rbtnEmail.Checked = False
                        rbtnSMS.Checked = True

                    ElseIf rs1.fields("MessagingAppName").ToString = "Gmail Sharing Settings" Then
                        rbtnWhatsapp.Checked = False
                        rbtnEmail.Checked = True
                        rbtnSMS.Checked = False
                    End If
                    rbtnWhatsapp.Tag = Val(rs1.fields("UniQueID"))


                    ' Header fields come from the first row only; btnSave_Click writes the same
                    ' values on every row.
                    txtSMSAPI.Text = rs1.fields("API").ToString
                    txtUserName.Text = rs1.fields("UserName").ToString
                    txtpassword.Text = rs1.fields("password").ToString
                    cboExportFileType.Text = rs1.fields("ExportFileType").ToString
                    ' btnSave_Click stores ActiveStatus as 1 or 0.
                    If rs1.fields("ActiveStatus") = 1 Then
                        TgsActive.Checked = True
                    Else
                        TgsActive.Checked = False
                    End If
                    RowCnt = 0

                    dgvSMSTemplates.Rows.Clear()


                    ' The cursor is still on the first row, so the grid gets one line per row, the
                    ' first one included.
                    Do While Not rs1.eof

                        dgvSMSTemplates.Rows.Add()

                        dgvSMSTemplates.Rows(RowCnt).Cells("WhentoSend").Value = rs1.fields("SendingScenarios").ToString
                        dgvSMSTemplates.Rows(RowCnt).Cells("VchType").Value = rs1.fields("vchtypeids").ToString
                        dgvSMSTemplates.Rows(RowCnt).Cells("MessageSubJect").Value = rs1.fields("MessageSubject").ToString
                        dgvSMSTemplates.Rows(RowCnt).Cells("MessageBody").Value = rs1.fields("MessageBody").ToString
                        RowCnt = RowCnt + 1
                        rs1.MoveNext()
                    Loop
                    ' Gives the column 4 button in every loaded row its Delete caption.
                    OpenDetails()
                End If
            Else
                ClearControl()
            End If
            ' Column 1 holds the voucher type ids, which are kept for saving but not shown.
            dgvSMSTemplates.Columns(1).Visible = False
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Fills the scenario combo, where item data 1 and 2 mean transaction events, adds the extra
    ''' grid columns, then opens record 1 in edit mode.
    ''' </summary>
    Private Sub frmShareMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim obj As New mylanguage
            obj.SetLanguageinForm(Me)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Try

            cbowhentosendsms.Items.Clear()
            cbowhentosendsms.AddItem("On Making Transaction", 1)
            cbowhentosendsms.AddItem("On Deleting Transaction", 2)
            cbowhentosendsms.AddItem("On Creation of Customer", 3)
            cbowhentosendsms.AddItem("On Selecting Customer for sales", 4)

            cboExportFileType.SelectedIndex = 0

            SetdgvSMSTemplates()

            OpenDetails()
            btnaddSMStoGrid.Text = "Add Template to Grid"

            ' The form always opens on id 1, which is also the id ClearControl puts in
            ' rbtnWhatsapp.Tag.
            Loadwindow(True, 1)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Resets every control to a blank WhatsApp configuration with id 1 in rbtnWhatsapp.Tag and the
    ''' active toggle on. The radio changes also fire rbtnWhatsapp_CheckedChanged, which hides the
    ''' credential fields.
    ''' </summary>
    Private Sub ClearControl()
        Try
            cbowhentosendsms.Items.Clear()
            cbowhentosendsms.AddItem("On Making Transaction", 1)
            cbowhentosendsms.AddItem("On Deleting Transaction", 2)
            cbowhentosendsms.AddItem("On Creation of Customer", 3)
            cbowhentosendsms.AddItem("On Selecting Customer for sales", 4)
            rbtnEmail.Checked = False
            rbtnSMS.Checked = False
            rbtnWhatsapp.Checked = True

            rbtnWhatsapp.Tag = 1

            txtSMSAPI.Text = ""
            cboExportFileType.SelectedIndex = 0
            txtUserName.Text = ""
            txtpassword.Text = ""
            ' Index 0 carries item data 1, so the branch below loads the voucher type list.
            cbowhentosendsms.SelectedIndex = 0
            lstVchtypes.Items.Clear()

            If cbowhentosendsms.ItemData(cbowhentosendsms.SelectedIndex) = 1 Or cbowhentosendsms.ItemData(cbowhentosendsms.SelectedIndex) = 2 Then
                ' Voucher types apply only to the transaction scenarios; loadcontrol fills the
                ' list from active types whose ParentId is under 100.
                loadcontrol(lstVchtypes, "select VchTypeId , VchType from tblVchType where ActiveStatus = 1 and ParentId< 100 ")
            Else

                lstvchTypes.Items.Clear()
            End If
            txtSubject.Text = ""
            txtTemplate.Text = ""
            dgvSMSTemplates.Rows.Clear()

            TgsActive.Checked = True


        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Empties the template editor after a template is pushed to the grid. The voucher list is
    ''' cleared here, and when the scenario combo gains focus its GotFocus handler reloads the list
    ''' for the selected scenario.
    ''' </summary>
    Private Sub clearGridSide()
        Try
            cbowhentosendsms.SelectedIndex = 0
            txtSubject.Text = ""
            txtTemplate.Text = ""
            lstVchtypes.Items.Clear()
            cbowhentosendsms.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Try
            ' The code treats the last grid row as the blank entry row (see btnSave_Click), so a
            ' count above 1 means at least one template exists; confirmation is asked only when
            ' the API text or templates would be lost.
            If Trim(txtSMSAPI.Text.ToString) <> "" Or dgvSMSTemplates.Rows.Count > 1 Then


                If MsgBox("You Are About To Close The Window.Are You Sure?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                    Me.Close()


                End If
            Else
                Me.Close()
            End If

        Catch ex As Exception

            MsgBox(ex.Message)


        End Try
    End Sub

    ''' <summary>
    ''' Leaving the API box fills in the provider's default template text when the box is empty. For
    ''' email the text is always forced to Email, and the subject box is shown only for email.
    ''' </summary>
    Private Sub txtSMSAPI_LostFocus(sender As Object, e As EventArgs) Handles txtSMSAPI.LostFocus
        Try
            If rbtnWhatsapp.Checked = True Then
                If txtSMSAPI.Text = "" Then

                    txtSMSAPI.Text = "https://www.waboxapp.com/api/send/chat?token=<TOKEN>&uid=<COMPANYMOBNO>&to=<CUSTOMERMOBNO>&custom_uid=msg-7321&text=<MESSAGE>"
                End If
                txtSubject.Visible = False
            ElseIf rbtnSMS.Checked = True Then
                If txtSMSAPI.Text = "" Then
                    txtSMSAPI.Text = "http://bulksms.example/httpapi/smsapi?uname=<UserName>&password=<PASSWORD>&sender=<SENDERID>&receiver=<MOBNO>&route=TA&msgtype=1&sms=<MESSAGE>"
                End If
                txtSubject.Visible = False
            ElseIf rbtnEmail.Checked = True Then
                txtSMSAPI.Text = "Email"
                txtSubject.Visible = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Re-runs the scenario handler so the voucher list is rebuilt whenever the combo gains focus,
    ''' for example after clearGridSide has emptied it.
    ''' </summary>
    Private Sub cbowhentosendsms_GotFocus(sender As Object, e As EventArgs) Handles cbowhentosendsms.GotFocus
        cbowhentosendsms_SelectedIndexChanged(sender, e)
    End Sub


    ''' <summary>
    ''' Item data 1 or 2 (making or deleting a transaction) loads the selectable voucher types; the
    ''' customer scenarios 3 and 4 take none, so the list is emptied.
    ''' </summary>
    Private Sub cbowhentosendsms_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbowhentosendsms.SelectedIndexChanged
        Try
            If cbowhentosendsms.ItemData(cbowhentosendsms.SelectedIndex) = 1 Or cbowhentosendsms.ItemData(cbowhentosendsms.SelectedIndex) = 2 Then
                loadcontrol(lstVchtypes, "select VchTypeId , VchType from tblVchType where ActiveStatus = 1 and ParentId< 100 ")
            Else

                lstVchtypes.Items.Clear()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the editor controls into a grid row. In Update mode it overwrites CurRowPos, the row
    ''' chosen by a click, and turns the button back to add mode; otherwise it appends a row.
    ''' </summary>
    Private Sub btnaddSMStoGrid_Click(sender As Object, e As EventArgs) Handles btnaddSMStoGrid.Click

        Try
            If btnaddSMStoGrid.Text = "Update" Then
                btnaddSMStoGrid.Text = "Add Template to Grid"
            Else
                dgvSMSTemplates.Rows.Add()

                ' Count minus 2 skips the blank entry row at the end. With one template plus that
                ' row, Add makes 3 rows and the new template sits at index 1.
                CurRowPos = dgvSMSTemplates.Rows.Count - 2
            End If
            dgvSMSTemplates.Item(0, CurRowPos).Value = cbowhentosendsms.Text


            ' Column 1 receives the item data of the checked voucher types, which btnSave_Click
            ' stores as vchtypeids.
            dgvSMSTemplates.Item(1, CurRowPos).Value = lstVchtypes.GetCheckedItemdata

            dgvSMSTemplates.Item(2, CurRowPos).Value = txtSubject.Text.ToString

            dgvSMSTemplates.Item(3, CurRowPos).Value = txtTemplate.Text.ToString
            Dim dbt As New DataGridViewButtonCell
            ' Column 4 is a button cell, and its caption is what dgvSMSTemplates_CellClick tests
            ' before deleting.
            dbt = dgvSMSTemplates.Rows(CurRowPos).Cells(4)
            dbt.Value = "Delete"

            clearGridSide()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A click on a column 4 cell captioned Delete removes that row, as long as the grid holds more
    ''' than one row. A click on any other cell is passed to dgvSMSTemplates_CellContentClick to
    ''' load the row for editing.
    ''' </summary>
    Private Sub dgvSMSTemplates_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSMSTemplates.CellClick
        Try
            Dim itm As String = ""

            itm = dgvSMSTemplates.CurrentCell.Value

            If (e.ColumnIndex = 4 And itm = "Delete" And dgvSMSTemplates.Rows.Count - 1 > 0) Then
                dgvSMSTemplates.Rows.RemoveAt(e.RowIndex)

            End If
            If itm <> "Delete" Then
                dgvSMSTemplates_CellContentClick(sender, e)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Appends four hidden, read-only text columns for scenario, voucher types, subject and body.
    ''' The count check lets it run only against exactly six existing columns, so a second call adds
    ''' nothing once there are ten.
    ''' </summary>
    Private Sub SetdgvSMSTemplates()

        Try
            If dgvSMSTemplates.Columns.Count = 6 Then
                Dim WhentoSend As New DataGridViewTextBoxColumn
                WhentoSend.HeaderText = "When to Send Message"
                WhentoSend.DataPropertyName = "WhentoSendMessage"
                WhentoSend.HeaderText = "When to Send Message"
                WhentoSend.Name = "WhentoSend"
                WhentoSend.ReadOnly = True
                WhentoSend.Visible = False
                dgvSMSTemplates.Columns.Add(WhentoSend)
                Dim VchType As New DataGridViewTextBoxColumn
                VchType.HeaderText = "Voucher Types"
                VchType.DataPropertyName = "VoucherTypes"
                VchType.HeaderText = "Voucher Types"
                VchType.Name = "Voucher Types"
                VchType.ReadOnly = True
                VchType.Visible = False
                dgvSMSTemplates.Columns.Add(VchType)
                Dim MessageSubject As New DataGridViewTextBoxColumn
                MessageSubject.HeaderText = "Message Subject"
                MessageSubject.DataPropertyName = "MessageSubject"
                MessageSubject.HeaderText = "Message Subject"
                MessageSubject.Name = "MessageSubject"
                MessageSubject.ReadOnly = True
                MessageSubject.Visible = False
                dgvSMSTemplates.Columns.Add(MessageSubject)
                Dim MessageBody As New DataGridViewTextBoxColumn
                MessageBody.HeaderText = "Message Body"
                MessageBody.DataPropertyName = "MessageBody"
                MessageBody.HeaderText = "Message Body"
                MessageBody.Name = "MessageBody"
                MessageBody.ReadOnly = True
                MessageBody.Visible = False
                dgvSMSTemplates.Columns.Add(MessageBody)

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the caption of the column 4 button cell in every grid row to Delete; the delete click
    ''' depends on that caption.
    ''' </summary>
    Private Sub OpenDetails()
        Try
            Dim cbo As New DataGridViewComboBoxCell
            Dim dgb As New DataGridViewButtonCell
            Dim dbt As New DataGridViewButtonCell
            For i = 0 To dgvSMSTemplates.Rows.Count - 1

                dbt = dgvSMSTemplates.Rows(i).Cells(4)
                dbt.Value = "Delete"

            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads a clicked row back into the editor and switches btnaddSMStoGrid to Update, so the next
    ''' press overwrites this row instead of appending one. Clicks in column 4 are left to the
    ''' delete logic.
    ''' </summary>
    Private Sub dgvSMSTemplates_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSMSTemplates.CellContentClick
        Try

            If e.ColumnIndex = 4 Then Exit Sub
            btnaddSMStoGrid.Text = "Update"
            CurRowPos = e.RowIndex

            cbowhentosendsms.Text = dgvSMSTemplates.Item(0, e.RowIndex).Value
            ' SelectItem receives the stored voucher type item data so the matching list entries
            ' are selected again.
            lstVchtypes.SelectItem(dgvSMSTemplates.Item(1, e.RowIndex).Value)
            txtSubject.Text = dgvSMSTemplates.Item(2, e.RowIndex).Value
            txtTemplate.Text = dgvSMSTemplates.Item(3, e.RowIndex).Value


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves by replacement: all rows for the id in rbtnWhatsapp.Tag are deleted and one row per
    ''' grid template is inserted, all in cn's transaction, so a failed insert also rolls the delete
    ''' back.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If CheckUserPermission(IIf(MblnEditMode, UserActivity.UpdateEntry, UserActivity.new_Entry), "MessagingMaster") = False Then
            Exit Sub
        End If

        Try
            ' Only the blank entry row is left, which means there are no templates.
            If dgvSMSTemplates.Rows.Count - 1 = 0 Then
                MessageBox.Show("Please enter atleast on messaging template.")
                cbowhentosendsms.Focus()
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            ' New ids are not created here. The form must first be loaded with Loadwindow(True,
            ' id), as the form load and radio handlers do.
            If MblnEditMode = False Then

                MessageBox.Show("Unable to create a new entry ")
                Me.Cursor = Cursors.Default
                Exit Sub

            End If
            cn.BeginTrans = True
            If MblnEditMode = True Then
                cn.Execute("delete from tblMessagingMaster where UniQueID =" & Val(rbtnWhatsapp.Tag.ToString))

            End If
            Dim strSQL As String
            Dim UniQueID As Int32
            If MblnEditMode = False Then

            Else
                UniQueID = Val(rbtnWhatsapp.Tag.ToString)

            End If
            Dim StrMessageappname As String = ""
            If rbtnWhatsapp.Checked = True Then

                StrMessageappname = "WhatsApp Messaging App API"
            ElseIf rbtnSMS.Checked = True Then
                StrMessageappname = "SMS ( Short Messaging Service) API"
            ElseIf rbtnEmail.Checked = True Then
                StrMessageappname = "Gmail Sharing Settings"
            End If

            ' Stops before the last row, the blank entry row: with three templates Rows.Count is 4
            ' and i runs from 0 to 2.
            For i = 0 To dgvSMSTemplates.Rows.Count - 2

                ' A body containing the invoice download link placeholder switches the API text
                ' from chat to media. The change stays in txtSMSAPI, so this row and every later
                ' row are saved with it.
                If InStr(1, dgvSMSTemplates.Item(3, i).Value, "<INVOICEDOWNLOADLINK>") > 0 Then
                    txtSMSAPI.Text = Replace(txtSMSAPI.Text, "chat", "media")
                End If
                ' Each row repeats the header settings. Single quotes are removed from every text
                ' value before it is placed between quotes in the statement.
                strSQL = "Insert Into tblMessagingMaster (UniQueID,MessagingAppName,API,UserName,password,SendingScenarios,vchtypeids,MessageSubject,MessageBody,ActiveStatus,ExportFileType) values (" & UniQueID & ",'" & Replace(StrMessageappname, "'", "") & "','" & Replace(txtSMSAPI.Text, "'", "") & "' ,'" & Replace(txtUserName.Text, "'", "") & "','" & Replace(txtpassword.Text, "'", "") & "','" & Replace(dgvSMSTemplates.Item(0, i).Value, "'", "") & "','" & Replace(dgvSMSTemplates.Item(1, i).Value, "'", "") & "','" & Replace(dgvSMSTemplates.Item(2, i).Value, "'", "") & "','" & Replace(dgvSMSTemplates.Item(3, i).Value, "'", "") & "'," & IIf(TgsActive.Checked = True, 1, 0) & ",'" & Replace(cboExportFileType.Text, "'", "") & "')"

                cn.Execute(strSQL)
                ' A statement that reports no affected rows ends the loop; the check below then
                ' throws so that the catch rolls back.
                If cn.RecordCount = 0 Then Exit For
            Next
            If cn.RecordCount = 0 Then
                MsgBox("Unable to update to Message table" & cn.Exception)
                Throw New Exception("Unable to update to Message tables")
            End If
            cn.CommitTrans = True

            Me.Cursor = Cursors.Default

            ' After a save the form is cleared and left out of edit mode, so another save is
            ' refused until a radio click or reload binds an id again.
            Loadwindow(False)
            rbtnWhatsapp.Focus()
        Catch ex As Exception
            cn.RollbackTrans = True
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The three radio handlers tie each provider to a fixed id: WhatsApp 1, SMS 3, email 4. Each
    ''' sets its default API text and field visibility, then calls Loadwindow, which replaces them
    ''' with the stored record if one exists.
    ''' </summary>
    Private Sub rbtnWhatsapp_Click(sender As Object, e As EventArgs) Handles rbtnWhatsapp.Click
        Try

            If rbtnWhatsapp.Checked = True Then

                txtSMSAPI.Text = "https://www.waboxapp.com/api/send/chat?token=<TOKEN>&uid=<COMPANYMOBNO>&to=<CUSTOMERMOBNO>&custom_uid=msg-7321&text=<MESSAGE>"
                txtSubject.Visible = False
                txtUserName.Visible = False
                txtpassword.Visible = False
                LabelDCS9.Visible = False
                LabelDCS10.Visible = False
                Loadwindow(True, 1)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub rbtnSMS_Click(sender As Object, e As EventArgs) Handles rbtnSMS.Click
        Try

            If rbtnSMS.Checked = True Then

                txtSMSAPI.Text = "http://bulksms.example/httpapi/smsapi?uname=<UserName>&password=<PASSWORD>&sender=<SENDERID>&receiver=<MOBNO>&route=TA&msgtype=1&sms=<MESSAGE>"
                txtSubject.Visible = False
                txtUserName.Visible = False
                txtpassword.Visible = False
                LabelDCS9.Visible = False
                LabelDCS10.Visible = False
            End If

            Loadwindow(True, 3)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub rbtnEmail_Click(sender As Object, e As EventArgs) Handles rbtnEmail.Click
        Try

            If rbtnEmail.Checked = True Then
                txtSMSAPI.Text = "Email"
                txtSubject.Visible = True
                txtUserName.Visible = True
                txtpassword.Visible = True
                LabelDCS9.Visible = True
                LabelDCS10.Visible = True
                Loadwindow(True, 4)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TableLayoutPanelDCS1_Paint(sender As Object, e As PaintEventArgs) Handles TableLayoutPanelDCS1.Paint

    End Sub

    Private Sub rbtnWhatsapp_MouseHover(sender As Object, e As EventArgs) Handles rbtnWhatsapp.MouseHover
        ToolTip1.Show("Click to get the WhatsApp Settings", rbtnWhatsapp)
    End Sub

    Private Sub rbtnSMS_MouseHover(sender As Object, e As EventArgs) Handles rbtnSMS.MouseHover
        ToolTip1.Show("Click to get the SMS Settings", rbtnSMS)
    End Sub

    Private Sub rbtnEmail_MouseHover(sender As Object, e As EventArgs) Handles rbtnEmail.MouseHover
        ToolTip1.Show("Click to get the Email Settings", rbtnEmail)
    End Sub

    Private Sub btnaddSMStoGrid_MouseHover(sender As Object, e As EventArgs) Handles btnaddSMStoGrid.MouseHover
        ToolTip1.Show("Click to add messaging template to grid", btnaddSMStoGrid)
    End Sub

    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        ToolTip1.Show("Click to save the messaging settings", btnSave)
    End Sub

    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        ToolTip1.Show("Click to close this window", btnClose)
    End Sub

    ''' <summary>
    ''' Credential fields and their labels are shown only when the email button is checked. This
    ''' runs whenever ClearControl or a click changes the WhatsApp button.
    ''' </summary>
    Private Sub rbtnWhatsapp_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnWhatsapp.CheckedChanged
        Dim blnShow As Boolean = Not rbtnWhatsapp.Checked AndAlso rbtnEmail.Checked
        txtUserName.Visible = blnShow
        txtpassword.Visible = blnShow
        LabelDCS9.Visible = blnShow
        LabelDCS10.Visible = blnShow
    End Sub

    Private Sub LabelDCS9_Click(sender As Object, e As EventArgs) Handles LabelDCS9.Click

    End Sub

    Private Sub LabelDCS10_Click(sender As Object, e As EventArgs) Handles LabelDCS10.Click

    End Sub
End Class
