' Supports a ledger entry form: it checks opening-balance grid dates against the financial year
' start, finds tree nodes by exact text, opens the analysis and opening-balance views, fills
' Unicode name fields by translation on focus, and checks mobile numbers against existing ledgers.
' SearchTheTreeView and RecursiveSearch share the NodesThatMatch list, which must be cleared
' before each search. txtName.Tag carries the ledger id that both the analysis button and the
' edit-mode mobile check read.
Imports ZensaNo.DCS.GoogleTranslator
Imports System.Net.Mail
Partial Public Class frmLedger
    Inherits System.Windows.Forms.Form

#Region "Variable  Declaration"

#Region "dgvOpening_CellLeave"

    ''' <summary>
    ''' Runs whenever focus leaves any cell of the opening grid. Column 1 holds the invoice date,
    ''' and column 0 must have a value for the format check to apply. The total is recalculated only
    ''' when neither check exits early.
    ''' </summary>
    Private Sub dgvOpening_CellLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOpening.CellLeave
        Try
            ' A row with column 0 or column 1 blank passes this check, so partly filled rows are
            ' not reported.
            If Not IsDate(dgvOpening.Rows(e.RowIndex).Cells(1).Value) And dgvOpening.Rows(e.RowIndex).Cells(1).Value <> Nothing And dgvOpening.Rows(e.RowIndex).Cells(0).Value <> Nothing Then
                MsgBox("Please enter valid Invdate in (DD-MMM-YYYY).", MsgBoxStyle.Information)
                Exit Sub
            End If
            If dgvOpening.Rows(e.RowIndex).Cells(1).Value <> Nothing Then
                ' The date is compared with the day before the financial year start. For a start
                ' of 1-Apr, 31-Mar passes and 1-Apr or later is rejected.
                If IsDate(dgvOpening.Rows(e.RowIndex).Cells(1).Value) AndAlso CDate(dgvOpening.Rows(e.RowIndex).Cells(1).Value).Date > DateAdd(DateInterval.Day, -1, DCSApp.FyStartDate).Date Then
                    MsgBox("Invalid Opening Date, Please select on or before FinYear Start Date.", MsgBoxStyle.Information)
                    Exit Sub
                End If
            End If
            CalcTotalOpenAmount()
        Catch ex As Exception
            ' Any exception in the checks or the total calculation is shown as a warning and not
            ' rethrown.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
#End Region


#Region "SearchTheTreeView"
    'Called by the treeview to get the treenode which it seeks

    Private Function SearchTheTreeView(ByVal TV As TreeView, ByVal TextToFind As String) As TreeNode
        ' The list is cleared first so that matches from an earlier search cannot be returned for
        ' this one.
        NodesThatMatch.Clear()

        For Each TN As TreeNode In TV.Nodes
            If TN.Text = TextToFind Then
                NodesThatMatch.Add(TN)
            End If
            ' TV.Nodes holds only top-level nodes, so each one's subtree is searched right after
            ' it. This gives depth-first pre-order: with root A having child "X" and a later root
            ' "X", the child is found first.
            RecursiveSearch(TN, TextToFind)
        Next

        If NodesThatMatch.Count > 0 Then
            ' Only the first match is returned, even though every matching node is collected.
            ' Nothing comes back when no node's text equals TextToFind.
            Return NodesThatMatch(0)
        Else
            Return Nothing
        End If
    End Function
#End Region

#Region "RecursiveSearch"

    'Function to recursively find the parent groups

    Private Sub RecursiveSearch(ByVal treeNode As TreeNode, ByVal TextToFind As String)

        ' Appends to the same NodesThatMatch list as the caller, visiting each child before that
        ' child's own descendants.
        For Each TN As TreeNode In treeNode.Nodes

            If TN.Text = TextToFind Then
                NodesThatMatch.Add(TN)
            End If
            RecursiveSearch(TN, TextToFind)
        Next

    End Sub
#End Region
#End Region




#Region "Event Handlers"
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' txtName.Tag holds the ledger id. Val yields 0 for non-numeric text, so nothing opens for
        ' an unsaved ledger.
        If Val(txtName.Tag.ToString) > 0 Then
            frmCustomerAnalysis.MdiParent = frmMDIParent
            frmCustomerAnalysis.Show()
            ' The window is shown before loadwindow is called with the id, so the data loads into
            ' a visible MDI child.
            frmCustomerAnalysis.loadwindow(Val(txtName.Tag.ToString))
            frmCustomerAnalysis.Focus()
        End If
    End Sub


#End Region

#Region "TextBoxEvents"
    Private Sub txtLedgerNameUnicode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLedgerNameUnicode.GotFocus
        Try

            ' The Unicode name is filled by translating the English name into the alternate
            ' language, but only when the field is empty. Text already typed there is left alone.
            If DCSApp.BLNUnicodeAutoConvert Then
                If DCSApp.Strlanguage <> DCSApp.StrAlternatelanguage Then
                    If txtLedgerNameUnicode.Text = "" Then
                        Dim objTranslate As New DCS.GoogleTranslator.Translator
                        txtLedgerNameUnicode.Text = objTranslate.translate1(txtName.Text, "English", DCSApp.StrAlternatelanguage, True).ToString
                    Else

                    End If
                Else
                    If txtLedgerNameUnicode.Text = "" Then
                        Dim objTranslate As New DCS.GoogleTranslator.Translator
                        txtLedgerNameUnicode.Text = objTranslate.translate1(txtName.Text, "English", DCSApp.StrAlternatelanguage, True).ToString
                    Else

                    End If
                End If

                ' When auto-convert is on, the field is trimmed on every focus, whether or not a
                ' translation was made.
                txtLedgerNameUnicode.Text = txtLedgerNameUnicode.Text.Trim()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub txtLedgerNameUnicode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLedgerNameUnicode.TextChanged

    End Sub
    Private Sub txtLedgerAliasNameUnicode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLedgerAliasNameUnicode.GotFocus
        Try

            ' Works like the name handler, but translates the alias name into the alias Unicode
            ' field.
            If DCSApp.BLNUnicodeAutoConvert Then
                If DCSApp.Strlanguage <> DCSApp.StrAlternatelanguage Then
                    If txtLedgerAliasNameUnicode.Text = "" Then
                        Dim objTranslate As New DCS.GoogleTranslator.Translator
                        txtLedgerAliasNameUnicode.Text = objTranslate.translate1(txtAliasName.Text, "English", DCSApp.StrAlternatelanguage, True).ToString
                    Else

                    End If
                Else
                    If txtLedgerAliasNameUnicode.Text = "" Then
                        Dim objTranslate As New DCS.GoogleTranslator.Translator
                        txtLedgerAliasNameUnicode.Text = objTranslate.translate1(txtAliasName.Text, "English", DCSApp.StrAlternatelanguage, True).ToString
                    Else

                    End If
                End If

                ' When auto-convert is on, the field is trimmed on every focus, whether or not a
                ' translation was made.
                txtLedgerAliasNameUnicode.Text = txtLedgerAliasNameUnicode.Text.Trim()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub txtLedgerAliasNameUnicode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLedgerAliasNameUnicode.TextChanged

    End Sub
#End Region

#Region "cboTaxParameterType_SelectedIndexChanged"

#End Region

#Region "cboTaxParameter_SelectedIndexChanged"
    Private Sub cboTaxParameterType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTaxParameterType.SelectedIndexChanged
    End Sub


    Private Sub cboTaxParameter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTaxParameter.SelectedIndexChanged
    End Sub


#End Region

    Private Sub tgsblnBank_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tgsblnBank.CheckedChanged
        ' The transaction commission label and field appear only while the ledger is marked as a
        ' bank.
        If tgsblnBank.Checked Then
            lblTransCommsn.Visible = True
            txtTransComn.Visible = True
        Else
            lblTransCommsn.Visible = False
            txtTransComn.Visible = False
        End If
    End Sub

    Private Sub txtOpen_TButtonClick(sender As Object, e As EventArgs) Handles txtOpen.TButtonClick

        ' The opening-balance panel opens only when cost centres are enabled. Otherwise the button
        ' does nothing.
        If DCSApp.BlnCostCentre Then

            PANELOpeningBalance.Visible = True
            PANELOpeningBalance.BringToFront()
            ' The panel is brought to the front before loadOpeningdetails fills it, so it covers
            ' the rest of the form.
            loadOpeningdetails()
        End If
    End Sub

    Private Sub txtOpen_TextChanged(sender As Object, e As EventArgs) Handles txtOpen.TextChanged

    End Sub

    Private Sub cboAccountGroup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboAccountGroup.SelectedIndexChanged


    End Sub

    Private Sub btnOkOpen_MouseHover(sender As Object, e As EventArgs) Handles btnOkOpen.MouseHover
        ToolTip1.Show("Click here to enter opening balance", btnOkOpen)
    End Sub

    Private Sub BtnCancel_MouseHover(sender As Object, e As EventArgs) Handles BtnCancel.MouseHover
        ToolTip1.Show("Click here to close this window", BtnCancel)
    End Sub


    Private Sub btnMasterSettings_MouseHover(sender As Object, e As EventArgs) Handles btnMasterSettings.MouseHover
        ToolTip1.Show("Click here to open ledger settings", btnMasterSettings)
    End Sub

    Private Sub Button3_MouseHover(sender As Object, e As EventArgs) Handles Button3.MouseHover
        ToolTip1.Show("Click here to open the ledger analysis", Button3)
    End Sub

    Private Sub CmdClose_MouseHover(sender As Object, e As EventArgs) Handles CmdClose.MouseHover
        ToolTip1.Show("Click here to close this window", CmdClose)
    End Sub


    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        ToolTip1.Show("Click here to save supplier/customer.f5 is the keyboard shortcut", btnSave)
    End Sub

    Private Sub cmdSearch_MouseHover(sender As Object, e As EventArgs) Handles cmdSearch.MouseHover
        ToolTip1.Show("Click here to open the search window", cmdSearch)
    End Sub

    Private Sub dgvOpening_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvOpening.CellContentClick

    End Sub

    Private Sub TgsSmswelcom_CheckedChanged(sender As Object, e As EventArgs) Handles TgsSmswelcom.CheckedChanged

    End Sub

    Private Sub cmbState_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbState.SelectedIndexChanged

    End Sub

    Private Sub txtContactPerson_TextChanged(sender As Object, e As EventArgs) Handles txtContactPerson.TextChanged

    End Sub

    Private Sub frmLedger_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint

    End Sub

    Private Sub frmLedger_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Try
            ' The opening panel is kept at the form's top-left corner with fixed margins. A
            ' 800x600 form gives a 750x500 panel. Errors during resizing are ignored.
            PANELOpeningBalance.Top = 0
            PANELOpeningBalance.Height = Me.Height - 100
            PANELOpeningBalance.Left = 0
            PANELOpeningBalance.Width = Me.Width - 50
        Catch ex As Exception

        End Try

    End Sub


    Private Sub txtmobile_TextChanged(sender As Object, e As EventArgs) Handles txtmobile.TextChanged

    End Sub

    Private Sub txtmobile_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtmobile.Validating
        Try
            'validate mobile nO
            If txtmobile.Text.Length < 5 Then
                ' Numbers shorter than 5 characters are not checked at all.
                Exit Sub
            End If
            Dim msqlcontrol As New sqlControl
            Dim sqlstr As String = ""
            If MblnEditMode Then
                ' In edit mode, the ledger's own LID from txtName.Tag is excluded, so a ledger
                ' being saved with its current number does not match itself. Single quotes are
                ' doubled so the number fits inside the SQL string literal.
                sqlstr = "select LEdgerName from tblledger where LID<>" & Val(txtName.Tag.ToString) & " and mobileno='" & txtmobile.Text.Replace("'", "''") & "'"
            Else
                sqlstr = "select LEdgerName from tblledger where mobileno='" & txtmobile.Text.Replace("'", "''") & "'"
            End If
            msqlcontrol.Open(sqlstr)

            ' In warn mode the user may keep a duplicate number. Answering No sets e.Cancel, which
            ' keeps focus in the field.
            If mBlnWarnDuplicateMobileNo Then
                If Not msqlcontrol.eof Then
                    If MsgBox("This mobile number has been used for " & msqlcontrol("ledgername") & ". Duplicate ledger warning enabled . you can continue if required. Click yes to continue", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Duplicate ledger warning enabled") = MsgBoxResult.No Then
                        e.Cancel = True
                    End If
                End If
            End If
            ' Block mode is checked separately, so if both flags are set, both prompts can appear
            ' one after the other. Yes clears the number, and No cancels validation so focus
            ' stays.
            If MBlnBlockDuplicateMobileNo = True Then
                If Not msqlcontrol.eof Then
                    If MsgBox("This mobile number has been used for " & msqlcontrol("ledgername") & " Duplicate ledger Blocking enabled . . Do you want to clear this number  ", MsgBoxStyle.YesNo + MsgBoxStyle.Critical) = MsgBoxResult.Yes Then
                        txtmobile.Text = ""
                    Else
                        e.Cancel = True
                    End If

                End If
            End If
        Catch ex As Exception

        End Try

    End Sub


End Class
