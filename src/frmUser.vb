''' <summary>
''' Maintains user accounts in tblUserMaster. On load it fills the lookup lists (cost centres, user
''' groups, mobile voucher types for each parent type, ledgers and weekdays), then calls Loadwindow
''' with a fixed user ID. Loadwindow records the mode in MblnEditMode and either clears the controls
''' or reads one user row into them. btnSave_Click reads that mode: a new user gets a duplicate-name
''' check, a fresh ID and an INSERT, while an existing user gets a duplicate check that skips its
''' own row and an UPDATE keyed by txtName.Tag. The shared sqlControl rs serves both reading a
''' record and executing the save, and key handlers let F5 save and Down arrow open the user search.
''' </summary>
Public Class frmUser
    ''' <summary>
    ''' True when an existing user is being edited; set only in Loadwindow and read by btnSave_Click
    ''' to pick UPDATE and closing the form over INSERT and clearing it for another entry.
    ''' </summary>
    Private MblnEditMode As Boolean
    ''' <summary>
    ''' Shared data object: Loadwindow opens the user row on it and btnSave_Click executes the built
    ''' INSERT or UPDATE on it.
    ''' </summary>
    Dim rs As New sqlControl
    Private Sub lblHintAnswer_Click(sender As Object, e As EventArgs) Handles lblHintAnswer.Click

    End Sub

    Private Sub frmUser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The checked list (saved as the CostCentre string) and the single combo (saved as
            ' selectedCCID) are both filled from the same cost-centre table.
            loadcontrol(chklCostCenter, "Select CCID,CCName,CCName from tblCostCentre ", False, False, False, False)
            loadcontrol(cboCostCentre, "Select CCID,CCName,CCName from tblCostCentre ", False, False, False, False)
            loadcontrol(cmbGroup, "Select ID,GROUPNAME from tblUserGroupMaster ", False, False, False, False)
            ' Each voucher combo lists only types flagged for mobile use, with a NULL flag counted
            ' as 0 by isnull, under one parent type: 14 for orders, 1 for sales, 3 for returns and
            ' 7 for receipts.
            loadcontrol(cmbOrderVchType, "select vchtypeid,vchtype from tblVchtype where isnull(blnMobileVoucher,0)=1 and  parentid=14", False, False, False, False)
            loadcontrol(cmbSaleVchType, "select vchtypeid,vchtype from tblVchtype where isnull(blnMobileVoucher,0)=1 and parentid=1", False, False, False, False)
            loadcontrol(cmbReturnVchType, "select vchtypeid,vchtype from tblVchtype where isnull(blnMobileVoucher,0)=1 and parentid=3", False, False, False, False)
            loadcontrol(cmbReceiptVchType, "select vchtypeid,vchtype from tblVchtype where isnull(blnMobileVoucher,0)=1 and parentid=7", False, False, False, False)

            ' A placeholder item is added to any voucher list the query left empty, so the later
            ' SelectedIndex = 0 in ClearControl and btnSave_Click has an item to select.
            If cmbOrderVchType.Items.Count = 0 Then
                cmbOrderVchType.AddItem("No Vouchers Configured for Mobile", 0, "", -1)
            End If
            If cmbSaleVchType.Items.Count = 0 Then
                cmbSaleVchType.AddItem("No Vouchers Configured for Mobile", 0, "", -1)
            End If
            If cmbReturnVchType.Items.Count = 0 Then
                cmbReturnVchType.AddItem("No Vouchers Configured for Mobile", 0, "", -1)
            End If
            If cmbReceiptVchType.Items.Count = 0 Then
                cmbReceiptVchType.AddItem("No Vouchers Configured for Mobile", 0, "", -1)
            End If
            ' Only ledgers in account group 20 are offered. The "<No Ledger>" entry is added after
            ' the query results and index 0 is then selected; btnSave_Click treats a ledger whose
            ' item data evaluates to 0 as no ledger.
            loadcontrol(cboUserLedger, "select LID,LName from tblLedger where AccountgroupID in (20) order by Lname", False, False, False, False)
            cboUserLedger.AddItem("<No Ledger>", 0, "0", 0)
            cboUserLedger.SelectedIndex = 0
            cmbOrderVchType.AutoCompleteSource = AutoCompleteSource.ListItems
            cmbOrderVchType.AutoCompleteMode = AutoCompleteMode.SuggestAppend

            ' The list is cleared before the seven days are added, so the days are not duplicated;
            ' the saved WorkingDays string comes from the data of the checked days.
            chklWorkingDays.Items.Clear()
            chklWorkingDays.AddItem("SUNDAY", 0, "SUNDAY")
            chklWorkingDays.AddItem("MONDAY", 1, "MONDAY")
            chklWorkingDays.AddItem("TUESDAY", 2, "TUESDAY")
            chklWorkingDays.AddItem("WEDNESDAY", 3, "WEDNESDAY")
            chklWorkingDays.AddItem("THURSDAY", 4, "THURSDAY")
            chklWorkingDays.AddItem("FRIDAY", 5, "FRIDAY")
            chklWorkingDays.AddItem("SATURDAY", 6, "SATURDAY")

            ' The string "0" is converted implicitly to the index 0, selecting the first group.
            cmbGroup.SelectedIndex = "0"
            ' The cost-centre list and its label show only when cost centres are enabled for the
            ' application, but the list's checked items are still written on every save.
            chklCostCenter.Visible = DCSApp.BlnCostCentre
            lblCostcenter.Visible = DCSApp.BlnCostCentre

            ' Opens in edit mode for UserID 7. If no such row exists, no control is filled, yet
            ' MblnEditMode stays True, so a save takes the UPDATE path.
            Loadwindow(True, 7)

            ' Set the language resources
            Dim lang As New mylanguage
            ' A failure in the translation step is shown on its own and does not reach the outer
            ' handler.
            Try
                lang.SetLanguageinForm(Me)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            'Language Translation END
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Permission is checked before any validation: UpdateEntry in edit mode, new_Entry
        ' otherwise. A refusal exits with nothing validated or saved.
        If CheckUserPermission(IIf(MblnEditMode, UserActivity.UpdateEntry, UserActivity.new_Entry), "User", False, "") = False Then Exit Sub
        Try
            ' Checks run in order (name, password, confirmation, ledger), and the first failure
            ' focuses its field and stops. The blank tests use Trim, so a password of only spaces
            ' is rejected, while the match test compares the untrimmed texts.
            If Trim(txtName.Text.ToString) = "" Then
                MessageBox.Show("Please Enter UserName")
                txtName.Focus()
                Exit Sub
            ElseIf Trim(txtPassword.Text.ToString) = "" Then
                MessageBox.Show("Please Enter Password")
                txtPassword.Focus()
                Exit Sub
            ElseIf Not txtPassword.Text = txtConfirmPassword.Text Then
                MessageBox.Show("Password Dosn't Match")
                txtPassword.Focus()
                Exit Sub
            ElseIf TgsUserLedger.Checked And Val(cboUserLedger.ItemData(cboUserLedger.SelectedIndex)) = 0 Then
                MessageBox.Show("You have enabled countermanagement for this user. Countermanagement requires a ledger for this user. Kindly create /select a ledger which is cerated under Employee")
                cboUserLedger.Focus()
                Exit Sub
            Else
                ' Any combo with no selection falls back to its first item, so the
                ' ItemData(SelectedIndex) reads below never get -1.
                If cmbSaleVchType.SelectedIndex < 0 Then cmbSaleVchType.SelectedIndex = 0
                If cmbReturnVchType.SelectedIndex < 0 Then cmbReturnVchType.SelectedIndex = 0
                If cmbOrderVchType.SelectedIndex < 0 Then cmbOrderVchType.SelectedIndex = 0
                If cmbReceiptVchType.SelectedIndex < 0 Then cmbReceiptVchType.SelectedIndex = 0
                If cboCostCentre.SelectedIndex < 0 Then cboCostCentre.SelectedIndex = 0
                Me.Cursor = Cursors.WaitCursor

                Dim strQry As String
                Dim Id As Integer
                Dim CostCenterID As Integer
                ' Val gives 0 when the cost-centre item data is not numeric.
                CostCenterID = Val(cboCostCentre.ItemData(cboCostCentre.SelectedIndex))
                Dim CostCentres As String
                CostCentres = chklCostCenter.GetCheckedItemDataString
                Dim WorkingDays As String
                WorkingDays = chklWorkingDays.GetCheckedItemDataString
                Dim passwordDEncrypted As String
                ' Only this encrypted form is written to Pwd; Loadwindow passes the stored value
                ' through DecryptData to refill both password boxes.
                passwordDEncrypted = EncryptData(txtPassword.Text.ToString)

                If MblnEditMode = False Then
                    Dim Dt As Integer
                    ' For a new user, any existing row with the same name returns a non-zero
                    ' UserID and blocks the insert. An empty lookup result becomes 0 through Val.
                    ' Apostrophes are doubled so names like O'Neil still match.
                    Dt = Val(GetTableValue("tblUserMaster", "UserID", "Where UserName='" & Replace(txtName.Text.ToString, "'", "''") & "' "))
                    If Not Dt = 0 Then
                        MessageBox.Show("UserName Exists.")
                        txtName.Focus()
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                    ' The new key comes from GetMaxID on tblUserMaster.UserID and is supplied
                    ' explicitly in the INSERT.
                    Id = GetMaxID("tblUserMaster", "UserID", "")

                    ' The values must stay in the same order as the column list. Status and
                    ' changepwdonlogon are 1 or 0 from the toggles, group, ledger and selectedCCID
                    ' go in unquoted, and the four voucher IDs are written quoted as text.
                    ' CostCentres and WorkingDays go in exactly as the checked lists produced
                    ' them.
                    strQry = "Insert Into tblUserMaster" & _
                    "(UserID,UserName,Pwd,GroupID,Status,changepwdonlogon,CostCentre,HintAnswer,HintQuestion,WorkingDays," & _
                    "OrderVchtypeIDs,SalesVchtypeIDs,SalesReturnVchtypeIDs,AccountsVchtypeIDs,userledgerID,selectedCCID)" & _
                    " values (" & Id & ",'" & Replace(txtName.Text.ToString, "'", "''") & "','" & passwordDEncrypted & "'," & cmbGroup.ItemData(cmbGroup.SelectedIndex) & "," & _
                    IIf(tgsAccessStatus.Checked = True, 1, 0) & "," & IIf(tgsChangePassword.Checked = True, 1, 0) & ",'" & CostCentres & _
                    "','" & Replace(txtHintAnswer.Text.ToString, "'", "''") & "','" & Replace(txtHintQuestion.Text.ToString, "'", "''") & _
                    "','" & WorkingDays & "','" & cmbOrderVchType.ItemData(cmbOrderVchType.SelectedIndex) & "','" & cmbSaleVchType.ItemData(cmbSaleVchType.SelectedIndex) & _
                    "','" & cmbReturnVchType.ItemData(cmbReturnVchType.SelectedIndex) & "','" & cmbReceiptVchType.ItemData(cmbReceiptVchType.SelectedIndex) & _
                    "'," & cboUserLedger.ItemData(cboUserLedger.SelectedIndex) & "," & CostCenterID & ")"

                Else
                    ' In edit mode the name must be unique among other users. The row being edited
                    ' (UserID held in txtName.Tag) is excluded, so keeping the same name passes.
                    Dim Dt As New sqlControl
                    Dt.AddParam("@UserName", txtName.Text.ToString)
                    Dt.AddParam("@UserID", Val(txtName.Tag.ToString))
                    Dt.Open("Select UserID from tblUserMaster Where UserName=@UserName and UserID<>@UserID")
                    If Not Dt.eof Then
                        MessageBox.Show("UserName Exists.")
                        txtName.Focus()
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                    ' Every column is rewritten, Pwd included, from the current controls. The row
                    ' is chosen by Val(txtName.Tag), which Loadwindow set from the loaded row.
                    ' Unlike the INSERT, userledgerID passes through Val here.
                    strQry = "Update tblUserMaster set " & _
                    "UserName = '" & Replace(txtName.Text.ToString, "'", "''") & "',Pwd='" & passwordDEncrypted & "',GroupID =" & cmbGroup.ItemData(cmbGroup.SelectedIndex) & ",Status=" & IIf(tgsAccessStatus.Checked = True, 1, 0) & _
                    ",changepwdonlogon=" & IIf(tgsChangePassword.Checked = True, 1, 0) & ",CostCentre='" & CostCentres & "',HintQuestion='" & Replace(txtHintQuestion.Text.ToString, "'", "''") & _
                    "',HintAnswer='" & Replace(txtHintAnswer.Text.ToString, "'", "''") & "',WorkingDays='" & WorkingDays & "',OrderVchtypeIDs='" & cmbOrderVchType.ItemData(cmbOrderVchType.SelectedIndex) & "',SalesVchtypeIDs='" & cmbSaleVchType.ItemData(cmbSaleVchType.SelectedIndex) & _
                    "',SalesReturnVchtypeIDs='" & cmbReturnVchType.ItemData(cmbReturnVchType.SelectedIndex) & "',AccountsVchtypeIDs='" & cmbReceiptVchType.ItemData(cmbReceiptVchType.SelectedIndex) & "',userledgerID=" & Val(cboUserLedger.ItemData(cboUserLedger.SelectedIndex)) & _
                    ",selectedCCID=" & CostCenterID & " where UserID =" & Val(txtName.Tag.ToString)
                End If
                ' An exception here goes to the catch below, which shows the message and restores
                ' the cursor; the form keeps its values.
                rs.Execute(strQry)
                ' After a new user the form is cleared for the next entry, because
                ' Loadwindow(False) calls ClearControl; after an edit it closes.
                If MblnEditMode = False Then
                    Loadwindow(False, 0)
                Else
                    Me.Close()
                End If
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' The mode is stored before the read, so it is recorded even if the read fails. When RefId
    ''' matches no row, every control keeps its previous value.
    ''' </summary>
    Public Sub Loadwindow(ByRef blnEditMode As Boolean, Optional RefId As Integer = 0)
        MblnEditMode = blnEditMode

        Try
            If MblnEditMode = True Then
                rs.Open("select * from tblUserMaster where UserID =" & RefId)
                If Not rs.eof Then
                    ' The UserID kept in Tag is what the edit-mode duplicate check and the UPDATE
                    ' later use.
                    txtName.Tag = rs.fields("UserID")
                    txtName.Text = rs.fields("UserName")
                    txtPassword.Text = DecryptData(rs.fields("Pwd"))
                    txtConfirmPassword.Text = DecryptData(rs.fields("Pwd"))
                    ' A stored 1 checks the toggle; any other value leaves it unchecked.
                    tgsAccessStatus.Checked = IIf(rs.fields("Status") = 1, True, False)
                    tgsChangePassword.Checked = IIf(rs.fields("changepwdonlogon") = 1, True, False)
                    txtHintAnswer.Text = rs.fields("HintAnswer")
                    txtHintQuestion.Text = rs.fields("HintQuestion")
                    ' The stored CostCentre and WorkingDays strings are handed back to the checked
                    ' lists, the reverse of GetCheckedItemDataString in btnSave_Click.
                    chklCostCenter.SelectItem(rs.fields("CostCentre"), True)
                    chklWorkingDays.SelectItem(rs.fields("WorkingDays"), True)
                    cmbGroup.SelectItem(rs("GroupID").ToString)
                    ' The voucher IDs are stored as text, so Val converts them before selection;
                    ' for example "5" becomes 5 and an empty value becomes 0.
                    cmbOrderVchType.SelectItem(Val(rs("OrderVchtypeIDs")))
                    cmbSaleVchType.SelectItem(Val(rs("SalesVchtypeIDs")))
                    cmbReturnVchType.SelectItem(Val(rs("SalesReturnVchtypeIDs")))
                    cmbReceiptVchType.SelectItem(Val(rs("AccountsVchtypeIDs")))
                    cboUserLedger.SelectItem(Val(rs("userledgerID")))
                    cboCostCentre.SelectItem(Val(rs("SelectedCCID")))
                    ' The ledger toggle follows the stored ledger: any non-zero ID turns it on,
                    ' which through TgsUserLedger_CheckedChanged shows the ledger combo and
                    ' button.
                    If Val(rs("userledgerID")) <> 0 Then
                        TgsUserLedger.Checked = True
                    Else
                        TgsUserLedger.Checked = False
                    End If
                End If
            Else
                ClearControl()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the form to new-user defaults: Tag 0, access on, password change off, no days or cost
    ''' centres checked, and the first item in each group, voucher and ledger combo.
    ''' </summary>
    Private Sub ClearControl()
        Try
            ' Tag 0 marks that no saved row is loaded.
            txtName.Tag = 0
            txtName.Text = ""
            txtPassword.Text = ""
            txtConfirmPassword.Text = ""
            cmbGroup.Text = ""
            tgsAccessStatus.Checked = True
            tgsChangePassword.Checked = False
            txtHintAnswer.Text = ""
            txtHintQuestion.Text = ""
            chklWorkingDays.ClearSelected()
            txtName.Focus()
            cmbGroup.SelectedIndex = "0"
            chklCostCenter.ClearSelected()
            cmbOrderVchType.SelectedIndex = 0
            cmbSaleVchType.SelectedIndex = 0
            cmbReturnVchType.SelectedIndex = 0
            cmbReceiptVchType.SelectedIndex = 0
            cboUserLedger.SelectedIndex = 0
            ' If the toggle was on, unchecking it raises CheckedChanged, which hides the ledger
            ' combo and button.
            TgsUserLedger.Checked = False
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Try
            ' The confirmation is asked only when a name has been typed; an empty form closes at
            ' once.
            If Not Trim(txtName.Text.ToString) = "" Then
                If MsgBox("You Are About To Close The Window.Are You Sure?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Me.Close()
                End If
            Else
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub frmUser_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            ' F5 goes through the same save path as the button, permission check included.
            If e.KeyCode = Keys.F5 Then btnSave_Click(Me, e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Try
            ' Lists every user ordered by name, with no initial filter text.
            ShowSearch(Me, "select UserID,Username from tblusermaster order by Username", "User", 0, "", "", Date.MinValue, Date.MinValue)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub txtConfirmPassword_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub tgsAccessStatus_KeyDown(sender As Object, e As KeyEventArgs) Handles tgsAccessStatus.KeyDown
        KeyDownCode(e)
    End Sub

    Private Sub tgsChangePassword_KeyDown(sender As Object, e As KeyEventArgs) Handles tgsChangePassword.KeyDown
        KeyDownCode(e)
    End Sub

    Private Sub chklCostCenter_KeyDown(sender As Object, e As KeyEventArgs) Handles chklCostCenter.KeyDown
        KeyDownCode(e)
    End Sub

    Private Sub chklWorkingDays_KeyDown(sender As Object, e As KeyEventArgs) Handles chklWorkingDays.KeyDown
        KeyDownCode(e)
    End Sub

    Private Sub txtPassword_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPassword.KeyDown
        Try
            ' This only shows a notification and does not keep focus in the box; btnSave_Click
            ' still rejects a blank password.
            If txtPassword.Text = "" Then
                If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Tab Then
                    Dim nwindow As New notifier
                    nwindow.shownotification("Change Password", "You Can't Leave This Empty")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub txtConfirmPassword_KeyDown(sender As Object, e As KeyEventArgs) Handles txtConfirmPassword.KeyDown
        Try
            ' The mismatch notice appears only on Return or Tab, and only when a password has been
            ' entered; the Validating handler below checks again on leaving the box.
            If Not txtPassword.Text = "" Then
                If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Tab Then
                    If txtConfirmPassword.Text <> txtPassword.Text Then
                        Dim nwindow As New notifier
                        nwindow.shownotification("Change Password", "These Password Don't Match.Try Again")
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub lbtnShowUserActivity_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbtnShowUserActivity.LinkClicked

    End Sub

    Private Sub txtName_KeyDown(sender As Object, e As KeyEventArgs) Handles txtName.KeyDown
        Try
            ' Down arrow opens the user search, passing the typed name when there is one and an
            ' empty string otherwise.
            If (e.KeyCode = Keys.Down) Then
                If Not txtName.Text = "" Then
                    ShowSearch(Me, "select UserID,Username from tblusermaster order by Username", "User", 0, txtName.Text, "", Date.MinValue, Date.MinValue)
                Else
                    ShowSearch(Me, "select UserID,Username from tblusermaster order by Username", "User", 0, "", "", Date.MinValue, Date.MinValue)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub txtName_TextChanged(sender As Object, e As EventArgs) Handles txtName.TextChanged

    End Sub

    Private Sub txtConfirmPassword_TextChanged_1(sender As Object, e As EventArgs) Handles txtConfirmPassword.TextChanged

    End Sub

    Private Sub txtConfirmPassword_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtConfirmPassword.Validating
        Try
            ' On a mismatch the confirmation box is emptied and refocused, so it must be retyped
            ' before the passwords can match.
            If txtPassword.Text <> txtConfirmPassword.Text Then
                MessageBox.Show("Password Dosn't Match", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtConfirmPassword.Text = ""
                txtConfirmPassword.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub btnLedger_Click(sender As Object, e As EventArgs) Handles btnLedger.Click
        Try
            ' Opens the ledger form as an MDI child, hands it cboUserLedger through ControlPassed,
            ' and calls Loadwindow in new-entry mode after Show.
            Dim f As New frmLedger
            f.MdiParent = frmMDIParent
            f.ControlPassed = cboUserLedger
            f.Show()
            f.Loadwindow(False, 0, "")
            f.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The ledger combo and button are visible only while the toggle is on. btnSave_Click demands a
    ''' ledger only in that state, but it writes whichever ledger is selected either way.
    ''' </summary>
    Private Sub TgsUserLedger_CheckedChanged(sender As Object, e As EventArgs) Handles TgsUserLedger.CheckedChanged
        If TgsUserLedger.Checked = True Then
            cboUserLedger.Visible = True
            btnLedger.Visible = True
        Else
            cboUserLedger.Visible = False
            btnLedger.Visible = False

        End If
    End Sub
End Class
