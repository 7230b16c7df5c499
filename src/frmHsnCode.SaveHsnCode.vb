' Saves an HSN code with its tax-class rows, and resets the slab entry fields. The save handler
' checks the user's permission and the form inputs first. It then checks each grid row for slab
' ranges and duplicate code/tax-class pairs. Only then does it write the tblHsnCode header and
' rebuild the tblHSNCodeDetail rows. The shared cn connection carries the header and detail
' writes, and its Exception text goes into the error messages. After a new entry, the code is
' either handed back to the combo in ControlPassed or the form is reloaded for another entry.
Partial Public Class frmHsnCode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared connection used for the header and detail writes; its RecordCount decides whether the
    ''' save succeeded and its Exception text is added to error messages.
    ''' </summary>
    Dim cn As New sqlControl
    ''' <summary>
    ''' Optional caller combo: when set, a newly saved code is added to it and selected, and the
    ''' form closes instead of reloading.
    ''' </summary>
    Public ControlPassed As DCSCustomControls.ComboBoxDCS
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' The permission checked depends on the mode: UpdateEntry when editing, new_Entry
        ' otherwise.
        If Not CheckUserPermission(IIf(MblnEditMode = True, UserActivity.UpdateEntry, UserActivity.new_Entry), "HSNCode", False, "") Then Exit Sub

        Try
            Dim SSQL As String

            Dim HSNID As Integer

            'Validations for fields in the Grid.
            If dgvTaxDetails.Rows.Count < 2 Then
                MessageBox.Show("Please enter Taxclass to continue.")
                Exit Sub
            ElseIf Trim(txtHSNCode.Text.ToString) = "" Then
                MessageBox.Show("Please enter hsncode to continue.")
                txtHSNCode.Focus()
                Exit Sub
            ElseIf cboGoodsService.SelectedIndex < 0 Then
                MessageBox.Show("Please choose goods or service to continue.")
                cboGoodsService.Focus()
                Exit Sub
            End If
            ' From here on, each early exit resets the cursor to Default before showing its
            ' message.
            Me.Cursor = Cursors.WaitCursor
            ''Slab validation comes here.

            Dim I As Integer
            For I = 0 To dgvTaxDetails.Rows.Count - 2
                ' A row flagged with SlabSystem = 1 is refused when all eight start/end slab
                ' values are zero.
                If dgvTaxDetails.Item("SlabSystem", I).Value = 1 And Not checkSlabValues(I) Then
                    Me.Cursor = Cursors.Default
                    MessageBox.Show("Slab System is Active Please enter Tax Slab range. Row Possition: " & I + 1)
                    dgvTaxDetails.Focus()
                    Exit Sub
                End If
                ' A clash is refused here, before the old details are deleted and the code is
                ' written, so a refused save leaves the stored code as it was.
                If CheckDuplicateHSNTAXCLASS(Val(txtHSNCode.Tag.ToString), Replace(txtHSNCode.Text.ToString, "'", "''") & Replace(txtHSNDescription.Text.ToString, "'", "''"), Val(dgvTaxDetails.Item("TaxClass", I).Tag), MblnEditMode) = True Then
                    Me.Cursor = Cursors.Default
                    MsgBox("Hsncode and Taxclass is exists.[" & Replace(txtHSNCode.Text.ToString, "'", "''") & " and " & dgvTaxDetails.Item("TaxClass", I).Value & " ] " & cn.Exception)
                    cboTaxClass.Focus()
                    Exit Sub
                End If
            Next
            ' In edit mode every existing detail row is deleted, and the detail loop below
            ' re-inserts them all from the grid, so the grid fully replaces the stored details.
            If MblnEditMode = True Then
                ''<<Save Mode>> 
                rs.Execute(" delete from tblHSNCodeDetail where HSNID =" & Val(txtHSNCode.Tag.ToString))
            End If

            If MblnEditMode = False Then
                ''<<Save Mode>> 
                HSNID = GetMaxID("tblHsnCode", "HSNID", "")

                ' Each text value has its apostrophes doubled so it fits inside a SQL literal,
                ' e.g. "Men's" becomes "Men''s". HSNCodeUnique joins code and description with " -
                ' ", e.g. "1001 - Rice". The date is written as dd/MMM/yyyy, the time as HH:mm:ss,
                ' and chkDemo as 1 or 0.
                SSQL = "Insert Into tblHsnCode (HSNID,HsnCode,HsnDecription,HSNCodeUnique,StockOrService,UserID,SystemName,LastUpdateDate,LastUpdateTime,DEMOHSNID)   " &
                    "values (" & HSNID & ",'" & Replace(txtHSNCode.Text.ToString, "'", "''") & "','" & Replace(txtHSNDescription.Text.ToString, "'", "''") & "','" & Replace(txtHSNCode.Text.ToString & " - " & txtHSNDescription.Text.ToString, "'", "''") & "','" & cboGoodsService.SelectedItem.ToString & "'," & DCSApp.strUserID & " , '" & DCSApp.StrComputerName & "' , '" & Format(Now, "dd/MMM/yyyy") & "','" & Format(Now, "HH:mm:ss") & "'," & IIf(chkDemo.Checked = True, 1, 0) & ")"
                cn.Execute(SSQL)

            Else
                ''<<Edit Mode>>
                HSNID = Val(txtHSNCode.Tag.ToString)
                ' Edit mode rewrites every header column for the HSNID taken from the code box's
                ' Tag, using the same formats as the insert.
                SSQL = "Update tblHsnCode set HsnCode = '" & Replace(txtHSNCode.Text.ToString, "'", "''") & "',HsnDecription ='" & Replace(txtHSNDescription.Text.ToString, "'", "''") & "',HSNCodeUnique ='" & Replace(txtHSNCode.Text.ToString & " - " & txtHSNDescription.Text.ToString, "'", "''") & "',StockOrService='" & cboGoodsService.SelectedItem.ToString & "', UserID  = " & DCSApp.strUserID & ",SystemName ='" & DCSApp.StrComputerName & "',LastUpdateDate ='" & Format(Now, "dd/MMM/yyyy") & "' ,LastUpdateTime ='" & Format(Now, "HH:mm:ss") & "', DEMOHSNID =" & IIf(chkDemo.Checked = True, 1, 0) & "   where HSNID =" & HSNID
                cn.Execute(SSQL)
            End If
            For I = 0 To dgvTaxDetails.Rows.Count - 2

                ' The row's TaxClass Tag is refreshed from tblTaxclass by matching TaxName;
                ' appending "" turns an empty cell into an empty string before the lookup.
                dgvTaxDetails.Item("TaxClass", I).Tag = GetTableValue("tblTaxclass", "TaxclassId", "where TaxName='" & Replace(dgvTaxDetails.Rows(I).Cells("TaxClass").Value & "", "'", "''") & "'")
                Dim strHSNCodeDescription As String = Replace(txtHSNCode.Text.ToString, "'", "''") & Replace(txtHSNDescription.Text.ToString, "'", "''")
                Dim TaxClassID As Integer = Val(dgvTaxDetails.Item("TaxClass", I).Tag)

                ' The duplicate check is run again with the saved HSNID and the freshly looked-up
                ' tax class ID.
                If CheckDuplicateHSNTAXCLASS(HSNID, strHSNCodeDescription, TaxClassID, MblnEditMode) = True Then
                    Me.Cursor = Cursors.Default
                    MsgBox("Hsncode and Taxclass is exists.[" & Replace(txtHSNCode.Text.ToString, "'", "''") & " and " & dgvTaxDetails.Item("TaxClass", I).Value & " ] " & cn.Exception)
                    cboTaxClass.Focus()
                    Exit Sub
                Else
                    ' Slab rows store the four TaxClassID values and the eight start/end bounds.
                    ' Other rows store zeros in those columns.
                    If dgvTaxDetails.Item("SlabSystem", I).Value = 1 Then
                        SSQL = "Insert Into tblHSNCodeDetail (HSNID,TaxClassID,TaxClass,BlnEffectiveDate,EffectiveDate,TaxClassID1,TaxClassID2,TaxClassID3,TaxClassID4,blnSlabSystem,ValueStartSB1,ValueStartSB2,ValueStartSB3,ValueStartSB4,ValueENDSB1,ValueENDSB2,ValueENDSB3,ValueENDSB4,slabtaxString) values (" & HSNID & "," & Val(dgvTaxDetails.Item("TaxClass", I).Tag) & ",'" & Replace(dgvTaxDetails.Item("TaxClass", I).Value & "", "'", "''") & "' ," & IIf(dgvTaxDetails.Item("WithEffectFrom", I).Value = 1, 1, 0) & ",'" & Replace(dgvTaxDetails.Item("EffectiveDate", I).Value & "", "'", "''") & "'," & Val(dgvTaxDetails.Item("TaxClassID1", I).Value) & "," & Val(dgvTaxDetails.Item("TaxClassID2", I).Value) & "," & Val(dgvTaxDetails.Item("TaxClassID3", I).Value) & "," & Val(dgvTaxDetails.Item("TaxClassID4", I).Value) & "," & IIf(dgvTaxDetails.Item("SlabSystem", I).Value = 1, 1, 0) & "," & Val(dgvTaxDetails.Item("StartSB1", I).Value) & "," & Val(dgvTaxDetails.Item("StartSB2", I).Value) & "," & Val(dgvTaxDetails.Item("StartSB3", I).Value) & "," & Val(dgvTaxDetails.Item("StartSB4", I).Value) & "," & Val(dgvTaxDetails.Item("ENDSB1", I).Value) & "," & Val(dgvTaxDetails.Item("ENDSB2", I).Value) & "," & Val(dgvTaxDetails.Item("ENDSB3", I).Value) & "," & Val(dgvTaxDetails.Item("ENDSB4", I).Value) & ",'" & Replace(GetSlabString(I) & "", "'", "''") & "')"
                    Else
                        SSQL = "Insert Into tblHSNCodeDetail (HSNID,TaxClassID,TaxClass,BlnEffectiveDate,EffectiveDate,TaxClassID1,TaxClassID2,TaxClassID3,TaxClassID4,blnSlabSystem,ValueStartSB1,ValueStartSB2,ValueStartSB3,ValueStartSB4,ValueENDSB1,ValueENDSB2,ValueENDSB3,ValueENDSB4,slabtaxString) values (" & HSNID & "," & Val(dgvTaxDetails.Item("TaxClass", I).Tag) & ",'" & Replace(dgvTaxDetails.Item("TaxClass", I).Value & "", "'", "''") & "' ," & IIf(dgvTaxDetails.Item("WithEffectFrom", I).Value = 1, 1, 0) & ",'" & Replace(dgvTaxDetails.Item("EffectiveDate", I).Value & "", "'", "''") & "',0,0,0,0," & IIf(dgvTaxDetails.Item("SlabSystem", I).Value = True, 1, 0) & ",0,0,0,0,0,0,0,0,'" & Replace(GetSlabString(I) & "", "'", "''") & "')"
                    End If
                    cn.Execute(SSQL)
                End If

            Next

            ' A zero RecordCount is treated as a failed save: the message is shown here, then the
            ' thrown exception reaches the Catch, which shows a second message.
            If cn.RecordCount = 0 Then
                MsgBox("Unable to update to  Database tables" & cn.Exception)

                Throw New Exception("Unable to update to  Database tables")
            End If
            Me.Cursor = Cursors.Default
            If MblnEditMode = False Then
                ' For a new entry opened from another control, the code text and HSNID are added
                ' to that combo and selected. Focus moves to it only if it is enabled and visible.
                If (Not ControlPassed Is Nothing) Then
                    ControlPassed.AddItem(txtHSNCode.Text, HSNID, "", -1)
                    ControlPassed.SelectItem(Val(HSNID))
                    If ControlPassed.Enabled = True And ControlPassed.Visible = True Then
                        ControlPassed.Focus()
                    End If
                    Me.Close()
                Else
                    ' Without a caller control, the form stays open and is reloaded through
                    ' Loadwindow(False, 0) so another code can be entered.
                    Call Loadwindow(False, 0)
                    If txtHSNCode.Enabled = True And txtHSNCode.Visible = True Then
                        txtHSNCode.Focus()
                    End If
                End If
            Else ''<<if edit mode then >>
                ' After an edit the form always closes.
                Me.Close()
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' Returns False only when all eight StartSB/ENDSB cells of the row equal zero; any non-zero
    ''' bound gives True. For example, only ENDSB1 = 5000 returns True.
    ''' </summary>
    Private Function checkSlabValues(ByVal Currow As Integer) As Boolean
        Try
            ' Assigning the result first means an exception caught below still returns True after
            ' its message is shown.
            checkSlabValues = True
            If dgvTaxDetails.Item("StartSB1", Currow).Value = 0 And dgvTaxDetails.Item("StartSB2", Currow).Value = 0 And dgvTaxDetails.Item("StartSB3", Currow).Value = 0 And dgvTaxDetails.Item("StartSB4", Currow).Value = 0 And dgvTaxDetails.Item("ENDSB1", Currow).Value = 0 And dgvTaxDetails.Item("ENDSB2", Currow).Value = 0 And dgvTaxDetails.Item("ENDSB3", Currow).Value = 0 And dgvTaxDetails.Item("ENDSB4", Currow).Value = 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Clears the eight slab start/end boxes and moves each of the four tax-class combos to its
    ''' first item. A combo with no items is left unchanged.
    ''' </summary>
    Public Sub SetSlabField()
        Try
            txtValueEndSB1.Text = ""
            txtValueEndSB2.Text = ""
            txtValueEndSB3.Text = ""
            txtValueEndSB4.Text = ""
            txtValueStartSB1.Text = ""
            txtValueStartSB2.Text = ""
            txtValueStartSB3.Text = ""
            txtValueStartSB4.Text = ""
            If cboTaxClass1.Items.Count > 0 Then
                cboTaxClass1.SelectedIndex = 0
            End If
            If cboTaxClass2.Items.Count > 0 Then
                cboTaxClass2.SelectedIndex = 0
            End If
            If cboTaxClass3.Items.Count > 0 Then
                cboTaxClass3.SelectedIndex = 0
            End If
            If cboTaxClass4.Items.Count > 0 Then
                cboTaxClass4.SelectedIndex = 0
            End If
        Catch ex As Exception
            ' Errors are shown as a warning, with the product name from settings as the caption.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
End Class
