''' <summary>
''' Windows form for creating and editing rows of tblUnit: a unit name, a default unit with its
''' conversion, and up to two alternate units with their own conversions. Loadwindow must be called
''' before saving, because it sets the new-or-edit mode, and in edit mode it puts the record's
''' UnitID into txtUnitName.Tag. btnSave_Click reads both of these to choose between INSERT and
''' UPDATE. The unit-count combo decides, through SetCotrolVisible, how many alternate-unit rows are
''' shown and which of them must be filled. When a caller sets ControlPassed, a newly inserted unit
''' is added to that combo and selected, and the form closes.
''' </summary>
Public Class frmUnit
    ''' <summary>
    ''' Set only by Loadwindow; True means the save runs an UPDATE on the loaded UnitID and then
    ''' closes the form, False means it runs an INSERT under a new ID.
    ''' </summary>
    Dim MblnEditMode As Boolean

    ''' <summary>
    ''' Used by btnSave_Click to run the INSERT or UPDATE; its RecordCount is checked afterwards to
    ''' report that nothing was written.
    ''' </summary>
    Private cn As New sqlControl
    ''' <summary>
    ''' Holds the tblUnit row that Loadwindow reads in edit mode.
    ''' </summary>
    Private rs As New sqlControl
    Dim aList As New ArrayList
    ''' <summary>
    ''' Optional combo supplied by the caller; when it is set, a successful insert adds the new unit
    ''' to it and the form closes, instead of clearing for another entry.
    ''' </summary>
    Public ControlPassed As DCSCustomControls.ComboBoxDCS
    Private Sub TableLayoutPanelCust1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TableLayoutPanelCust1.Paint

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Try

            ' An empty name means nothing has been typed, so the form closes without asking;
            ' otherwise a No answer keeps the form open and returns focus to the name.
            If txtUnitName.Text = "" Then
                Me.Close()
            ElseIf MsgBox("You Are About To Close The Window.Are You Sure?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbYes Then
                Me.Close()
            Else
                txtUnitName.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The permission checked depends on the mode: UpdateEntry when editing, new_Entry when
        ' creating. If it is refused, the handler exits before any validation or database work.
        If Not CheckUserPermission(IIf(MblnEditMode = True, UserActivity.UpdateEntry, UserActivity.new_Entry), "Unit", False, "") Then Exit Sub
        Dim sSQL As String
        Dim lngUnitID As Integer
        Try
            If Trim(txtUnitName.Text.ToString) = "" Then
                MessageBox.Show("Please enter unitname to continue.")
                txtUnitName.Focus()
                Exit Sub
            End If
            ' SelectedItem holds the unit count as text ("1", "2" or "3"); ClearControl selects
            ' index 0, so it is normally set. Each count requires the name field for its own
            ' highest unit to be filled.
            If Val(cmbUnit.SelectedItem.ToString) = 1 Then
                If txtdefaultUnit.Text.Trim = "" Then
                    MessageBox.Show("Please enter default Unit to continue.")
                    txtdefaultUnit.Focus()
                    Exit Sub
                End If
            End If
            If Val(cmbUnit.SelectedItem.ToString) = 2 Then
                If txtAlterUnitName.Text.Trim = "" Then
                    MessageBox.Show("Please enter alterunit  to continue.")
                    txtAlterUnitName.Focus()
                    Exit Sub
                End If
            End If
            If Val(cmbUnit.SelectedItem.ToString) = 3 Then
                If txtAlterUnit2.Text.Trim = "" Then
                    MessageBox.Show("Please enter alterunit 2 to continue.")
                    txtAlterUnit2.Focus()
                    Exit Sub
                End If
            End If
            ' Val returns 0 for blank or non-numeric text, so a conversion such as "" or "abc" is
            ' rejected here whenever the alternate unit name is filled.
            If Trim((txtAlterUnitName.Text)) <> "" And Val(txtAlterUnitConversion.Text) = 0 Then
                MessageBox.Show("Please enter alterunit Conversion to continue.")
                txtAlterUnitConversion.Focus()
                Exit Sub
            End If
            If Trim(txtAlterUnit2.Text) <> "" And Val(txtAlterUnitConversion2.Text) = 0 Then
                MessageBox.Show("Please enter alterunit2 Conversion to continue.")
                txtAlterUnitConversion2.Focus()
                Exit Sub
            End If
            ' The first alternate must convert to at least as much as the default unit. For
            ' example, default 1 with alternate 12 passes, but alternate 0.5 against default 1 is
            ' rejected.
            If Trim(txtUnitName.Text.ToString) <> "" And Trim(txtAlterUnitName.Text) <> "" Then
                'Comapre default unit conversion with alterunit
                If Val(txtAlterUnitConversion.Text) < Val(txtUnitConversion.Text) Then
                    MessageBox.Show("Please correct Conversion value to continue.")
                    txtAlterUnitConversion.Focus()
                    Exit Sub
                End If
            End If
            ' When both alternates are used, the second conversion must be a whole number of at
            ' least 1. For example, "2.5" fails the dot test, "-2" fails the lower bound, and "24"
            ' passes.
            If Trim(txtAlterUnit2.Text.ToString) <> "" And Trim(txtAlterUnitName.Text) <> "" Then
                If InStr(1, txtAlterUnitConversion2.Text, ".") > 0 Then
                    MessageBox.Show("Please correct Conversion3 value to txtAlterUnitConversion.")
                    txtAlterUnitConversion2.Focus()
                    Exit Sub
                Else
                    If Val(txtAlterUnitConversion2.Text) < 1 And Val(txtAlterUnitConversion2.Text) <> 1 Then
                        MessageBox.Show("Please correct Conversion3 value to txtAlterUnitConversion.")
                        txtAlterUnitConversion2.Focus()
                        Exit Sub
                    End If
                End If
            End If
            ' The wait cursor set here is reset to the default both after the save completes and
            ' in the Catch.
            Me.Cursor = Cursors.WaitCursor
            If MblnEditMode = False Then
                ' The ID from GetMaxID is kept in lngUnitID because it is needed twice: in the
                ' INSERT and when the new unit is added to ControlPassed.
                lngUnitID = GetMaxID("tblUnit", "UnitID", "")
                ' Text values have single quotes doubled before they go into the SQL literals, and
                ' conversions go through Val, so a blank conversion is stored as 0. NoOfUnit is
                ' written as the raw combo text, and the date and time are stored as formatted
                ' strings (dd/MMM/yyyy and HH:mm:ss).
                sSQL = "Insert Into tblUnit" & _
                       "(UnitID,UnitName,DefaultUnitName,DefaultUnitConv,AlterUnitName,AlterUnitConv,Alter2UnitName,Alter2UnitConv,NoOfUnit,UserID,SystemName,LastUpdateDate,LastUpdateTime) " & _
                       " values (" & lngUnitID & "," & _
                       "'" & Replace(txtUnitName.Text.ToString, "'", "''") & "'," & _
                       "'" & Replace(txtdefaultUnit.Text.ToString, "'", "''") & "'," & _
                       "" & Val(txtUnitConversion.Text) & "," & _
                       "'" & Replace(txtAlterUnitName.Text.ToString, "'", "''") & "'," & _
                       "" & Val(txtAlterUnitConversion.Text) & "," & _
                       "'" & Replace(txtAlterUnit2.Text.ToString, "'", "''") & "'," & _
                       "" & Val(txtAlterUnitConversion2.Text) & "," & _
                       "" & cmbUnit.SelectedItem.ToString() & "," & _
                       "" & DCSApp.strUserID & " , " & _
                       "'" & DCSApp.StrComputerName & "' , " & _
                       "'" & Format(Now, "dd/MMM/yyyy") & "'," & _
                       "'" & Format(Now, "HH:mm:ss") & "') "
            Else
                ' The WHERE clause uses the UnitID that Loadwindow stored in txtUnitName.Tag. All
                ' unit fields are rewritten, along with the user, machine and timestamp columns.
                sSQL = "Update tblUnit set UnitName='" & Replace(txtUnitName.Text.ToString, "'", "''") & "'," & _
                       "DefaultUnitName='" & Replace(txtdefaultUnit.Text.ToString, "'", "''") & "'," & _
                       "DefaultUnitConv=" & Val(txtUnitConversion.Text) & "," & _
                       "AlterUnitName='" & Replace(txtAlterUnitName.Text.ToString, "'", "''") & "'," & _
                       "AlterUnitConv=" & Val(txtAlterUnitConversion.Text) & "," & _
                       "Alter2UnitName='" & Replace(txtAlterUnit2.Text.ToString, "'", "''") & "'," & _
                       "Alter2UnitConv = " & Val(txtAlterUnitConversion2.Text) & "," & _
                       "NoOfUnit=" & cmbUnit.SelectedItem.ToString & "," & _
                       " UserID  = " & DCSApp.strUserID & "," & _
                       "SystemName ='" & DCSApp.StrComputerName & "'," & _
                       "LastUpdateDate ='" & Format(Now, "dd/MMM/yyyy") & "' ," & _
                       "LastUpdateTime ='" & Format(Now, "HH:mm:ss") & "' " & _
                       " where UnitID =" & Val(txtUnitName.Tag.ToString)
            End If
            cn.Execute(sSQL)
            ' A RecordCount of zero after Execute is reported to the user as nothing written, but
            ' the code below still runs, so the form may still close or reset.
            If cn.RecordCount = 0 Then
                MsgBox("No value is inserted or updated", MsgBoxStyle.Critical, My.Settings.SubCodeName)
            End If
            ' After an insert, either hand the new unit back to the calling combo, or reset the
            ' form for another entry. After an update the form simply closes.
            If MblnEditMode = False Then
                If ControlPassed IsNot Nothing Then
                    'Add the values to controll the list and select
                    ControlPassed.AddItem(txtUnitName.Text, lngUnitID, "", -1)
                    ' The combo is selected by the same ID that went into the INSERT, so the new
                    ' entry becomes the current choice.
                    ControlPassed.SelectItem(CInt(Val(lngUnitID)))
                    'Focus the controll
                    If (ControlPassed.Enabled And ControlPassed.Visible) Then
                        ControlPassed.Focus()
                    End If
                    'Close as it successfuly call from controll
                    Me.Close()
                Else

                Dim blnEditMode = False
                ' Reloading in new mode goes through ClearControl, which empties the fields and
                ' resets the unit count, ready for the next unit.
                Loadwindow(blnEditMode)
                If (txtUnitName.Enabled And txtUnitName.Visible) Then
                    txtUnitName.Focus()
                End If
                End If
            Else
                Me.Close()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' In new mode, all controls are cleared. In edit mode, the row matching RefId fills the
    ''' fields; if no row matches, the fields stay as they were but the mode is still set to edit.
    ''' </summary>
    Public Sub Loadwindow(ByRef blnEditMode As Boolean, Optional ByVal RefId As Integer = 0)
        MblnEditMode = blnEditMode
        Try
            If blnEditMode = False Then
                ClearControl()
            Else
                rs.Open("Select * from tblUnit where UnitID=" & RefId)
                If Not rs.eof() Then
                    txtUnitName.Text = rs("UnitName")
                    ' The UnitID kept in Tag is the key that the UPDATE in btnSave_Click uses.
                    txtUnitName.Tag = rs.fields("UnitID")
                    txtdefaultUnit.Text = rs("DefaultUnitName")
                    txtUnitConversion.Text = rs("DefaultUnitConv")
                    txtAlterUnitName.Text = rs("AlterUnitName")
                    txtAlterUnitConversion.Text = rs("AlterUnitConv")
                    txtAlterUnit2.Text = rs("Alter2UnitName")
                    txtAlterUnitConversion2.Text = rs("Alter2UnitConv")
                    ' The combo is set by its text value, so the stored NoOfUnit must match one of
                    ' the combo's item strings for a selection to take effect. A change of
                    ' selection then updates the visible rows through SelectedIndexChanged.
                    cmbUnit.SelectedItem = rs("NoOfUnit").ToString
                    txtUnitName.Focus()
                    ' This local connection hides the field cn inside this block; it is used only
                    ' for the usage check below.
                    Dim cn As New sqlControl
                    'Disable control when unit in tranaction.
                    cn.Open("SELECT        dbo.tblItemMaster.ItemCode" & _
                    " FROM            dbo.tblItemMaster INNER JOIN " & _
                    "                         dbo.tblUnit ON dbo.tblItemMaster.UNITID = dbo.tblUnit.UnitID INNER JOIN " & _
                    "                         dbo.tblItemStock ON dbo.tblItemMaster.ItemID = dbo.tblItemStock.ItemID INNER JOIN " & _
                    "                        dbo.tblItemHistory ON dbo.tblItemStock.BatchUnique = dbo.tblItemHistory.BatchUnique" & _
                    " WHERE        (dbo.tblUnit.UnitID = " & Val(txtUnitName.Tag) & ")")
                    ' If any item using this unit has stock rows joined to item history, both
                    ' alternate conversions are locked so that recorded quantities keep their
                    ' meaning. Otherwise they are unlocked, overriding any lock left from an
                    ' earlier load.
                    If Not cn.eof() Then
                        txtAlterUnitConversion.Enabled = False
                        txtAlterUnitConversion2.Enabled = False
                    Else
                        txtAlterUnitConversion.Enabled = True
                        txtAlterUnitConversion2.Enabled = True
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub ClearControl()
        Try
            txtUnitName.Text = ""
            txtUnitName.Tag = 0
            txtdefaultUnit.Text = ""
            ' The default unit is the base of every conversion, so its factor is fixed at 1 and
            ' cannot be edited. The later check that the first alternate is at least this value
            ' depends on it.
            txtUnitConversion.Text = "1"
            txtUnitConversion.Enabled = False
            txtAlterUnitName.Text = ""
            txtAlterUnitConversion.Text = ""
            txtAlterUnitConversion.Enabled = True
            txtAlterUnitConversion2.Enabled = True
            txtAlterUnit2.Text = ""
            txtAlterUnitConversion2.Text = ""
            txtAlterUnit2.Text = ""
            ' Selecting index 0 fires cmbUnit_SelectedIndexChanged when the index changes, which
            ' hides or shows the alternate rows to match.
            cmbUnit.SelectedIndex = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub frmUnit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F5 Then
            ' Makes F5 a shortcut for Save. While a child control has focus, the form receives key
            ' events only when its KeyPreview is on.
            btnSave_Click(Me, e)
        End If
    End Sub

    Private Sub frmUnit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mylang As New mylanguage()
        Dim windowstyle As WindowStyles
        Try
            mylang.SetLanguageinForm(Me)
            ' Each of the three unit-name boxes is fed from the GST unit list, the same list that
            ' the LostFocus handlers check against.
            loadcontrol(txtdefaultUnit, "SELECT  UnitID ,UnitNameGST  FROM [tblUnitMasterGST]", False, False, True, False)
            loadcontrol(txtAlterUnit2, "SELECT  UnitID ,UnitNameGST  FROM [tblUnitMasterGST]", False, False, True, False)
            loadcontrol(txtAlterUnitName, "SELECT  UnitID ,UnitNameGST  FROM [tblUnitMasterGST]", False, False, True, False)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' The window colour is applied outside the Try, so it happens even if language or list
        ' loading fails.
        windowstyle = New WindowStyles()
        windowstyle.changewindowColor(Me)
    End Sub

    Private Sub cmbUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbUnit.SelectedIndexChanged
        ' A blank combo text counts as one unit. For example, text "3" shows all three unit rows,
        ' and "2" hides only the second alternate row.
        SetCotrolVisible(IIf(Trim(cmbUnit.Text) = "", 1, Trim(cmbUnit.Text)))
    End Sub

    ''' <summary>
    ''' Every unit row is made visible first, and then only the rows beyond the requested count are
    ''' hidden. Any count other than 1 or 2 therefore leaves all rows shown.
    ''' </summary>
    Private Function SetCotrolVisible(ByVal IntConv As Integer)
        Try
            lblDefaultUnit.Visible = True
            txtdefaultUnit.Visible = True
            lblUnitConversion.Visible = True
            txtUnitConversion.Visible = True
            lblAlterUnit.Visible = True
            txtAlterUnitName.Visible = True
            txtAlterUnitConversion.Visible = True
            lblAlterUnit2.Visible = True
            txtAlterUnit2.Visible = True
            txtAlterUnitConversion2.Visible = True
            ' When blnunit is False, any count above 1 is forced down to 1, with a notice shown
            ' for 5000 ms. The combo is also disabled, so only the default unit row can be used.
            If DCSApp.blnunit = False Then
                If IntConv > 1 Then
                    NotifyIcon("Unit Version", "Not possible to create multi units", 5000)
                    IntConv = 1
                End If
            End If
            Select Case IntConv
                Case 1
                    lblAlterUnit.Visible = False
                    txtAlterUnitName.Visible = False
                    txtAlterUnitConversion.Visible = False
                    lblAlterUnit2.Visible = False
                    txtAlterUnit2.Visible = False
                    txtAlterUnitConversion2.Visible = False
                Case 2
                    lblAlterUnit2.Visible = False
                    txtAlterUnit2.Visible = False
                    txtAlterUnitConversion2.Visible = False
            End Select
            cmbUnit.Enabled = DCSApp.blnunit
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Try
            ' Opens the shared search over tblUnit, listing the ID, name, default unit and its
            ' conversion, sorted by name.
            ShowSearch(Me, "select UnitID,UnitName,DefaultUnitName,DefaultUnitConv from tblUnit order by UnitName", "Unit", 0, "", "", DateTime.MinValue, DateTime.MinValue)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub txtUnitName_KeyDown(sender As Object, e As KeyEventArgs) Handles txtUnitName.KeyDown
        Try
            ' The Down arrow opens the same unit search as btnSearch; the typed name is passed
            ' along only when the box is not empty.
            If e.KeyCode = Keys.Down Then
                If txtUnitName.Text <> "" Then
                    ShowSearch(Me, "select UnitID,UnitName,DefaultUnitName,DefaultUnitConv from tblUnit order by UnitName", "Unit", 0, txtUnitName.Text, "", DateTime.MinValue, DateTime.MinValue)
                Else
                    ShowSearch(Me, "select UnitID,UnitName,DefaultUnitName,DefaultUnitConv from tblUnit order by UnitName", "Unit", 0, "", "", DateTime.MinValue, DateTime.MinValue)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub


    Private Sub txtdefaultUnit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdefaultUnit.LostFocus
        Try

            'if condition added to verify if the description exists in the GST list if not prompt a message.
            If Trim(txtdefaultUnit.Text) <> "" Then
                If DCSApp.IntTaxmodeNONEVATGST = 2 Then
                    If Val(GetTableValue("tblUnitMasterGST", "UnitId", " Where UnitNameGst = '" & Replace(Trim(txtdefaultUnit.Text.ToUpper), "'", "''") & "'")) = 0 Then
                        txtdefaultUnit.BackColor = Color.Red
                        MessageBox.Show("Unit Entered is not in GST Unit List, Please varify", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    Else
                        txtdefaultUnit.BackColor = Color.White
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub txtAlterUnitName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAlterUnitName.LostFocus
        Try
            'if condition added to verify if the description exists in the GST list if not prompt a message.
            If Trim(txtAlterUnitName.Text) <> "" Then
                If DCSApp.IntTaxmodeNONEVATGST = 2 Then
                    ' Same GST list check as for the default unit, applied to the first alternate
                    ' name.
                    If Val(GetTableValue("tblUnitMasterGST", "UnitId", " Where UnitNameGst = '" & Replace(Trim(txtAlterUnitName.Text.ToUpper), "'", "''") & "'")) = 0 Then
                        txtAlterUnitName.BackColor = Color.Red
                        MessageBox.Show("Unit Entered is not in GST Unit List, Please varify", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    Else
                        txtAlterUnitName.BackColor = Color.White
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub txtAlterUnit2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAlterUnit2.LostFocus
        Try
            'if condition added to verify if the description exists in the GST list if not prompt a message.
            If Trim(txtAlterUnit2.Text) <> "" Then
                If DCSApp.IntTaxmodeNONEVATGST = 2 Then
                    ' Same GST list check, applied to the second alternate name.
                    If Val(GetTableValue("tblUnitMasterGST", "UnitId", " Where UnitNameGst = '" & Replace(Trim(txtAlterUnit2.Text.ToUpper), "'", "''") & "'")) = 0 Then
                        txtAlterUnit2.BackColor = Color.Red
                        MessageBox.Show("Unit Entered is not in GST Unit List, Please varify", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    Else
                        txtAlterUnit2.BackColor = Color.White
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub txtdefaultUnit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdefaultUnit.KeyDown
        ' Enter moves to the next control by sending a Tab key. The Down arrow reloads the GST
        ' unit list into the box, so it reflects the table's current contents.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.Down Then
            loadcontrol(txtdefaultUnit, "SELECT  UnitID ,UnitNameGST  FROM [tblUnitMasterGST]", False, False, True, False)
        End If
    End Sub
    Private Sub txtAlterUnitName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAlterUnitName.KeyDown
        ' Same Enter and Down arrow behaviour as the default unit box.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.Down Then
            loadcontrol(txtAlterUnitName, "SELECT  UnitID ,UnitNameGST  FROM [tblUnitMasterGST]", False, False, True, False)
        End If
    End Sub
    Private Sub txtAlterUnit2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAlterUnit2.KeyDown
        ' Same Enter and Down arrow behaviour, for the second alternate unit.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.Down Then
            loadcontrol(txtAlterUnit2, "SELECT  UnitID ,UnitNameGST  FROM [tblUnitMasterGST]", False, False, True, False)
        End If
    End Sub

    Private Sub txtdefaultUnit_MouseHover(sender As Object, e As EventArgs) Handles txtdefaultUnit.MouseHover
        ' The tooltip points users to the Down arrow list loaded in txtdefaultUnit_KeyDown.
        ToolTip1.SetToolTip(txtdefaultUnit, "Press Down arrow to load Existing Units")
    End Sub

    Private Sub txtAlterUnitName_TextChanged(sender As Object, e As EventArgs) Handles txtAlterUnitName.TextChanged

    End Sub

    Private Sub txtAlterUnitName_MouseHover(sender As Object, e As EventArgs) Handles txtAlterUnitName.MouseHover
        ToolTip1.SetToolTip(txtAlterUnitName, "Press Down arrow to load Existing Units")
    End Sub

    Private Sub txtAlterUnit2_TextChanged(sender As Object, e As EventArgs) Handles txtAlterUnit2.TextChanged

    End Sub

    Private Sub btnSearch_MouseHover(sender As Object, e As EventArgs) Handles btnSearch.MouseHover
        ' Show displays the tip straight away beside the button, unlike the SetToolTip calls used
        ' on the text boxes.
        ToolTip1.Show("Click here to open search window of existing unit", btnSearch)
    End Sub

    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        ' The tip mentions F5 because frmUnit_KeyDown routes that key to btnSave_Click.
        ToolTip1.Show("Click here to save the Unit.F5 is the keyboard shortcut", btnSave)
    End Sub

    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        ToolTip1.Show("Click here to close this window", btnClose)
    End Sub
End Class
