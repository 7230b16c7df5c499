' Saves the batch being edited in this item batch form as up to three tblItemStock rows, one for
' each unit tab: base, packet and box. The save click first checks permission and required fields.
' It then compares each MRP box with its Tag to decide whether an MRP change must become a new
' batch, which turns an edit into an insert. getbatchunique gives a batch unique for each shown
' tab, and CheckDuplicate must accept them before one database transaction begins. Inserts go
' through InsertItemStock under a shared group id, while edits run SQL updates chosen by the batch
' mode kept in lblbatchMode.Tag. After the commit, the saved row for myItemDetails.UnitID is read
' back into myItemDetails and the form closes.
Imports ZensaNo.mdlMain

Partial Public Class frmItemBatch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exits before the transaction starts leave the database untouched. Once it has started, each
    ''' failure path rolls back, resets the cursor and exits. The Catch block rolls back whenever
    ''' cn.BeginTrans reads True.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' The activity checked follows the form's mode: update rights when editing, new-entry
        ' rights otherwise. A refusal leaves from here without any message from this method.
        If Not CheckUserPermission(IIf(MblnEditMode, UserActivity.UpdateEntry, UserActivity.new_Entry), "ItemMaster", False, "") Then Exit Sub
        Try
            Dim Batchunique, Batchunique1, Batchunique2 As String
            Dim blnNewBatch As Boolean

            ' The field checks run in order and stop at the first problem, so the user sees one
            ' message at a time with focus on that control.
            If Trim(txtBatchCode.Text.ToString) = "" Then
                MessageBox.Show("Enter BatchCode", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtBatchCode.Focus()
                Exit Sub
            ElseIf Trim(txtPrate.Text.ToString) = "" Then
                MessageBox.Show("Enter Rate", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtPrate.Focus()
                Exit Sub
            ElseIf cmbUnit.SelectedIndex < 0 Then
                MsgBox("Please select a unit to continue.")
                If cmbUnit.Enabled = True And cmbUnit.Visible = True Then cmbUnit.Focus()
                Exit Sub
            ElseIf lblbatchMode.Tag = "BoardRate Product Single Barcode" And MblnEditMode Then
                MsgBox("The Batch you are updating is a boardrate product. Its Rates Should be changed from boardrate updator ", MsgBoxStyle.Information)
            End If

            ' Each MRP box's Tag is the reference value its Text is compared against. Val turns
            ' both into numbers, so "50" and "50.0" count as equal and a blank counts as 0.
            ' blnNewBatch already starts False, so this branch only confirms that nothing changed.
            If Val(txtBoxMRP.Tag) = Val(txtBoxMRP.Text) And Val(txtPacketMRP.Tag) = Val(txtPacketMRP.Text) And Val(txtMRP.Tag) = Val(txtMRP.Text) Then
                blnNewBatch = False
            End If


            ' The batch mode decides between reusing the batch and creating a new one, but only
            ' when at least one of the three MRPs differs from its Tag.
            If Not (Val(txtBoxMRP.Tag) = Val(txtBoxMRP.Text)) Or Not (Val(txtPacketMRP.Tag) = Val(txtPacketMRP.Text)) Or Not (Val(txtMRP.Tag) = Val(txtMRP.Text)) Then
                Select Case lblbatchMode.Tag
                    ' These modes keep a single MRP, so a changed MRP is written onto the existing
                    ' rows instead of starting a new batch.
                    Case "Normal Item Single Barcode", "Batch With Single MRP", "BoardRate Product Single Barcode"
                        'MRP Cant be varied in these
                        blnNewBatch = False
                    Case "Batch With Multi MRP", "Batch With Multi MRP & Expiry"
                        'Each Batch can have its own MRP
                        If (Val(txtBoxMRP.Tag) = Val(txtBoxMRP.Text) And Not txtBoxMRP.Tag.ToString = "" And Not txtBoxMRP.Text.ToString = "") Or (Val(txtPacketMRP.Tag) = Val(txtPacketMRP.Text) And Not txtPacketMRP.Tag.ToString = "" And Not txtPacketMRP.Text.ToString = "") Or (Val(txtMRP.Tag) = Val(txtMRP.Text) And Not txtMRP.Tag.ToString = "" And Not txtMRP.Text.ToString = "") Then
                            MsgBox("Please change all batchcode in case of 'Batch With Multi MRP' or 'Batch With Multi MRP & Expiry'", MsgBoxStyle.Critical)
                            blnNewBatch = True
                            Exit Sub
                        Else
                            ' This is reached only when no filled MRP pair is unchanged, so any
                            ' differing MRP marks the save as a new batch.
                            If Not (Val(txtBoxMRP.Tag) = Val(txtBoxMRP.Text)) Or Not (Val(txtPacketMRP.Tag) = Val(txtPacketMRP.Text)) Or Not (Val(txtMRP.Tag) = Val(txtMRP.Text)) Then
                                blnNewBatch = True
                            End If
                            'Expiry can be varied in each Batch
                        End If
                End Select
            End If

            ' When an MRP change calls for a new batch, clearing the edit flag sends the save
            ' below down the insert path. The flag is local to this save, so a later save from
            ' this form starts again from the form's edit mode.
            Dim blnEditMode As Boolean = MblnEditMode
            If blnEditMode And blnNewBatch Then
                blnEditMode = False
                ' Turning an edit into a new batch also needs new-entry rights, on top of the
                ' update rights checked at the start.
                If Not CheckUserPermission(UserActivity.new_Entry, "ItemMaster", False, "") Then Exit Sub
            End If
            ' A blank base conversion is written back as 1, so the Val calls in the update SQL
            ' below store 1 rather than 0.
            If txtConversion.Text = "" Then
                txtConversion.Text = "1"
            End If
            ' Uniques for tabs that are not shown keep this starting value and are still passed to
            ' CheckDuplicate and InsertItemStock.
            Batchunique1 = ""
            Batchunique2 = ""
            Batchunique = ""

            'Validate Batchcodes & Find Batchuniques
            If TabControl1.TabPages.Count = 3 Then

                If Trim(txtBatchCode.Text) = "" Then
                    MessageBox.Show("Please select batchcode for " & mTabpage1.Text)
                    TabControl1.SelectedTab = mTabpage1
                    If txtBatchCode.Enabled = True And txtBatchCode.Visible = True Then txtBatchCode.Focus()
                    Exit Sub
                ElseIf Trim(txtPacketBatchCode.Text) = "" Then
                    MessageBox.Show("Please select batchcode for " & mTabpage2.Text)
                    TabControl1.SelectedTab = mTabpage2
                    If txtPacketBatchCode.Enabled = True And txtPacketBatchCode.Visible = True Then txtPacketBatchCode.Focus()
                    Exit Sub
                ElseIf Trim(txtBoxBatchCode.Text) = "" Then
                    MessageBox.Show("Please select batchcode for " & mTabpage3.Text)
                    TabControl1.SelectedTab = mTabpage3
                    If txtBoxBatchCode.Enabled = True And txtBoxBatchCode.Visible = True Then txtBoxBatchCode.Focus()
                    Exit Sub
                End If
            ElseIf TabControl1.TabPages.Count = 2 Then
                If Trim(txtBatchCode.Text) = "" Then
                    MessageBox.Show("Please select batchcode for " & mTabpage1.Text)
                    TabControl1.SelectedTab = mTabpage1
                    If txtBatchCode.Enabled = True And txtBatchCode.Visible = True Then
                        txtBatchCode.Focus()
                    End If
                    Exit Sub
                ElseIf Trim(txtPacketBatchCode.Text) = "" Then
                    MessageBox.Show("Please select batchcode for " & mTabpage2.Text)
                    TabControl1.SelectedTab = mTabpage2
                    If txtPacketBatchCode.Enabled = True And txtPacketBatchCode.Visible = True Then txtPacketBatchCode.Focus()
                    Exit Sub
                End If
            ElseIf TabControl1.TabPages.Count = 1 Then
                If Trim(txtBatchCode.Text) = "" Then
                    MessageBox.Show("Please select batchcode for " & mTabpage1.Text)
                    TabControl1.SelectedTab = mTabpage1
                    If txtBatchCode.Enabled = True And txtBatchCode.Visible = True Then
                        txtBatchCode.Focus()
                    End If
                    Exit Sub
                End If
            End If

            ' getbatchunique is given each shown unit's batch code, MRP, the shared expiry date,
            ' its tab page and a text box. A result of "0" from any call cancels the save before
            ' anything is written.
            If TabControl1.TabPages.Count = 3 Then
                'Has all three tabs
                Batchunique = getbatchunique(txtBatchCode.Text, Val(txtMRP.Text), dtpExpiry.Value, mTabpage1, txtBatchCode)
                Batchunique1 = getbatchunique(txtPacketBatchCode.Text, Val(txtPacketMRP.Text), dtpExpiry.Value, mTabpage2, txtPacketMRP)
                Batchunique2 = getbatchunique(txtBoxBatchCode.Text, Val(txtBoxMRP.Text), dtpExpiry.Value, mTabpage3, txtBoxMRP)
                If Batchunique = "0" Or Batchunique1 = "0" Or Batchunique2 = "0" Then Exit Sub
            ElseIf TabControl1.TabPages.Count = 2 Then
                'Has only two tabs
                Batchunique = getbatchunique(txtBatchCode.Text, Val(txtMRP.Text), dtpExpiry.Value, mTabpage1, txtBatchCode)
                Batchunique1 = getbatchunique(txtPacketBatchCode.Text, Val(txtPacketMRP.Text), dtpExpiry.Value, mTabpage2, txtPacketMRP)
                If Batchunique = "0" Or Batchunique1 = "0" Then Exit Sub
            ElseIf TabControl1.TabPages.Count = 1 Then
                'Has only One tab
                Batchunique = getbatchunique(txtBatchCode.Text, Val(txtMRP.Text), dtpExpiry.Value, mTabpage1, txtBatchCode)
                If Batchunique = "0" Then Exit Sub
            End If

            ' CheckDuplicate takes the uniques in base, box, packet order, unlike the base,
            ' packet, box order used for InsertItemStock. A False result stops the save before the
            ' transaction starts.
            If CheckDuplicate(Batchunique, Batchunique2, Batchunique1) = False Then
                Exit Sub
            End If

            ' From here on the database is changed inside one transaction, so each failure below
            ' undoes everything this save has written.
            Me.Cursor = Cursors.WaitCursor
            Dim MblnTrans As Boolean = True
            cn.BeginTrans = True
            Dim lngID As Long
            Dim MstrSQL As String

            If blnEditMode = False Then

                ' One group id from GetMaxID is shared by every unit row inserted for this batch,
                ' which ties them together as one stock group.
                lngID = GetMaxID("tblItemStock", "ItemStockGroupId", "")

                ' InsertItemStock is called for units 1, 2 and 3 whatever the tab count, and each
                ' call gets all three uniques. Only a failure of the first call shows a message
                ' here. A failure of the second or third rolls back the earlier inserts without
                ' one.
                If InsertItemStock(1, lngID, Batchunique, Batchunique1, Batchunique2) = True Then
                    If InsertItemStock(2, lngID, Batchunique, Batchunique1, Batchunique2) = False Then
                        cn.RollbackTrans = True
                        MblnTrans = False
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                    If InsertItemStock(3, lngID, Batchunique, Batchunique1, Batchunique2) = False Then
                        cn.RollbackTrans = True
                        MblnTrans = False
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                Else
                    MsgBox("Error occured while saving batchcode. Please try again.")
                    cn.RollbackTrans = True
                    MblnTrans = False
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            Else
                ' Edits choose their SQL by batch mode. In the single-MRP modes, each row is found
                ' by the ItemStockID kept in its batch code box's Tag, and its BatchUnique is
                ' overwritten with the newly computed value.
                Select Case lblbatchMode.Tag
                    Case "Normal Item Single Barcode", "Batch With Single MRP", "BoardRate Product Single Barcode"
                        'Update All Items with the same Batchunique
                        'Single MRP for all batches unless property is changed
                        MstrSQL = "update tblItemStock set DiscMode=" & cmbPrate.SelectedIndex & ", itemstockGroupId =" & Val(lblBatchCode.Tag) & ", BatchUnique='" & Replace(Batchunique, "'", "''") & "', " & _
                            " BatchCode='" & Replace(txtBatchCode.Text.ToString, "'", "''") & "'" & _
                            ",MRP=" & Val(txtMRP.Text) & _
                            ",Prate=" & Val(txtPrate.Text) & _
                            ",Crate=" & Val(txtCrate.Text) & _
                            ",Srate1=" & Val(txtSRate1.Text) & _
                            ",Srate2=" & Val(txtSRate2.Text) & _
                            ",Srate3=" & Val(txtSRate3.Text) & _
                            ",Srate4=" & Val(txtSRate4.Text) & _
                            ",Srate5=" & Val(txtSRate5.Text) & _
                            ",Srate1Per=" & Val(txtSRatePer1.Text) & _
                            ",Srate2Per=" & Val(txtSRatePer2.Text) & _
                            ",Srate3Per=" & Val(txtSRatePer3.Text) & _
                            ",Srate4Per=" & Val(txtSRatePer4.Text) & _
                            ",Srate5Per=" & Val(txtSRatePer5.Text) & _
                            ",mrpPer=" & Val(txtMRPPer.Text) & _
                            ",UnitConvID=" & Val(0) & _
                            ",Unit1Conv=" & Val(txtConversion.Text) & _
                            ",Unit2Conv=" & Val(txtPacketConversion.Text) & _
                            ",Unit3Conv=" & Val(txtBoxConversion.Text) & _
                            ",Expirydate='" & Format(dtpExpiry.Value, "dd-MMM-yyyy") & "'" & _
                            ",SerialNo1='" & Replace(txtSerielNo1.Text.ToString, "'", "''") & "'" & _
                            ",SerialNo2='" & Replace(txtSerialNo2.Text.ToString, "'", "''") & "'" & _
                            ",SerialNo3='" & Replace(txtSerialNo3.Text.ToString, "'", "''") & "'" & _
                            ",Unit1='" & Replace(cmbUnit.Text.ToString, "'", "''") & "'" & _
                            ",Unit2='" & Replace(cmbPacketUnit.Text.ToString, "'", "''") & "'" & _
                            ",Unit3='" & Replace(cmbBoxUnit.Text.ToString, "'", "''") & "'" & _
                            ",ActiveStatus=" & IIf(chkDeactive.Checked, 1, 0) & _
                            ",BatchID=" & Val(cmbUnit.Tag.ToString) & _
                            " where  UnitID=0 and ItemStockID =" & Val(txtBatchCode.Tag.ToString)

                        ' The base row, UnitID 0, also carries the three unit names and the three
                        ' conversion factors for the item. The expiry date is sent as a
                        ' dd-MMM-yyyy string literal.
                        cn.Execute(MstrSQL)
                        ' cn.RecordCount is taken as the number of rows the update touched. Zero
                        ' means the row was not found, so the whole save is undone.
                        If cn.RecordCount <= 0 Then
                            MsgBox("Could not update batch " & txtBatchCode.Text.ToString, MsgBoxStyle.Information)
                            cn.RollbackTrans = True
                            MblnTrans = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        ' Packet and box rows are updated only when their batch code box holds
                        ' text, so a one-tab item updates just the base row. These rows keep their
                        ' own unit name in Unit1 and their own factor in Unit2Conv or Unit3Conv.
                        If txtPacketBatchCode.Text <> "" Then
                            MstrSQL = "update tblItemStock set itemstockGroupId =" & Val(lblBatchCode.Tag) & ", BatchUnique='" & Replace(Batchunique1, "'", "''") & "'," & _
                           "BatchCode='" & Replace(txtPacketBatchCode.Text.ToString, "'", "''") & "'" & _
                           ",MRP=" & Val(txtPacketMRP.Text) & _
                           ",Prate=" & Val(txtPacketPrate.Text) & _
                           ",Crate=" & Val(txtPacketCrate.Text) & _
                           ",Srate1=" & Val(txtPacketSrate1.Text) & _
                           ",Srate2=" & Val(txtPacketSrate2.Text) & _
                           ",Srate3=" & Val(txtPacketSrate3.Text) & _
                           ",Srate4=" & Val(txtPacketSrate4.Text) & _
                           ",Srate5=" & Val(txtPacketSrate5.Text) & _
                           ",Srate1Per=" & Val(txtPacketSrate1Per.Text) & _
                           ",Srate2Per=" & Val(txtPacketSrate2Per.Text) & _
                           ",Srate3Per=" & Val(txtPacketSrate3Per.Text) & _
                           ",Srate4Per=" & Val(txtPacketSrate4Per.Text) & _
                           ",Srate5Per=" & Val(txtPacketSrate5Per.Text) & _
                           ",mrpper=" & Val(txtPacketPer.Text) & _
                           ",Unit2Conv=" & Val(txtPacketConversion.Text) & _
                           ",DiscMode=" & cmbPrate.SelectedIndex & _
                           ",Unit1='" & Replace(cmbPacketUnit.Text.ToString, "'", "''") & "'," & _
                           "Expirydate='" & Format(dtpExpiry.Value, "dd-MMM-yyyy") & "'," & _
                           "SerialNo1='" & Replace(txtSerielNo1.Text.ToString, "'", "''") & "'," & _
                           "SerialNo2='" & Replace(txtSerialNo2.Text.ToString, "'", "''") & "'," & _
                           "SerialNo3='" & Replace(txtSerialNo3.Text.ToString, "'", "''") & "'," & _
                           "ActiveStatus=" & IIf(chkDeactive.Checked, 1, 0) & _
                           ",BatchID=" & Val(cmbUnit.Tag.ToString) & _
                           " where UnitID=1 and ItemStockID =" & Val(txtPacketBatchCode.Tag.ToString)
                            ' UnitID 1 marks the packet row, whose ItemStockID comes from the
                            ' packet batch code box's Tag.
                            cn.Execute(MstrSQL)
                            If cn.RecordCount <= 0 Then
                                MsgBox("Could not update batch " & txtPacketBatchCode.Text.ToString, MsgBoxStyle.Information)
                                cn.RollbackTrans = True
                                MblnTrans = False
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                        End If

                        ' The box row follows the same pattern: UnitID 2, keyed by the box batch
                        ' code box's Tag.
                        If txtBoxBatchCode.Text <> "" Then
                            MstrSQL = "update tblItemStock set itemstockGroupId =" & Val(lblBatchCode.Tag) & ",BatchUnique='" & Replace(Batchunique2, "'", "''") & "'," & _
                           "BatchCode='" & Replace(txtBoxBatchCode.Text.ToString, "'", "''") & "'," & _
                           "MRP=" & Val(txtBoxMRP.Text) & _
                           ",Prate=" & Val(txtBoxPrate.Text) & _
                           ",Crate=" & Val(txtBoxCrate.Text) & _
                           ",Srate1=" & Val(txtBoxSrate1.Text) & _
                           ",Srate2=" & Val(txtBoxSrate2.Text) & _
                           ",Srate3=" & Val(txtBoxSrate3.Text) & _
                           ",Srate4=" & Val(txtBoxSrate4.Text) & _
                           ",Srate5=" & Val(txtBoxSrate5.Text) & _
                           ",Srate1Per=" & Val(txtBoxSrate1Per.Text) & _
                           ",Srate2Per=" & Val(txtBoxSrate2Per.Text) & _
                           ",Srate3Per=" & Val(txtBoxSrate3Per.Text) & _
                           ",Srate4Per=" & Val(txtBoxSrate4Per.Text) & _
                           ",Srate5Per=" & Val(txtBoxSrate5Per.Text) & _
                           ",Mrpper=" & Val(txtBoxMRPPer.Text) & _
                           ",Unit3Conv=" & Val(txtBoxConversion.Text) & _
                           ",DiscMode=" & cmbPrate.SelectedIndex & _
                           ",Unit1='" & Replace(cmbBoxUnit.Text.ToString, "'", "''") & "'," & _
                           "Expirydate='" & Format(dtpExpiry.Value, "dd-MMM-yyyy") & "'," & _
                           "SerialNo1='" & Replace(txtSerielNo1.Text.ToString, "'", "''") & "'," & _
                           "SerialNo2='" & Replace(txtSerialNo2.Text.ToString, "'", "''") & "'," & _
                           "SerialNo3='" & Replace(txtSerialNo3.Text.ToString, "'", "''") & "'," & _
                           "ActiveStatus=" & IIf(chkDeactive.Checked, 1, 0) & _
                           ",BatchID=" & Val(cmbUnit.Tag.ToString) & _
                           " where UnitID=2 and ItemStockID =" & Val(txtBoxBatchCode.Tag.ToString)
                            cn.Execute(MstrSQL)
                            If cn.RecordCount <= 0 Then
                                MsgBox("Could not update batch " & txtBoxBatchCode.Text.ToString, MsgBoxStyle.Information)
                                cn.RollbackTrans = True
                                MblnTrans = False
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                        End If

                    ' In multi-MRP modes, rows are matched by BatchUnique instead of ItemStockID.
                    ' Every UnitID 0 row sharing the computed unique is updated, and BatchUnique
                    ' itself is left unchanged. The base row also records the packet and box
                    ' uniques in Unit2BatchUnique and Unit3BatchUnique.
                    Case "Batch With Multi MRP", "Batch With Multi MRP & Expiry"
                        'Update Batches with Matching Batchunique

                        MstrSQL = "update tblItemStock set DiscMode=" & cmbPrate.SelectedIndex & ",itemstockGroupId =" & Val(lblBatchCode.Tag) & ", BatchCode='" & Replace(txtBatchCode.Text.ToString, "'", "''") & "'" & _
                              ",MRP=" & Val(txtMRP.Text) & _
                              ",Prate=" & Val(txtPrate.Text) & _
                              ",Crate=" & Val(txtCrate.Text) & _
                              ",Srate1=" & Val(txtSRate1.Text) & _
                              ",Srate2=" & Val(txtSRate2.Text) & _
                              ",Srate3=" & Val(txtSRate3.Text) & _
                              ",Srate4=" & Val(txtSRate4.Text) & _
                              ",Srate5=" & Val(txtSRate5.Text) & _
                              ",Srate1Per=" & Val(txtSRatePer1.Text) & _
                              ",Srate2Per=" & Val(txtSRatePer2.Text) & _
                              ",Srate3Per=" & Val(txtSRatePer3.Text) & _
                              ",Srate4Per=" & Val(txtSRatePer4.Text) & _
                              ",Srate5Per=" & Val(txtSRatePer5.Text) & _
                              ",mrpPer=" & Val(txtMRPPer.Text) & _
                              ",UnitConvID=" & Val(0) & _
                              ",Unit1Conv=" & Val(txtConversion.Text) & _
                              ",Unit2Conv=" & Val(txtPacketConversion.Text) & _
                              ",Unit3Conv=" & Val(txtBoxConversion.Text) & _
                              ",Expirydate='" & Format(dtpExpiry.Value, "dd-MMM-yyyy") & "'" & _
                              ",SerialNo1='" & Replace(txtSerielNo1.Text.ToString, "'", "''") & "'" & _
                              ",SerialNo2='" & Replace(txtSerialNo2.Text.ToString, "'", "''") & "'" & _
                              ",SerialNo3='" & Replace(txtSerialNo3.Text.ToString, "'", "''") & "'" & _
                              ",ActiveStatus=" & IIf(chkDeactive.Checked, 1, 0) & _
                              ",Unit2BatchUnique='" & Replace(Batchunique1, "'", "''") & _
                              "',Unit3BatchUnique='" & Replace(Batchunique2, "'", "''") & _
                              "',BatchID=" & Val(cmbUnit.Tag.ToString) & _
                              ",Unit1='" & Replace(cmbUnit.Text.ToString, "'", "''") & _
                              "',Unit2='" & Replace(cmbPacketUnit.Text.ToString, "'", "''") & _
                              "',Unit3='" & Replace(cmbBoxUnit.Text.ToString, "'", "''") & _
                              "'   where BatchUnique='" & Replace(Batchunique, "'", "''") & "' and UnitID=0"
                        ' Zero affected rows means no base row carries this unique, so the save is
                        ' rolled back.
                        cn.Execute(MstrSQL)
                        If cn.RecordCount <= 0 Then
                            MsgBox("Could not update batch " & txtBatchCode.Text.ToString, MsgBoxStyle.Information)
                            cn.RollbackTrans = True
                            MblnTrans = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        ' Packet and box rows are matched by their own uniques. Unlike the
                        ' single-MRP branch, these updates set no expiry date or serial numbers on
                        ' them.
                        If txtPacketBatchCode.Text <> "" Then
                            MstrSQL = "update tblItemStock set itemstockGroupId =" & Val(lblBatchCode.Tag) & ", BatchCode='" & Replace(txtPacketBatchCode.Text.ToString, "'", "''") & "'" & _
                            ",MRP=" & Val(txtPacketMRP.Text) & _
                            ",Prate=" & Val(txtPacketPrate.Text) & _
                            ",Crate=" & Val(txtPacketCrate.Text) & _
                            ",Srate1=" & Val(txtPacketSrate1.Text) & _
                            ",Srate2=" & Val(txtPacketSrate2.Text) & _
                            ",Srate3=" & Val(txtPacketSrate3.Text) & _
                            ",Srate4=" & Val(txtPacketSrate4.Text) & _
                            ",Srate5=" & Val(txtPacketSrate5.Text) & _
                            ",Srate1Per=" & Val(txtPacketSrate1Per.Text) & _
                            ",Srate2Per=" & Val(txtPacketSrate2Per.Text) & _
                            ",Srate3Per=" & Val(txtPacketSrate3Per.Text) & _
                            ",Srate4Per=" & Val(txtPacketSrate4Per.Text) & _
                            ",Srate5Per=" & Val(txtPacketSrate5Per.Text) & _
                            ",mrpper=" & Val(txtPacketPer.Text) & _
                            ",Unit2Conv=" & Val(txtPacketConversion.Text) & _
                            ",DiscMode=" & cmbPrate.SelectedIndex & _
                            ",ActiveStatus=" & IIf(chkDeactive.Checked, 1, 0) & _
                            ",BatchID=" & Val(cmbUnit.Tag.ToString) & _
                            ",Unit1='" & Replace(cmbPacketUnit.Text.ToString, "'", "''") & "' where UnitID=1 and BatchUnique='" & Replace(Batchunique1, "'", "''") & "'"
                            cn.Execute(MstrSQL)
                            If cn.RecordCount <= 0 Then
                                MsgBox("Could not update batch " & txtPacketBatchCode.Text.ToString, MsgBoxStyle.Information)
                                cn.RollbackTrans = True
                                MblnTrans = False
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                        End If

                        ' The box row is matched by UnitID 2 together with the box unique returned
                        ' by getbatchunique.
                        If txtBoxBatchCode.Text <> "" Then
                            MstrSQL = "update tblItemStock set itemstockGroupId =" & Val(lblBatchCode.Tag) & ", BatchCode='" & Replace(txtBoxBatchCode.Text.ToString, "'", "''") & "'" & _
                             ",MRP=" & Val(txtBoxMRP.Text) & _
                             ",Prate=" & Val(txtBoxPrate.Text) & _
                             ",Crate=" & Val(txtBoxCrate.Text) & _
                             ",Srate1=" & Val(txtBoxSrate1.Text) & _
                             ",Srate2=" & Val(txtBoxSrate2.Text) & _
                             ",Srate3=" & Val(txtBoxSrate3.Text) & _
                             ",Srate4=" & Val(txtBoxSrate4.Text) & _
                             ",Srate5=" & Val(txtBoxSrate5.Text) & _
                             ",Srate1Per=" & Val(txtBoxSrate1Per.Text) & _
                             ",Srate2Per=" & Val(txtBoxSrate2Per.Text) & _
                             ",Srate3Per=" & Val(txtBoxSrate3Per.Text) & _
                             ",Srate4Per=" & Val(txtBoxSrate4Per.Text) & _
                             ",Srate5Per=" & Val(txtBoxSrate5Per.Text) & _
                             ",Mrpper=" & Val(txtBoxMRPPer.Text) & _
                             ",Unit3Conv=" & Val(txtBoxConversion.Text) & _
                             ",DiscMode=" & cmbPrate.SelectedIndex & _
                             ",ActiveStatus=" & IIf(chkDeactive.Checked, 1, 0) & _
                             ",BatchID=" & Val(cmbUnit.Tag.ToString) & _
                             ",Unit1='" & Replace(cmbBoxUnit.Text.ToString, "'", "''") & "' " & _
                             " where UnitID=2 and BatchUnique ='" & Replace(Batchunique2, "'", "''") & "'"
                            cn.Execute(MstrSQL)
                            If cn.RecordCount <= 0 Then
                                MsgBox("Could not update batch " & txtBoxBatchCode.Text.ToString, MsgBoxStyle.Information)
                                cn.RollbackTrans = True
                                MblnTrans = False
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                        End If

                    ' An unknown batch mode runs no update. The message is shown and execution
                    ' carries on to the commit with nothing written.
                    Case Else
                        MsgBox("NOT FOUND")
                End Select
                Me.Cursor = Cursors.Default
            End If

            ' Both the insert path and the update path reach this commit. The steps after it
            ' reload the saved row so the caller can read it from myItemDetails.
            cn.CommitTrans = True
            Dim MstrBarcode As String
            MblnTrans = False
            Me.Cursor = Cursors.Default
            MstrBarcode = ""
            ' Status is cleared first, so it reads GOTBATCH only when the lookup below finds a
            ' row.
            myItemDetails.Status = ""
            ' myItemDetails.UnitID picks which unit's unique to look up: 0 base, 1 packet, 2 box.
            Select Case myItemDetails.UnitID
                Case 0
                    MstrBarcode = "Select ItemStockID,batchunique,PRate,MRP from tblitemstock where batchunique='" & Batchunique.Replace("'", "''") & "'"
                Case 1
                    MstrBarcode = "Select ItemStockID,batchunique,PRate,MRP from tblitemstock where batchunique='" & Batchunique1.Replace("'", "''") & "'"
                Case 2
                    MstrBarcode = "Select ItemStockID,batchunique,PRate,MRP from tblitemstock where batchunique='" & Batchunique2.Replace("'", "''") & "'"
            End Select

            Dim rstBarcode As sqlControl
            rstBarcode = New sqlControl
            rstBarcode.Open(MstrBarcode)
            ' Only the first row returned fills myItemDetails, even if several rows share the
            ' unique.
            If Not rstBarcode.eof Then
                myItemDetails.ItemStockID = rstBarcode.Item("ItemStockID")
                myItemDetails.BatchUnique = rstBarcode.Item("batchunique")
                myItemDetails.Status = "GOTBATCH"
                myItemDetails.Prate = rstBarcode.Item("PRate")
                myItemDetails.MRP = rstBarcode.Item("MRP")
            End If
            ' The chosen price-rate mode is stored under ItemMasterPLMode.
            SaveSettings("ItemMasterPLMode", cmbPrate.SelectedIndex)
            ' A modal window closes without validating its fields, as on .NET; Mono's Close would
            ' validate the batch code just saved and refuse it as a duplicate.
            If Modal Then DialogResult = DialogResult.Cancel Else Me.Close()
        Catch ex As Exception
            ' Errors from anywhere in the save land here. The rollback is tried only when
            ' cn.BeginTrans reads True, and the cursor is always reset.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            If cn.BeginTrans = True Then cn.RollbackTrans = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
