' Each report button checks a display-window permission for its report type, then passes a report
' name and a numeric id to LoadReports, or shows a warning when permission is refused. The party
' and item boxes turn typed text into a ledger or item id and store it in the box's Tag. They do
' this either through FillParty and FillItem or by opening a lookup subwindow that is handed the
' box and this form. ReportParameter builds viewer parameters, and CheckAllFields copies the
' select-all checkbox onto the field grid.
Imports Microsoft.Reporting.WinForms

Partial Public Class frmMyreports
    Inherits System.Windows.Forms.Form

    Private Sub btnSalesRet_Click(sender As Object, e As EventArgs) Handles btnSalesRet.Click
        ' Clears MblnDateChange before the report list loads; btnreceiptNote_Click does not clear
        ' it, so for receipt notes the flag keeps whatever value it had.
        MblnDateChange = False
        If CheckUserPermission(UserActivity.DisplayWindow, "SalesReturnReports", False, "") = True Then
            ' Each button passes its own name and number pair: 3, 4, 5, 6, 14 and 15 across the
            ' handlers here.
            LoadReports("SalesReturn", 3)
        Else
            MessageBox.Show("Permission Denied", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles btnPurchasereturn.Click
        MblnDateChange = False
        If CheckUserPermission(UserActivity.DisplayWindow, "PurchaseReturnReports", False, "") = True Then
            LoadReports("PurchaseReturn", 4)
        Else
            MessageBox.Show("Permission Denied", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub btnDeliveryNote_Click(sender As Object, e As EventArgs) Handles btnDeliveryNote.Click
        MblnDateChange = False
        If CheckUserPermission(UserActivity.DisplayWindow, "DeliveryNoteReports", False, "") = True Then
            LoadReports("DeliveryNote", 5)
        Else
            MessageBox.Show("Permission Denied", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub btnreceiptNote_Click(sender As Object, e As EventArgs) Handles btnreceiptNote.Click
        If CheckUserPermission(UserActivity.DisplayWindow, "ReceiptNoteReports", False, "") = True Then
            LoadReports("ReceiptNote", 6)
        Else
            MessageBox.Show("Permission Denied", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub lstFields_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub btnSaleOrder_Click(sender As Object, e As EventArgs) Handles btnSaleOrder.Click
        MblnDateChange = False
        If CheckUserPermission(UserActivity.DisplayWindow, "SalesOrderReports", False, "") = True Then
            LoadReports("SalesOrder", 14)
        Else
            MessageBox.Show("Permission Denied", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub PurchaseOrder_Click(sender As Object, e As EventArgs) Handles btnPurchaseOrder.Click
        MblnDateChange = False
        If CheckUserPermission(UserActivity.DisplayWindow, "PurchaseOrderReports", False, "") = True Then
            LoadReports("PurchaseOrder", 15)
        Else
            MessageBox.Show("Permission Denied", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub btnCLose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub txtItem_TextChanged(sender As Object, e As EventArgs) Handles txtItem.TextChanged
        Try
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub txtItem_KeyDown(sender As Object, e As KeyEventArgs) Handles txtItem.KeyDown
        Try
            ' Chr turns the key code into a character, so only letter and digit keys open the item
            ' lookup; Enter, arrows and function keys do nothing here.
            If Char.IsLetterOrDigit(Chr(e.KeyValue)) = True Then
                frmSubwindow.Show()
                With frmSubwindow
                    .MdiParent = frmMDIParent
                    Dim LseID As Integer = Val(txtItem.Tag)
                    ' The subwindow is already shown when it receives the target text box and this
                    ' form instance, and SetFormType is called only after they are set.
                    .CONTROLPASSED = txtItem
                    .Text = txtItem.Text
                    .frmreport = Me 'send the instance here from the form we have called....
                End With
                frmSubwindow.SetFormType(Me, "", "ITEMMASTER", 0)
                frmSubwindow.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when a ledger row matches, and then rewrites txtParty to the stored alias
    ''' and puts LID in its Tag; blank input, no match or an error all return False and leave the
    ''' box as it was.
    ''' </summary>
    Public Function FillParty(ByVal SearchString As String, Optional ByVal MobileNUmber As String = "") As Boolean
        Dim MobjclsBLLParty As New sqlControl
        Try
            ' Both arguments blank or whitespace means no query is run.
            If Trim(SearchString & MobileNUmber) <> "" Then
                If MobileNUmber <> "" Then
                    ' A mobile number takes priority over the search text. Quotes are removed from
                    ' it rather than doubled, and TOP 1 ordered by alias picks the alphabetically
                    ' first alias when several ledgers share the number.
                    MobjclsBLLParty.Open("Select top 1 LaliasName,PLID,LID,LName,address,address,FaX,eMAILADDRESS,MobileNo,isnull(StateID,32)as StateID from tblLedger where MobileNo='" & MobileNUmber.Replace("'", "") & "' Order by LaliasName")
                Else
                    ' Without a mobile number the alias must match exactly; doubling quotes keeps
                    ' a name such as O'Brien inside the literal.
                    MobjclsBLLParty.Open("Select LaliasName,PLID,LID,LName,address,address,FaX,eMAILADDRESS,MobileNo,isnull(StateID,32)as StateID from tblLedger where LaliasName='" & SearchString.Replace("'", "''") & "'")
                End If
                If Not MobjclsBLLParty.eof Then
                    txtParty.Text = MobjclsBLLParty("LaliasName")
                    txtParty.Tag = MobjclsBLLParty("LID")
                    Return True
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Matches the item code exactly and stores the ItemID in txtItem.Tag; on a miss the Tag keeps
    ''' its earlier value and False is returned.
    ''' </summary>
    Private Function FillItem(ByVal SearchString As String) As Boolean
        Try
            Dim MobjclsBLLItem As New sqlControl
            If SearchString <> "" Then
                MobjclsBLLItem.Open("Select itemid from vwstockQty where ItemCode='" & SearchString.Replace("'", "''") & "'")
                If Not MobjclsBLLItem.eof Then
                    txtItem.Tag = MobjclsBLLItem("ItemID")
                    Return True
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Rows whose FieldName cell is Nothing, such as a blank grid row, are skipped, so only real
    ''' fields follow the checkbox.
    ''' </summary>
    Private Function CheckAllFields()
        Try
            Dim i As Integer
            For i = 0 To dgvFields.Rows.Count - 1
                If dgvFields.Item("FieldName", i).Value IsNot Nothing Then
                    dgvFields.Item("View", i).Value = chkReporFields.Checked
                End If
            Next i
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Empty strings become a single space, so ReportParameter("ReportCriteria", "") yields a value
    ''' of " " rather than an empty one; if construction throws, the message shows and Nothing is
    ''' returned.
    ''' </summary>
    Public Function ReportParameter(ByVal Name As String, ByVal Value As String) As ReportParameter
        Try
            If Value = "" Then
                Value = " "
            End If
            If Name = "" Then
                Name = " "
            End If
            Return New ReportParameter(Name, Value)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    Private Sub tlpmain_Paint(sender As Object, e As PaintEventArgs) Handles tlpmain.Paint

    End Sub

    Private Sub txtParty_GotFocus(sender As Object, e As EventArgs) Handles txtParty.GotFocus
        textboxgotfocus(txtParty)
    End Sub

    Private Sub txtParty_KeyDown(sender As Object, e As KeyEventArgs) Handles txtParty.KeyDown
        Try

            ' KeyDown fires before the pressed key reaches Text, so FillParty sees the text as it
            ' stood before this key. Every key except F12 runs the lookup, and focus stays on
            ' txtParty whatever the result.
            If (e.KeyCode = Keys.Enter) Then
                If FillParty(txtParty.Text.ToString()) = True Then
                    txtParty.Focus()
                Else
                    txtParty.Focus()
                End If
            ElseIf e.KeyCode = Keys.F12 Then
                frmsubWindowLedger.Show()
                With frmsubWindowLedger
                    .txtSearch.Text = ""
                    .MdiParent = frmMDIParent
                    ' The second Location assignment below replaces this one, so the window lands
                    ' at the saved SubWindowleft and SubWindowTop settings offset by 220 and 140.
                    .Location = Me.PointToScreen(New Point(txtParty.Left, txtParty.Top + 190))

                    Dim LseID As Integer = Val(txtParty.Tag)
                    .CONTROLPASSED = txtParty
                    .formpassedreport = Me
                    .Location = Me.PointToScreen(New Point(My.Settings.SubWindowleft + 220, My.Settings.SubWindowTop + 140))
                End With
                ' The search box is cleared and the target control set before SetFormType runs,
                ' and focus then moves into the search box so typing goes straight to the lookup.
                frmsubWindowLedger.SetFormType("", "PARTY", 0, "")
                frmsubWindowLedger.Focus()
                frmsubWindowLedger.txtSearch.Focus()
            Else
                If FillParty(txtParty.Text.ToString()) = True Then
                    txtParty.Focus()
                Else
                    txtParty.Focus()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the box re-resolves its text; with no match the Tag is reset to 0, so an id from an
    ''' earlier selection cannot outlive edited text.
    ''' </summary>
    Private Sub txtParty_LostFocus(sender As Object, e As EventArgs) Handles txtParty.LostFocus
        textboxlostfocus(txtParty)
        If FillParty(txtParty.Text.ToString()) = True Then
        Else
            txtParty.Tag = 0
        End If

    End Sub

End Class
