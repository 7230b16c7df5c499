' Saves an item master record from this form when Save is clicked. It checks permission and
' required fields, then fills in default lookup choices. It then inserts or updates a row in
' tblItemMaster using SQL built from the controls, logs the action and stores the photo. Next it
' either creates stock directly or opens the batch window, and can remember defaults for the next
' entry. Finally it resets or closes the form, or hands the item code back to whichever calling
' form is set. MblnEditMode chooses insert or update, and txtItemCode.Tag carries the item ID from
' the write step to the batch and stock steps.
Imports System.Drawing.Image


Partial Public Class frmItemMaster
    Inherits System.Windows.Forms.Form

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click


        ' Checks the UpdateEntry right when editing and the new_Entry right otherwise. On refusal
        ' the handler leaves before any validation or write.
        If Not CheckUserPermission(IIf(MblnEditMode = True, UserActivity.UpdateEntry, UserActivity.new_Entry), "ItemMaster", False, "") Then Exit Sub

        Try


            Dim strSQL As String


            ' Trim makes a code of only spaces count as empty.
            If Trim(txtItemCode.Text.ToString) = "" Then
                MessageBox.Show("Enter Item Code")
                txtItemCode.Focus()
                Exit Sub
            End If
            If UCase(DCSApp.Strlanguage) <> "ENGLISH" Then

                If UCase(DCSApp.Strlanguage) <> "ARABIC" Then

                    If txtItemCodeUniCode.Text = "" And txtItemCodeUniCode.Visible = True Then

                    End If

                    If txtItemNameUnicode.Text = "" And txtItemNameUnicode.Visible = True Then
                    End If

                End If

            End If

            ' A blank name is prefilled with the item code, which is known to be non-empty here. A
            ' second click on Save then passes this check unless the user clears the name.
            If Trim(txtItemName.Text.ToString) = "" Then
                MessageBox.Show("Enter ItemMaster Name")
                txtItemName.Text = txtItemCode.Text.ToString
                txtItemName.Focus()
                Exit Sub
            End If


            ' Multi MRP and expiry mode needs expiry on. Yes switches expiry on and the save goes
            ' ahead. No drops the selection and falls back to the plain multi MRP mode.
            If cmbBatchMode.Text = BatchMode.BatchWithMultiMRPExpiry And tgsExpiry.Checked = False Then

                If (MsgBox("you have selected 'Batch With Multi MRP & Expiry'. Do you want to enable Expiry for this item now?.", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes) Then

                    tgsExpiry.Checked = True

                Else
                    cmbBatchMode.SelectedIndex = -1
                    cmbBatchMode.Text = BatchMode.BatchWithMultiMRP

                End If

            End If


            ' Stops the save whenever no batch mode ends up selected, including after the fallback
            ' above.
            If cmbBatchMode.SelectedIndex < 0 Then
                MsgBox("Please select a batch mode.", MsgBoxStyle.Information)
                Exit Sub

            End If


            ' Any unselected lookup defaults to its first entry, so the ItemData reads in the SQL
            ' below always get an index of zero or more.
            If cmbcategory.SelectedIndex < 0 Then
                cmbcategory.SelectedIndex = 0
            End If


            If cmbDepartment.SelectedIndex < 0 Then
                cmbDepartment.SelectedIndex = 0
            End If

            If cmbHSN.SelectedIndex < 0 Then
                cmbHSN.SelectedIndex = 0
            End If


            If cmbmanufacturer.SelectedIndex < 0 Then
                cmbmanufacturer.SelectedIndex = 0
            End If


            If cmbProductGroup.SelectedIndex < 0 Then
                cmbProductGroup.SelectedIndex = 0
            End If


            If cmbProductType.SelectedIndex < 0 Then
                cmbProductType.SelectedIndex = 0
            End If


            If cmbUnit.SelectedIndex < 0 Then
                cmbUnit.SelectedIndex = 0
            End If


            ' Even after defaulting, an empty unit text stops the save.
            If cmbUnit.Text = "" Then
                MsgBox(" PLease select a valid UNIT Name ")
                Exit Sub

            End If


            ' IntNoOrWeight is 2 when the measurement reads "NOS" in any letter case and 1
            ' otherwise. For example, "nos" gives 2 and "KG" gives 1.
            Dim UOMType As Integer

            If cboMeasurement.Text.ToUpper = "NOS" Then
                UOMType = 2
            Else
                UOMType = 1
            End If
            Cursor = Cursors.WaitCursor

            ' New item: the ID comes from GetMaxID on tblItemMaster.ItemID and is kept in
            ' txtItemCode.Tag. The batch code, stock and batch window steps below read it from
            ' there.
            If Not MblnEditMode Then
                MaxID = 0
                MaxID = GetMaxID("tblItemMaster", "ItemID", "")

                txtItemCode.Tag = MaxID

                ' A batch code is handled here only when the unit's ItemDataString equals
                ' StockUnit.Unit and the batch mode is NormalItem or
                ' BoardRateProductSingleBarcode.
                If Val(cmbUnit.ItemDataString(cmbUnit.SelectedIndex)) = StockUnit.Unit Then
                    BatchMode.SelectedBatchMode = cmbBatchMode.SelectedItem.ToString
                    Select Case BatchMode.SelectedBatchMode
                        Case BatchMode.NormalItem, BatchMode.BoardRateProductSingleBarcode
                            If Not MblnEditMode Then
                                ' A blank batch code is generated from the new item ID. A typed
                                ' code is checked for duplicates first, and a duplicate clears the
                                ' field and aborts before anything is written.
                                If txtBatchCode.Text = "" Then
                                    txtBatchCode.Text = GetBatchCode(Val(txtItemCode.Tag))
                                Else
                                    Dim strProname As String = txtItemName.Text
                                    Dim rSr As Boolean = isDuplicateBatchExists(txtBatchCode.Text, strProname)
                                    If rSr = True Then
                                        MsgBox("The batch " & txtBatchCode.Text & " already exists for item" & strProname & "Item Only Created. Batch creation aborted", MsgBoxStyle.Critical)
                                        txtBatchCode.Text = ""
                                        Cursor = Cursors.Default
                                        Me.Enabled = True

                                        Exit Sub
                                    End If
                                End If
                            End If
                    End Select

                End If

                ' Text values have single quotes doubled so they stay inside the quoted literals,
                ' and the Unicode columns use the N prefix. Numbers pass through Val, so "12abc"
                ' becomes 12 and "abc" becomes 0. The manufacturer ID fills both Manufacturer and
                ' MnfID. ProductTypeID is the list position, not ItemData. The date and time come
                ' from separate Now() calls formatted as dd/MMM/yyyy and HH:mm:ss.
                strSQL = "Insert Into tblItemMaster (ItemID,ItemCode,ItemName,Manufacturer,DepartmentID,CategoryID,PGID,HSNID,Unit,UNITID,ROL,MinQty,MaxQty,MinRate,MaxRate,Rack,AgentCommPer,Coolie,PLUNO,ProductType,ProductTypeID,Description,ItemNameUniCode,ItemCodeUniCode,ActiveStatus,Notes,UPC,BatchMode,BlnExpiry,MnfID,IntNoOrWeight,UserID,SystemName,LastUpdateDate,LastUpdateTime) values (" & MaxID & ",N'" & Replace(txtItemCode.Text.ToString, "'", "''") &
                  "',N'" & Replace(txtItemName.Text.ToString, "'", "''") &
                  "'," & cmbmanufacturer.ItemData(cmbmanufacturer.SelectedIndex) &
                  "," & cmbDepartment.ItemData(cmbDepartment.SelectedIndex) &
                  "," & cmbcategory.ItemData(cmbcategory.SelectedIndex) &
                  "," & cmbProductGroup.ItemData(cmbProductGroup.SelectedIndex) &
                  "," & cmbHSN.ItemData(cmbHSN.SelectedIndex) &
                  ",'" & Replace(cmbUnit.SelectedItem.ToString, "'", "''") &
                  "'," & cmbUnit.ItemData(cmbUnit.SelectedIndex) &
                  "," & Val(txtROL.Text.ToString) &
                  "," & Val(txtMinQty.Text.ToString) &
                  "," & Val(txtMaxQty.Text.ToString) &
                  "," & Val(txtMinRate.Text.ToString) &
                  "," & Val(txtMaxRate.Text.ToString) &
                  ",'" & Replace(TxtRack.Text.ToString, "'", "''") &
                  "' ," & Val(txtAgentCommission.Text.ToString) &
                  "," & Val(txtAddCharges.Text) &
                  ",'" & Replace(txtPartCode.Text.ToString, "'", "''") &
                  "','" & Replace(cmbProductType.SelectedItem.ToString, "'", "''") &
                  "'," & cmbProductType.SelectedIndex &
                  ",'" & Replace(txtProductDescription.Text.ToString, "'", "''") &
                  "',N'" & Replace(txtItemNameUnicode.Text.ToString, "'", "''") &
                  "',N'" & Replace(txtItemCodeUniCode.Text.ToString, "'", "''") &
                  "'," & IIf(tgsActive.Checked = True, 1, 0) &
                  ",'" & Replace(txtNotes.Text.ToString, "'", "''") &
                  "','" & Replace(txtUPC.Text.ToString, "'", "''") &
                  "','" & Replace(Trim(cmbBatchMode.SelectedItem.ToString), "'", "''") &
                  "'," & IIf(tgsExpiry.Checked = True, 1, 0) &
                  "," & cmbmanufacturer.ItemData(cmbmanufacturer.SelectedIndex) &
                  "," & UOMType &
                  "," & DCSApp.strUserID &
                  " , '" & Replace(DCSApp.StrComputerName, "'", "''") &
                  "' , '" & Format(Now(), "dd/MMM/yyyy") &
                  "','" & Format(Now(), "HH:mm:ss") &
                  "')"

                cn.Execute(strSQL)
                ' A record count of zero is treated as nothing written. The handler stops before
                ' logging, saving the photo or creating stock.
                If cn.RecordCount = 0 Then
                    MsgBox("No value is inserted or updated", MsgBoxStyle.Critical, My.Settings.SubCodeName)
                    Cursor = Cursors.Default
                    Exit Sub
                End If

                ' Logs the insert with the new ID, using the same quote-doubled code and name.
                writeuserlog(UserActivity.new_Entry, Replace(txtItemCode.Text.ToString, "'", "''"), "Insert New Item " & Replace(txtItemName.Text.ToString, "'", "''"), 502, 502, Replace(txtItemCode.Text.ToString, "'", "''"), MaxID, "ITEMMASTER")


                ' The photo is stored only when the picture box Tag marks it as "YESIMAGE".
                If PtbPhoto.Tag = "YESIMAGE" Then
                    SaveImageBinary(MaxID, txtItemCode.Text.ToString, "Item", PtbPhoto)
                End If

            Else

                MaxID = 0
                ' Edit: the existing item ID is read back from txtItemCode.Tag, and the same value
                ' keys the WHERE clause below.
                MaxID = Val(txtItemCode.Tag.ToString)


                ' On edit, a blank batch code is only filled in. No duplicate check runs on this
                ' path.
                If Val(cmbUnit.ItemDataString(cmbUnit.SelectedIndex)) = StockUnit.Unit Then
                    BatchMode.SelectedBatchMode = cmbBatchMode.SelectedItem.ToString
                    Select Case BatchMode.SelectedBatchMode
                        Case BatchMode.NormalItem, BatchMode.BoardRateProductSingleBarcode
                            If Trim(txtBatchCode.Text) = "" Then
                                txtBatchCode.Text = GetBatchCode(Val(txtItemCode.Tag))

                            End If
                    End Select

                End If

                ' Writes the same columns as the insert, keyed by ItemID. ProductType here comes
                ' from the combo Text, whereas the insert uses SelectedItem.
                strSQL = "Update tblItemMaster set MnfID=" & cmbmanufacturer.ItemData(cmbmanufacturer.SelectedIndex) &
        ", ItemCode=N'" & Replace(txtItemCode.Text.ToString, "'", "''") &
                  "',ItemName =N'" & Replace(txtItemName.Text.ToString, "'", "''") &
                  "',Manufacturer =" & cmbmanufacturer.ItemData(cmbmanufacturer.SelectedIndex) &
                  ",DepartmentID =" & cmbDepartment.ItemData(cmbDepartment.SelectedIndex) &
                  ",CategoryID =" & cmbcategory.ItemData(cmbcategory.SelectedIndex) &
                  ",PGID =" & cmbProductGroup.ItemData(cmbProductGroup.SelectedIndex) &
                 ",HSNID= " & cmbHSN.ItemData(cmbHSN.SelectedIndex) &
                  ",Unit = '" & Replace(cmbUnit.SelectedItem.ToString, "'", "''") &
                   "',UNITID=" & cmbUnit.ItemData(cmbUnit.SelectedIndex) &
                  ",ROL= " & Val(txtROL.Text.ToString) &
                   ",MinQty=" & Val(txtMinQty.Text.ToString) &
                  ",MaxQty=" & Val(txtMaxQty.Text.ToString) &
                  ",MinRate=" & Val(txtMinRate.Text.ToString) &
                  ",MaxRate=" & Val(txtMaxRate.Text.ToString) &
                  " ,Rack='" & Replace(TxtRack.Text.ToString, "'", "''") &
                  "',AgentCommPer=" & Val(txtAgentCommission.Text.ToString) &
                  ",Coolie=" & Val(txtAddCharges.Text) &
                   ",PLUNO='" & Replace(txtPartCode.Text.ToString, "'", "''") &
                  "',ProductType= '" & Replace(cmbProductType.Text, "'", "''") &
                  "',ProductTypeID=" & cmbProductType.SelectedIndex &
                  ",Description='" & Replace(txtProductDescription.Text.ToString, "'", "''") & _
                   "',ItemNameUniCode=N'" & Replace(txtItemNameUnicode.Text.ToString, "'", "''") & _
                  "',ItemCodeUniCode=N'" & Replace(txtItemCodeUniCode.Text.ToString, "'", "''") & _
                  "',ActiveStatus=" & IIf(tgsActive.Checked = True, 1, 0) & _
                    ",UPC='" & Replace(txtUPC.Text.ToString, "'", "''") & _
                   "',BatchMode='" & Replace(Trim(cmbBatchMode.SelectedItem.ToString), "'", "''") & _
                  "',BlnExpiry=" & IIf(tgsExpiry.Checked = True, 1, 0) & _
                  ",IntNoOrWeight=" & UOMType & _
                  ", UserID  = " & DCSApp.strUserID & _
                  ",SystemName ='" & Replace(DCSApp.StrComputerName, "'", "''") & _
                  "',LastUpdateDate ='" & Format(Now(), "dd/MMM/yyyy") & _
                  "' ,LastUpdateTime ='" & Format(Now(), "HH:mm:ss") & _
                 "', Notes='" & Replace(txtNotes.Text.ToString, "'", "''") & _
                 "'  Where ItemID =  " & Val(txtItemCode.Tag.ToString)

                cn.Execute(strSQL)
                If cn.RecordCount = 0 Then
                    MsgBox("No value is inserted or updated", MsgBoxStyle.Critical, My.Settings.SubCodeName)
                    Cursor = Cursors.Default
                    Exit Sub
                End If


                writeuserlog(UserActivity.UpdateEntry, Replace(txtItemCode.Text.ToString, "'", "''"), "Update Item " & Replace(txtItemName.Text.ToString, "'", "''"), 502, 502, Replace(txtItemCode.Text.ToString, "'", "''"), MaxID, "ItemMaster")


                ' The image is updated first. A result not above zero falls back to
                ' SaveImageBinary, so an item without a stored image gets one inserted.
                If PtbPhoto.Tag = "YESIMAGE" Then

                    If Not UpdateImageBinary(MaxID, txtItemCode.Text.ToString, "Item", PtbPhoto) > 0 Then
                        SaveImageBinary(MaxID, txtItemCode.Text.ToString, "Item", PtbPhoto)
                    End If

                End If

            End If

            ' The code is captured before Loadwindow can reset the form, and is later placed in
            ' the caller's search box.
            Dim StrReturn As String = txtItemCode.Text


            ' NormalItem and BoardRateProductSingleBarcode items with the stock unit get stock
            ' inserted directly. The same modes with any other unit jump to itemok and share the
            ' batch window path with every other mode.
            BatchMode.SelectedBatchMode = cmbBatchMode.SelectedItem.ToString
            Select Case BatchMode.SelectedBatchMode
                Case BatchMode.NormalItem, BatchMode.BoardRateProductSingleBarcode

                    If Val(cmbUnit.ItemDataString(cmbUnit.SelectedIndex)) = StockUnit.Unit Then
                        Call simplestockinsert()
                    Else
                        GoTo itemok
                    End If

                Case Else
itemok:
                    ' The batch window is closed first so it can be reloaded for this item.
                    ' ShowDialog then blocks until the user finishes with it.
                    frmItemBatch.Close()
                    If MblnEditMode = True Then
                        Dim Intbatchid As Long
                        ' On edit, the highest ItemStockgroupID for the item is looked up. The
                        ' batch window opens only when that gives 0, meaning no stock group was
                        ' found.
                        Intbatchid = Val(GetTableValue("tblItemStock", "Max(ItemStockgroupID)", " where ItemID=" & Val(txtItemCode.Tag) & " "))
                        If Intbatchid = 0 Then
                            frmItemBatch.Loadwindow(True, Intbatchid, Val(MaxID))

                            frmItemBatch.ShowDialog()
                            frmItemBatch.Focus()
                            Me.Cursor = Cursors.Default
                        ElseIf Intbatchid = 0 Then
                        End If
                    Else
                        ' A new item always opens the batch window in new mode with group 0 and
                        ' the new item ID.
                        frmItemBatch.Loadwindow(False, 0, MaxID)
                        frmItemBatch.ShowDialog()
                        frmItemBatch.Focus()
                        Me.Cursor = Cursors.Default
                    End If


            End Select

            If Not MblnEditMode Then

                ' Defaults are remembered only for new items and only while chkMemory is checked.
                ' The remembered values are the price list and batch mode positions plus the HSN
                ' and unit ItemData values.
                If chkMemory.Checked = True Then

                    SaveSettings("ItemMasterPLMode", cmbPrate.SelectedIndex)
                    SaveSettings("ItemMasterBatchMode", cmbBatchMode.SelectedIndex)
                    SaveSettings("ItemMasterHSNCODE", cmbHSN.ItemData(cmbHSN.SelectedIndex))
                    SaveSettings("ItemMasterUNIT", cmbUnit.ItemData(cmbUnit.SelectedIndex))

                    ' Inside this branch the box is checked, so CheckState equals 1 and
                    ' ItemMasterMEMORY is written as 1.
                    SaveSettings("ItemMasterMEMORY", IIf(chkMemory.CheckState = 1, 1, 0))
                End If
            End If

            Cursor = Cursors.Default

            ' After a new item, the window is reloaded in new-entry mode, and focus goes to the
            ' name box if it is usable.
            If MblnEditMode = False Then

                Loadwindow(False, 0)
                If txtItemName.Enabled = True And txtItemName.Visible = True Then txtItemName.Focus()
            Else
                Cursor = Cursors.Default

            End If
            Cursor = Cursors.Default

            ' Callers are tried in this order: Passform, PassformInwardOutward, then
            ' PassformRepacking. The first one set is refreshed and given the saved code, and this
            ' form is hidden. Exit Sub means at most one caller is served and the edit-mode Close
            ' below is skipped.
            If Passform Is Nothing Then

            Else
                Passform.refreshsubwindow()
                Passform.txtSearch.Text = StrReturn
                Me.Hide()
                Passform.txtSearch.Focus()
                Exit Sub
            End If

            If PassformInwardOutward Is Nothing Then

            Else
                PassformInwardOutward.refreshsubwindow()
                PassformInwardOutward.txtSearch.Text = StrReturn
                Me.Hide()
                PassformInwardOutward.txtSearch.Focus()
                Exit Sub
            End If

            If PassformRepacking Is Nothing Then

            Else

                PassformRepacking.BindSubwindow()
                PassformRepacking.txtSearch.Text = StrReturn

                Me.Hide()
                PassformRepacking.txtSearch.Focus()
                Exit Sub

            End If

            ' With no caller set, an edited item closes the form, while a new item leaves it open
            ' for the next entry.
            If MblnEditMode = True Then
                Me.Close()
            End If

        Catch ex As Exception
            ' Any exception restores the cursor and shows its message. Statements already executed
            ' against the database are not undone here.
            Cursor = Cursors.Default
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
