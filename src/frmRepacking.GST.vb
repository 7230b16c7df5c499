' Item search, item filling and message-settings lookup for the repacking voucher form. The
' finished-product, raw-material and scrap tabs share one search popup: panelsearch holds the
' dgvSubMenu list, and ShowSubWindow is called with the typed text. Typing in a tab's search box
' refreshes that list, and Enter either loads the chosen item through FillItem and moves focus to
' that tab's quantity box or reopens the list. What Enter does depends on
' mytrans.IntSmartSearchBehavourMode. Arrow keys move the list selection while focus stays in the
' text box, and PageUp/PageDown cycle cboSearchType. A slab-string parser maps a rate to a tax
' class, and a lookup reads messaging credentials and message templates from tblMessagingMaster
' for a voucher type.
Imports System
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Data.SqlClient

Partial Public Class frmRepacking
    Inherits System.Windows.Forms.Form

#Region "email "

    ''' <summary>
    ''' Fills the ByRef outputs from the tblMessagingMaster row for this voucher type, with "On
    ''' Making Transaction" as the sending scenario. strType picks which messaging app is queried:
    ''' "EMAIL", "SMS" or "WHATSAPP". UserName always goes to strEmailAddress and Password to
    ''' StrEmailPassword, even for SMS and WhatsApp. If IntVchTypeId is 0, or strType matches none
    ''' of the three, no query runs and every ByRef argument keeps the value the caller passed in.
    ''' </summary>
    Private Sub GetEmailIDwithPassword(ByVal strType As String, ByVal IntVchTypeId As Integer, ByRef strEmailAddress As String, ByRef StrEmailPassword As String, ByRef StrMessageBody As String, Optional ByRef StrSubject As String = "", Optional ByRef StrAPI As String = "")
        Try
            Dim sqlc As New sqlControl
            ' A zero voucher type skips all lookups, so callers should clear their output
            ' variables beforehand if they rely on them being blank.
            If Not Val(IntVchTypeId) = 0 Then
                ' The email row supplies a subject but no API, so StrAPI is forced to an empty
                ' string.
                If strType = "EMAIL" Then
                    sqlc.Open("Select UserName, Password ,MessageBody,MessageSubject from tblMessagingMaster where vchtypeids in ('" & IntVchTypeId & "') and MessagingAppName = 'Gmail Sharing Settings' and API= 'Email' and SendingScenarios = 'On Making Transaction'")
                    If Not sqlc.eof Then
                        strEmailAddress = sqlc("UserName").ToString
                        StrEmailPassword = sqlc("Password").ToString
                        StrMessageBody = sqlc("MessageBody".ToString)
                        StrSubject = sqlc("MessageSubject").ToString
                        StrAPI = ""
                    Else
                        strEmailAddress = ""
                        StrEmailPassword = ""
                        StrMessageBody = ""
                        StrSubject = ""
                        StrAPI = ""
                    End If
                ElseIf strType = "SMS" Then
                    sqlc.Open("Select UserName, Password ,MessageBody,API from tblMessagingMaster where vchtypeids in ('" & IntVchTypeId & "') and MessagingAppName = 'SMS ( Short Messaging Service) API'  and SendingScenarios = 'On Making Transaction'")
                    If Not sqlc.eof Then
                        strEmailAddress = sqlc("UserName").ToString
                        StrEmailPassword = sqlc("Password").ToString
                        StrMessageBody = sqlc("MessageBody").ToString
                        StrSubject = ""
                        StrAPI = sqlc("API").ToString
                    Else
                        strEmailAddress = ""
                        StrEmailPassword = ""
                        StrMessageBody = ""
                        StrSubject = ""
                        StrAPI = ""
                    End If
                ElseIf strType = "WHATSAPP" Then
                    sqlc.Open("Select UserName, Password ,MessageBody,API from tblMessagingMaster where vchtypeids in ('" & IntVchTypeId & "') and MessagingAppName = 'WhatsApp Messaging App API' and SendingScenarios = 'On Making Transaction'")
                    If Not sqlc.eof Then
                        strEmailAddress = sqlc("UserName").ToString
                        StrEmailPassword = sqlc("Password").ToString
                        StrMessageBody = sqlc("MessageBody").ToString
                        StrSubject = ""
                        StrAPI = sqlc("API").ToString
                    Else
                        strEmailAddress = ""
                        StrEmailPassword = ""
                        StrMessageBody = ""
                        StrSubject = ""
                        StrAPI = ""
                    End If
                End If
            End If


            sqlc.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.MySettings.Default.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try
    End Sub
#End Region
#Region "item tax from slab percentage"
    ''' <summary>
    ''' Returns the IGST percentage of the tax class whose rate band contains rate. slabtaxString
    ''' must hold at least four segments separated by "//". Each segment has the form
    ''' low&lt;-&gt;high&lt;-&gt;taxClassId. For example, a segment "0&lt;-&gt;999&lt;-&gt;4" with
    ''' rate 500 selects class 4, and the function then returns that class's IGSTTaxPer.
    ''' </summary>
    Private Function getSlabbasedTaxRate(ByVal slabtaxString As String, ByVal rate As Double) As Double
        Try
            Dim str() As String
            Dim strSlabMain(4), strSlabCurrent(4) As String
            Dim intSlabTaxClassId As Long
            ' If fewer than four segments, or fewer than three "<->" parts in a segment, are
            ' present, an index error is raised inside the Try. The empty Catch absorbs it, so the
            ' function returns its default of 0.
            str = Split(slabtaxString, "//")
            strSlabMain(0) = str(0)
            strSlabMain(1) = str(1)
            strSlabMain(2) = str(2)
            strSlabMain(3) = str(3)
            Dim rate1 As Double = rate

            Dim k As Integer
            Dim i As Long
            Dim str1() As String
            ' The bands are scanned in order 0 to 3, and both ends of each band are inclusive. A
            ' rate that lies on a boundary shared by two bands therefore takes the earlier band.
            For i = 0 To 3
                str1 = Split(str(i), "<->")
                ' Val turns non-numeric text in a band limit into 0, so a blank low bound behaves
                ' as 0.
                If rate1 >= Val(str1(0)) And rate1 <= Val(str1(1)) Then
                    k = i
                    intSlabTaxClassId = Val(str1(2))
                    Exit For
                End If
            Next
            ' When no band matches, intSlabTaxClassId is still 0 and tax class 0 is what gets
            ' looked up.
            Dim sqlc As New sqlControl
            sqlc.Open("select  * from tbltaxclass where TaxClassID=" & Val(intSlabTaxClassId))
            If Not sqlc.eof Then
                getSlabbasedTaxRate = Val(sqlc!IGSTTaxPer)
                getSlabbasedTaxRate = Val(sqlc!IGSTTaxPer)

            Else
                ' If the tax class is not found, the rate is 0.
                getSlabbasedTaxRate = 0
            End If
            sqlc.Close()
        Catch ex As Exception

        End Try
    End Function

#End Region
    Private Sub btnVersion_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVersion.MouseHover
        ' The tooltip text is set on each hover, so the wording can be changed here without
        ' touching the designer.
        ToolTip1.SetToolTip(Me.btnVersion, "Click here for Print Settings")
    End Sub

    Private Sub btnsettings_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnsettings.MouseHover
        ToolTip1.SetToolTip(Me.btnsettings, "Click here for Voucher type / Settings")
    End Sub

    Private Sub btnEdit_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit.MouseHover
        ToolTip1.SetToolTip(Me.btnEdit, "Click here for loading general EDIT window")
    End Sub

    Private Sub btngrid_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btngrid.MouseHover
        ToolTip1.SetToolTip(Me.btngrid, "Click here for watching Expanded View of items grid")
    End Sub
    Private Sub dtpVchDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpVchDate.ValueChanged

    End Sub
    Private Sub BtnAllShow_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAllShow.CheckedChanged

    End Sub

    Private Sub cmbCostCentre_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbCostCentre.KeyDown
        ' Enter in the cost-centre combo moves focus to LabelDCS3 instead of letting the key go to
        ' the combo.
        If e.KeyCode = Keys.Enter Then
            LabelDCS3.Focus()
            Exit Sub
        End If
    End Sub
    Private Sub cmbCostCentre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCostCentre.SelectedIndexChanged

    End Sub

    Private Sub dgvSubMenu_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSubMenu.CellContentClick

    End Sub
    ''' <summary>
    ''' Enter in the popup list sends the chosen item back to the search box of the active tab.
    ''' Column 1 of the selected row, its display text, is copied into that box and the list is
    ''' refreshed for it. Focus then returns to the box and a synthetic Enter is sent so that box's
    ''' KeyDown handler loads the item. The scrap tab is served only when mytrans.blnshowscrap is
    ''' set.
    ''' </summary>
    Private Sub dgvSubMenu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvSubMenu.KeyDown
        If e.KeyCode = Keys.Enter Then
            Try
                If tabItems.SelectedTab Is tpgFinishedProduct Then
                    ' Writing the text box raises its TextChanged handler, which may already call
                    ' ShowSubWindow before this explicit call does.
                    txtSearch.Text = dgvSubMenu.Rows(dgvSubMenu.SelectedCells(0).RowIndex).Cells(1).Value.ToString
                    ShowSubWindow(txtSearch.Text)
                    txtSearch.Focus()

                    ' SendKeys queues the keystroke, so it is processed after this handler returns
                    ' and focus has moved to txtSearch.
                    SendKeys.Send("{ENTER}")
                ElseIf tabItems.SelectedTab Is tpgRawMaterials Then
                    txtSearchRaw.Text = dgvSubMenu.Rows(dgvSubMenu.SelectedCells(0).RowIndex).Cells(1).Value.ToString
                    ShowSubWindow(txtSearchRaw.Text)
                    txtSearchRaw.Focus()

                    SendKeys.Send("{ENTER}")
                ElseIf mytrans.blnshowscrap Then
                    If tabItems.SelectedTab Is tpgScrap Then
                        txtSearchScrap.Text = dgvSubMenu.Rows(dgvSubMenu.SelectedCells(0).RowIndex).Cells(1).Value.ToString
                        ShowSubWindow(txtSearchScrap.Text)
                        txtSearchScrap.Focus()

                        SendKeys.Send("{ENTER}")
                    End If
                End If
            Catch ex As Exception
            End Try
            ' Stops the grid's own Enter handling, which would otherwise move the selection to the
            ' next row.
            e.SuppressKeyPress = True

        End If
    End Sub

    Private Sub dgvCalculation_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCalculation.CellContentClick

    End Sub

#Region "Repacking Raw txtSearchRaw kEYDOWN oR gOTFOCUS"
    ''' <summary>
    ''' Ensures both Tags hold 0 rather than Nothing before the KeyDown and FillItem code reads them
    ''' through Val. A Tag that is already set, including the "" written by TextChanged, is left as
    ''' it is.
    ''' </summary>
    Private Sub txtSearchRaw_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchRaw.GotFocus
        Try
            If txtItemNameRaw.Tag Is Nothing Then
                txtItemNameRaw.Tag = 0
            End If
            If txtSearchRaw.Tag Is Nothing Then
                txtSearchRaw.Tag = 0
            End If

            ToolTip1.SetToolTip(Me.txtSearchRaw, "Press any key to start searching or Press Down arrow to load Virtua Search")
            textboxgotfocus(txtSearchRaw)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Handles keys in the raw-material search box in two stages. The first Try handles function
    ''' keys, Enter-to-load and opening the popup. The second Try moves the popup selection with the
    ''' arrow keys and cycles the search type. Either stage can end the handler early through Exit
    ''' Sub.
    ''' </summary>
    Public Sub txtSearchRaw_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearchRaw.KeyDown
        Try
            ' The F3/F4/F8/F6 shortcuts act on the popup's own buttons, so they are ignored while
            ' the popup is hidden.
            If e.KeyCode = Keys.F3 And panelsearch.Visible = True Then
                btnNew_Click(sender, e)
            ElseIf e.KeyCode = Keys.F4 And panelsearch.Visible = True Then
                btnItemEdit_Click(sender, e)
            ElseIf e.KeyCode = Keys.F8 And panelsearch.Visible = True Then
                BTNrEFRESHsUBWINDOW_Click(sender, e)
            ElseIf e.KeyCode = Keys.F6 And panelsearch.Visible = True Then
                btnView_Click(sender, e)
            ElseIf e.KeyCode = Keys.Enter Then
                ' Enter with an empty box and no popup open shows a notification and stops there,
                ' so FillItem is never called with nothing to search.
                If txtSearchRaw.Text.Trim = "" And panelsearch.Visible = False Then
                    Dim nf As New notifier
                    nf.shownotification("Searching items", "Could not find any item")
                    Exit Sub
                End If
                ' Mode 0 always takes the item id from column 0 of the list row. If nothing is
                ' selected, the first row is used. If the list is empty, nothing happens.
                If mytrans.IntSmartSearchBehavourMode = 0 Then
                    panelsearch.Visible = False
                    If dgvSubMenu.Rows.Count = 0 Then Exit Sub
                    If dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True
                    txtSearchRaw.Tag = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
                    If FillItem("", 0, Val(txtSearchRaw.Tag), "") = True Then
                        panelsearch.Visible = False
                        txtQtyRaw.Focus()
                    End If
                    panelsearch.Visible = False

                ElseIf mytrans.IntSmartSearchBehavourMode = 1 Then
                    If panelsearch.Visible AndAlso dgvSubMenu.Rows.Count > 0 AndAlso dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True
                    If panelsearch.Visible AndAlso dgvSubMenu.SelectedRows.Count > 0 Then txtSearchRaw.Tag = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
                    If FillItem(txtSearchRaw.Text, 0, Val(txtSearchRaw.Tag), "") = True Then
                        panelsearch.Visible = False
                        txtQtyRaw.Focus()
                    Else
                        ShowSubWindow(txtSearchRaw.Text)
                    End If

                ElseIf mytrans.IntSmartSearchBehavourMode = 2 Then
                    If panelsearch.Visible AndAlso dgvSubMenu.Rows.Count > 0 AndAlso dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True
                    If panelsearch.Visible AndAlso dgvSubMenu.SelectedRows.Count > 0 Then txtSearchRaw.Tag = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
                    If mytrans.BCString = "" Then
                    End If
                    If FillItem("", 0, Val(txtSearchRaw.Tag), txtSearchRaw.Text) = True Then
                        panelsearch.Visible = False
                        txtQtyRaw.Focus()
                    Else
                        If DGVBatch.Visible = True Then
                        Else
                            ShowSubWindow(txtSearchRaw.Text)
                        End If
                    End If
                End If

            End If
            ' The arrow keys open the item popup only while no batch grid is shown. In that state
            ' Up and Down belong to the batch grid.
            If DGVBatch.Visible = False Then
                ' Key values 40 and 38 are the Down and Up arrow keys.
                If e.KeyValue = 40 Or e.KeyValue = 38 Then
                    panelsearch.Visible = True
                    panelsearch.BringToFront()
                    ShowSubWindow(txtSearchRaw.Text)
                End If
                If e.KeyCode = Keys.Enter Then
                    ' In Enter mode 2 the line is committed at once through btnFill_Click. Exit
                    ' Sub then skips the list-navigation stage below.
                    If mytrans.intEnterKeyBehavourMode = 2 Then ''save on enter key press
                        btnFill_Click(sender, e)
                        Exit Sub
                    End If
                End If
            Else

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

        Try
            Dim txt As TextBox
            txt = sender

            Dim ii As Integer
            If panelsearch.Visible = True Then
                ' An empty list leaves the handler here, before any row index is read.
                If dgvSubMenu.Rows.Count = 0 Then Exit Sub
                If dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True
                ' The Down arrow moves one row down, and from the last row it wraps to row 0
                ' because ii keeps its initial value of 0. With 5 rows and row 4 selected, row 0
                ' becomes selected.
                If e.KeyValue = 40 Then
                    If dgvSubMenu.SelectedRows(0).Index < dgvSubMenu.RowCount - 1 Then ii = dgvSubMenu.SelectedRows(0).Index + 1
                    dgvSubMenu.ClearSelection()
                    If ii > -1 Then dgvSubMenu.Rows(ii).Selected = True
                    ' Marking the key handled keeps the arrow from also moving the caret in the
                    ' text box.
                    e.Handled = True
                ElseIf e.KeyValue = 38 Then
                    ' The Up arrow moves one row up and is clamped at 0. From row 0 the index
                    ' would be -1, so the selection stays on row 0.
                    If dgvSubMenu.SelectedRows(0).Index < dgvSubMenu.RowCount Then ii = dgvSubMenu.SelectedRows(0).Index - 1
                    If ii < 0 Then ii = 0
                    dgvSubMenu.ClearSelection()
                    If ii > -1 Then dgvSubMenu.Rows(ii).Selected = True
                    e.Handled = True
                End If
                ' Column 1 of the newly selected row, the text shown in the list, is echoed in
                ' lblSelected.
                lblSelected.Text = dgvSubMenu.SelectedRows(0).Cells(1).Value
                ' When the row below the selection is scrolled out of view, the selected row
                ' becomes the first displayed row. This keeps the highlighted row visible as Down
                ' is pressed repeatedly.
                If dgvSubMenu.SelectedRows(0).Index + 1 < dgvSubMenu.Rows.Count AndAlso Not dgvSubMenu.Rows(dgvSubMenu.SelectedRows(0).Index + 1).Displayed Then
                    dgvSubMenu.FirstDisplayedScrollingRowIndex = dgvSubMenu.SelectedRows(0).Index
                End If
                ' PageDown and PageUp step through cboSearchType while the popup is open. Changing
                ' that combo selects a different search field.
                If e.KeyCode = Keys.PageDown Then
                    If cboSearchType.SelectedIndex < cboSearchType.Items.Count - 1 Then
                        cboSearchType.SelectedIndex = cboSearchType.SelectedIndex + 1
                    Else
                        cboSearchType.SelectedIndex = 0
                    End If
                ElseIf e.KeyCode = Keys.PageUp Then
                    If cboSearchType.SelectedIndex > 0 Then
                        cboSearchType.SelectedIndex = cboSearchType.SelectedIndex - 1
                    Else
                        ' PageDown wraps from the last search type to index 0, and PageUp from
                        ' index 0 to the last entry.
                        cboSearchType.SelectedIndex = cboSearchType.Items.Count - 1
                    End If
                End If
            End If
        Catch ex As Exception
            ' Errors whose message contains "Index" are swallowed silently, for example when a
            ' selection briefly disappears while the list refreshes. Any other error is shown to
            ' the user.
            If InStr(ex.Message, "Index") > 0 Then
            Else
                System.Windows.Forms.MessageBox.Show(ex.Message, My.MySettings.Default.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub
    Private Sub txtSearchRaw_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchRaw.LostFocus

        ' The shared lost-focus helper is the counterpart of textboxgotfocus called on entry.
        textboxlostfocus(txtSearchRaw)
    End Sub
    Private Sub txtSearchRaw_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchRaw.MouseHover
        ToolTip1.SetToolTip(Me.txtSearchRaw, "Press Down arrow to load Virtua Search")
    End Sub
#End Region
    Private Sub txtSearchRaw_ReadOnlyChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchRaw.ReadOnlyChanged
    End Sub

    ''' <summary>
    ''' Keeps the popup list in step with the typed text. Mode 0 refreshes the list on every change,
    ''' while modes 1 and 2 refresh only if the list is already visible.
    ''' </summary>
    Private Sub txtSearchRaw_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchRaw.TextChanged
        Dim txtSender As TextBox
        txtSender = sender
        If mytrans.IntSmartSearchBehavourMode = 0 Then
            Call ShowSubWindow(txtSender.Text)
        ElseIf mytrans.IntSmartSearchBehavourMode = 1 Or mytrans.IntSmartSearchBehavourMode = 2 Then
            If dgvSubMenu.Visible Then
                Call ShowSubWindow(txtSender.Text)
            End If
        End If
        Try
            ' Clearing the box also clears the loaded item name, rate and net amount and
            ' reinitialises the small grid, so the form never shows an item that no longer matches
            ' the search text.
            If txtSearchRaw.Text.Length = 0 Then
                InitSmallGrid()
                txtItemNameRaw.Text = ""
                txtSearchRaw.Text = ""
                ' The Tags are reset to "" rather than 0. Val still reads them as 0, and GotFocus
                ' does not overwrite them because they are not Nothing.
                txtItemNameRaw.Tag = ""
                txtSearchRaw.Tag = ""
                txtNetAmountRaw.Text = ""
                txtRateRaw.Text = ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

#Region "Repacking Scrap txtSearchScrap kEYDOWN oR gOTFOCUS"
    ''' <summary>
    ''' Scrap counterpart of txtSearchRaw_GotFocus: it gives both scrap Tags a value of 0 before
    ''' they are read through Val.
    ''' </summary>
    Private Sub txtSearchScrap_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchScrap.GotFocus
        Try
            If txtItemNameScrap.Tag Is Nothing Then
                txtItemNameScrap.Tag = 0
            End If
            If txtSearchScrap.Tag Is Nothing Then
                txtSearchScrap.Tag = 0
            End If

            ToolTip1.SetToolTip(Me.txtSearchScrap, "Press any key to start searching or Press Down arrow to load Virtua Search")
            textboxgotfocus(txtSearchScrap)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Key handling for the scrap search box follows the same two stages and the same smart-search
    ''' modes as the raw-material box. A successful load moves focus to txtQtyScrap.
    ''' </summary>
    Public Sub txtSearchScrap_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearchScrap.KeyDown
        Try
            If e.KeyCode = Keys.F3 And panelsearch.Visible = True Then
                btnNew_Click(sender, e)
            ElseIf e.KeyCode = Keys.F4 And panelsearch.Visible = True Then
                btnItemEdit_Click(sender, e)
            ElseIf e.KeyCode = Keys.F8 And panelsearch.Visible = True Then
                BTNrEFRESHsUBWINDOW_Click(sender, e)
            ElseIf e.KeyCode = Keys.F6 And panelsearch.Visible = True Then
                btnView_Click(sender, e)
            ElseIf e.KeyCode = Keys.Enter Then
                ' An empty scrap search with the popup closed only notifies the user and returns.
                If txtSearchScrap.Text.Trim = "" And panelsearch.Visible = False Then
                    Dim nf As New notifier
                    nf.shownotification("Searching items", "Could not find any item")
                    Exit Sub
                End If
                ' Mode 0 uses the id in column 0 of the selected list row, defaulting to the first
                ' row.
                If mytrans.IntSmartSearchBehavourMode = 0 Then
                    panelsearch.Visible = False
                    If dgvSubMenu.Rows.Count = 0 Then Exit Sub
                    If dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True
                    txtSearchScrap.Tag = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
                    If FillItem("", 0, Val(txtSearchScrap.Tag), "") = True Then
                        panelsearch.Visible = False
                        txtQtyScrap.Focus()
                    End If
                    panelsearch.Visible = False

                ElseIf mytrans.IntSmartSearchBehavourMode = 1 Then
                    If panelsearch.Visible AndAlso dgvSubMenu.Rows.Count > 0 AndAlso dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True
                    If panelsearch.Visible AndAlso dgvSubMenu.SelectedRows.Count > 0 Then txtSearchScrap.Tag = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
                    If FillItem(txtSearchScrap.Text, 0, Val(txtSearchScrap.Tag), "") = True Then
                        panelsearch.Visible = False
                        txtQtyScrap.Focus()
                    Else
                        ShowSubWindow(txtSearchScrap.Text)
                    End If

                ElseIf mytrans.IntSmartSearchBehavourMode = 2 Then
                    If panelsearch.Visible AndAlso dgvSubMenu.Rows.Count > 0 AndAlso dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True
                    If panelsearch.Visible AndAlso dgvSubMenu.SelectedRows.Count > 0 Then txtSearchScrap.Tag = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
                    If mytrans.BCString = "" Then
                    End If
                    If FillItem("", 0, Val(txtSearchScrap.Tag), txtSearchScrap.Text) = True Then
                        panelsearch.Visible = False
                        txtQtyScrap.Focus()
                    Else
                        If DGVBatch.Visible = True Then
                        Else
                            ShowSubWindow(txtSearchScrap.Text)
                        End If
                    End If
                End If

            End If
            ' With no batch grid shown, Up and Down open the shared item popup for the scrap text.
            If DGVBatch.Visible = False Then
                If e.KeyValue = 40 Or e.KeyValue = 38 Then
                    panelsearch.Visible = True
                    panelsearch.BringToFront()
                    ShowSubWindow(txtSearchScrap.Text)
                End If
                If e.KeyCode = Keys.Enter Then
                    ' Enter mode 2 commits the line at once and skips the list navigation below.
                    If mytrans.intEnterKeyBehavourMode = 2 Then ''save on enter key press
                        btnFill_Click(sender, e)
                        Exit Sub
                    End If
                End If
            Else

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

        Try
            Dim txt As TextBox
            txt = sender

            Dim ii As Integer
            If panelsearch.Visible = True Then
                ' An empty list leaves the handler here, before the selected row is read.
                If dgvSubMenu.Rows.Count = 0 Then Exit Sub
                If dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True
                ' Down wraps from the last row to row 0, because ii stays 0 when the selection is
                ' already at the bottom.
                If e.KeyValue = 40 Then
                    If dgvSubMenu.SelectedRows(0).Index < dgvSubMenu.RowCount - 1 Then ii = dgvSubMenu.SelectedRows(0).Index + 1
                    dgvSubMenu.ClearSelection()
                    If ii > -1 Then dgvSubMenu.Rows(ii).Selected = True
                    e.Handled = True
                ElseIf e.KeyValue = 38 Then
                    ' Up is clamped at row 0 instead of wrapping.
                    If dgvSubMenu.SelectedRows(0).Index < dgvSubMenu.RowCount Then ii = dgvSubMenu.SelectedRows(0).Index - 1
                    If ii < 0 Then ii = 0
                    dgvSubMenu.ClearSelection()
                    If ii > -1 Then dgvSubMenu.Rows(ii).Selected = True
                    e.Handled = True
                End If
                ' The selected row's column 1 text is echoed in lblSelected.
                lblSelected.Text = dgvSubMenu.SelectedRows(0).Cells(1).Value
                ' The selected row becomes the first displayed row when the row below it is out of
                ' view.
                If dgvSubMenu.SelectedRows(0).Index + 1 < dgvSubMenu.Rows.Count AndAlso Not dgvSubMenu.Rows(dgvSubMenu.SelectedRows(0).Index + 1).Displayed Then
                    dgvSubMenu.FirstDisplayedScrollingRowIndex = dgvSubMenu.SelectedRows(0).Index
                End If
                ' PageDown and PageUp cycle cboSearchType with the same wrap-around as in the
                ' raw-material handler.
                If e.KeyCode = Keys.PageDown Then
                    If cboSearchType.SelectedIndex < cboSearchType.Items.Count - 1 Then
                        cboSearchType.SelectedIndex = cboSearchType.SelectedIndex + 1
                    Else
                        cboSearchType.SelectedIndex = 0
                    End If
                ElseIf e.KeyCode = Keys.PageUp Then
                    If cboSearchType.SelectedIndex > 0 Then
                        cboSearchType.SelectedIndex = cboSearchType.SelectedIndex - 1
                    Else
                        cboSearchType.SelectedIndex = cboSearchType.Items.Count - 1
                    End If
                End If
            End If
        Catch ex As Exception
            ' Index-related errors are ignored. Others are shown with the product name as the
            ' title.
            If InStr(ex.Message, "Index") > 0 Then
            Else
                System.Windows.Forms.MessageBox.Show(ex.Message, My.MySettings.Default.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub
    Private Sub txtSearchScrap_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchScrap.LostFocus

        ' The shared lost-focus helper undoes what textboxgotfocus did when the scrap box gained
        ' focus.
        textboxlostfocus(txtSearchScrap)
    End Sub
    Private Sub txtSearchScrap_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchScrap.MouseHover
        ToolTip1.SetToolTip(Me.txtSearchScrap, "Press Down arrow to load Virtua Search")
    End Sub
#End Region
    Private Sub txtSearchScrap_ReadOnlyChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchScrap.ReadOnlyChanged
    End Sub

    ''' <summary>
    ''' Mode 0 re-filters the list on every keystroke, while modes 1 and 2 re-filter only while the
    ''' list is visible.
    ''' </summary>
    Private Sub txtSearchScrap_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchScrap.TextChanged
        Dim txtSender As TextBox
        txtSender = sender
        If mytrans.IntSmartSearchBehavourMode = 0 Then
            Call ShowSubWindow(txtSender.Text)
        ElseIf mytrans.IntSmartSearchBehavourMode = 1 Or mytrans.IntSmartSearchBehavourMode = 2 Then
            If dgvSubMenu.Visible Then
                Call ShowSubWindow(txtSender.Text)
            End If
        End If
        Try
            ' An empty scrap search box clears the scrap item fields and resets the small grid.
            ' The Tags are set to "", which Val still reads as 0.
            If txtSearchScrap.Text.Length = 0 Then
                InitSmallGrid()
                txtItemNameScrap.Text = ""
                txtSearchScrap.Text = ""
                txtItemNameScrap.Tag = ""
                txtSearchScrap.Tag = ""
                txtNetAmountScrap.Text = ""
                txtRateScrap.Text = ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

End Class
