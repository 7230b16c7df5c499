' Lifecycle handlers for a transaction entry form. A Hold property normalises the form's status
' text and turns it into "NoSave" when a permission check fails. Refresh resets the window only in
' new mode with a zero balance. Closing can be blocked by unsaved new item rows or by a
' confirmation prompt, and it shuts down the pole display, second screen and weighing machine.
' Creating the window handle applies colours and grid settings, from the transaction's custom
' colour names or from fixed defaults.
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing

Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The setter reduces any input to "Hold", "Cancel", "NoSave" or an empty string, matching text
    ''' case-insensitively, so "onhold" is stored as "Hold".
    ''' </summary>
    Private Property Hold() As String
        Get
            Return MSTRhold
        End Get
        Set(ByVal NewValue As String)
            MSTRhold = NewValue
            ' "Hold" is tested before "Cancel", so a value containing both words, such as
            ' "HoldCancel", becomes "Hold".
            If InStr(MSTRhold, "Hold", CompareMethod.Text) > 0 Then
                MSTRhold = "Hold"
                ' The permission key is the voucher type ID followed by "Key", so type 5 checks
                ' "5Key". A failed check replaces "Hold" with "NoSave".
                If CheckUserPermission(UserActivity.new_Entry, CStr(MVchTypeID) + "Key", False, "") = False Then MSTRhold = "NoSave"
            ElseIf InStr(MSTRhold, "Cancel", CompareMethod.Text) > 0 Then
                ' A cancelled bill is stored as "Cancel" without any permission check.
                MSTRhold = "Cancel"
            Else
                ' Any other value clears the status. It then checks update permission in edit
                ' mode, or new-entry permission otherwise.
                MSTRhold = ""
                If CheckUserPermission(IIf(mytrans.BlnEditMode, UserActivity.UpdateEntry, UserActivity.new_Entry), CStr(MVchTypeID) + "Key", False, "") = False Then MSTRhold = "NoSave"
            End If
        End Set

    End Property

    '=========================================================================================================================
    'TOPIC    : Refresh current Window
    'INPUT    : none
    'RETURN   : none
    'REMARKS  : Grid is cleared
    '=========================================================================================================================
    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Any failing step is skipped and the rest still run, so the form is still shown and
        ' focused.
        On Error Resume Next
        ' Val gives 0 for empty or non-numeric balance text, so that text counts as a zero balance
        ' here.
        If mytrans.BlnEditMode = False And Val(lblBalance.Text) = 0 Then
            ' The window is set up for the voucher type before the controls are cleared and the
            ' sub window is bound again.
            SetWindow(mytrans.MVchTypeID)
            clearControl()
            BindSubwindow()
        Else
            NotifyIcon("Refresh", "you are in edit mode or middle  of a transaction. please use Refresh in new mode only", 5000)
        End If


        ' These layout and show calls run in both branches.
        Me.ResumeLayout()

        Me.Visible = True

        Me.Show()
        Me.Focus()
    End Sub
    Private Sub frmtransaction_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try
            ' With this setting on, a row whose item code tag is above 0 and whose old-item value
            ' is 0 cancels the close. For example, tag "12" with old-item 0 blocks it.
            If mytrans.blnDontCloseSalesWithItems = True Then
                For i As Integer = 0 To DGVItem.RowCount - 1
                    If Val(DGVItem.Item(CItemCode, i).Tag) > 0 And Val(DGVItem.Item(COldItem, i).Value) = 0 Then
                        MsgBox("You are not able to close the window. Permission denied to close the window without saving new items", vbCritical)
                        e.Cancel = True
                        Exit Sub
                    End If
                Next
            End If
            ' The display is told "CLOSED" only once the close goes ahead.
            If Val(lblBalance.Text) <= 0 Then WriteToPoleDisplay("Counter", "CLOSED")
            ' With a positive balance, Yes disposes the form and returns, so the weighing machine
            ' step further down is not reached on this path. No cancels the close.
            If Val(lblBalance.Text) > 0 Then
                If MsgBox("You Are About To Close The Window.Are You Sure?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    WriteToPoleDisplay("Counter", "CLOSED")
                    If mytrans.blnShowSecondScreen Then
                        ShowSecondScreen("Closed")
                    End If
                    OpenClosePOledisplay(False)
                    Me.Dispose()
                    Return
                Else
                    e.Cancel = True
                    Exit Sub
                End If
            End If
            ' Only a zero or negative balance reaches this point. The pole display is closed here
            ' only when the second screen is enabled.
            If mytrans.blnShowSecondScreen Then
                ShowSecondScreen("Closed")
                OpenClosePOledisplay(False)
            End If


            If mytrans.WM_BlnWeighingMachineEnabled = True Then
                OpenCloseWeighingmachine(False)

            End If

        Catch ex As Exception
            ' The error is shown, but e.Cancel stays unset, so the close still goes ahead.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub frmtransaction_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleCreated
        ' Errors are ignored, so a bad colour or font setting skips only that line.
        On Error Resume Next
        Dim MobjWindowstyle As New WindowStyles
        MobjWindowstyle.changewindowColor(Me, tlbgrid)
        panelHold.Visible = False
        panelPrintSettings.Visible = False
        tlbgrid.BackColor = My.Settings.MyContrastColor

        flpItem1.BackColor = My.Settings.MyContrastColor
        flpItem2.BackColor = My.Settings.MyContrastColor
        DGVItem.EnableHeadersVisualStyles = False
        DGVItem.RowHeadersVisible = False
        ' The custom branch reads colour names from the transaction settings. The default branch
        ' uses fixed RGB values.
        If mytrans.BlnEnableCustomFormColor = True Then
            With mytrans
                Me.BackColor = Color.FromName(mytrans.WindowBackColor)
                tlbgrid.BackColor = Color.FromName(mytrans.ContrastBackColor)
                tlbgrid.ForeColor = Color.FromName(mytrans.GridFontColor)
                For Each col In DGVItem.Columns
                    col.HeaderCell.Style.BackColor = Color.FromName(.GridHeaderColor)
                    col.HeaderCell.Style.ForeColor = Color.FromName(.GridHeaderFont)
                Next

                DGVItem.DefaultCellStyle.SelectionBackColor = Color.FromName(.GridselectedRow)
                DGVItem.DefaultCellStyle.SelectionForeColor = Color.FromName(.GridFontColor)
                DGVItem.RowsDefaultCellStyle.BackColor = Color.FromName(.GridColor)
                DGVItem.RowsDefaultCellStyle.ForeColor = Color.FromName(.GridFontColor)
                DGVItem.AlternatingRowsDefaultCellStyle.BackColor = Color.FromName(.GridAlternatCellColor)
                DGVItem.ColumnHeadersDefaultCellStyle.ForeColor = Color.FromName(.GridHeaderFont)
                DGVItem.ColumnHeadersDefaultCellStyle.BackColor = Color.FromName(.GridHeaderColor)
                DGVItem.BackgroundColor = Color.FromName(.GridBackColor)
                DGVItem.GridColor = Color.FromName(.GridCellColor)

            End With
        Else
            For Each col In DGVItem.Columns
                col.HeaderCell.Style.BackColor = Color.FromArgb(60, 68, 79)
                col.HeaderCell.Style.ForeColor = Color.WhiteSmoke
            Next

            DGVItem.DefaultCellStyle.SelectionBackColor = Color.FromArgb(202, 236, 207)
            DGVItem.DefaultCellStyle.SelectionForeColor = Color.Black
            DGVItem.RowsDefaultCellStyle.BackColor = Color.FromArgb(215, 212, 223)
            DGVItem.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(244, 244, 247)
            DGVItem.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
            DGVItem.ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(60, 68, 79)
            DGVItem.BackgroundColor = Color.FromArgb(255, 255, 255)

        End If
        ' These two grids always take the application's contrast and background colours, whichever
        ' branch ran above.
        dgvItemMaster.RowsDefaultCellStyle.BackColor = My.Settings.MyContrastColor
        dgvItemMaster.AlternatingRowsDefaultCellStyle.BackColor = My.Settings.MyContrastColor
        dgvCalculation.RowsDefaultCellStyle.BackColor = My.Settings.MyBGColor
        dgvCalculation.AlternatingRowsDefaultCellStyle.BackColor = My.Settings.MyBGColor

        DGVItem.EditMode = DataGridViewEditMode.EditOnEnter
        DGVItem.RowHeadersDefaultCellStyle.SelectionBackColor = Nothing
        DGVItem.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGVItem.AllowUserToAddRows = False
        ' The sub window position is reset to 100,100 each time the handle is created.
        My.Settings.SubWindowleft = 100
        My.Settings.SubWindowTop = 100
        ' On touch screens the item grid gets a 16 point font and rows at least 50 pixels high.
        If DCSApp.blnTouchScreen = True Then
            DGVItem.Font = New Font(My.Settings.FontName, Convert.ToSingle(16), FontStyle.Regular)
            DGVItem.RowTemplate.MinimumHeight = 50
        End If
        lblVirtuaSearch.Font = New Font("Bookman Old Style", 14.25, FontStyle.Bold)

    End Sub
End Class
