' Handles the item master form's tooltips, combo autocompletion and validation, batch-code
' numbering, the batch row in tblItemStock, rate recalculation triggers and a text translation
' helper. GetBatchCode picks the next free BatchID and builds its code, through GenerateBatchCode
' when batch codes are enabled. It leaves the chosen id in cmbUnit.Tag, and simplestockinsert
' later writes that id into the BatchID column. txtBatchCode.Tag holds the ItemStockID that
' simplestockinsert updates in batch edit mode. MblnEditMode and MbatchEditMode decide whether
' duplicate batch checks run.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Partial Public Class frmItemMaster
    Inherits System.Windows.Forms.Form

    Private Sub btnManufacturer_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManufacturer.MouseHover
        ToolTip1.SetToolTip(btnManufacturer, "Click here to create new manufacturer")
    End Sub


    Private Sub btnCategory_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCategory.MouseHover
        ToolTip1.SetToolTip(btnCategory, "Click here to create new Category")
    End Sub
    Private Sub btnDepartment_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDepartment.MouseHover
        ToolTip1.SetToolTip(btnDepartment, "Click here to create new department")
    End Sub

    Private Sub btnHSNCode_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHSNCode.MouseHover
        ToolTip1.SetToolTip(btnHSNCode, "Click here to create new HSNCode")
    End Sub

    Private Sub btnProductGroup_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProductGroup.MouseHover
        ToolTip1.SetToolTip(btnProductGroup, "Click here to create new ProductGroup")
    End Sub

    Private Sub btnBatchCode_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBatchCode.MouseHover
        ToolTip1.SetToolTip(btnBatchCode, "Click here to create new Unit")
    End Sub

    Private Sub btnBrowse_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.MouseHover
        ToolTip1.SetToolTip(btnBrowse, "Click here to select image of this item")
    End Sub


    Private Sub btnDeletePhoto_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeletePhoto.MouseHover
        ToolTip1.SetToolTip(btnDeletePhoto, "Click here to delete the image of this item")
    End Sub

    Private Sub btnSearch_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.MouseHover
        ToolTip1.SetToolTip(btnSearch, "Click here to open search window of available Items")
    End Sub


    Private Sub btnSettings_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettings.MouseHover
        ToolTip1.SetToolTip(btnSettings, "Click here to open the master setings of this window")
    End Sub


    Private Sub BtnItemHistory_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnItemHistory.MouseHover
        ToolTip1.SetToolTip(BtnItemHistory, "Click here to open the analysis of this item such as item history ,graphical representation etc")
    End Sub

    Private Sub BtnCreateNewBatch_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCreateNewBatch.MouseHover
        ToolTip1.SetToolTip(BtnCreateNewBatch, "Click here to create/edit the batchcode")
    End Sub

    Private Sub btnSave_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        ToolTip1.SetToolTip(btnSave, "Click here to save this item.F5 is the keyboard shortcut")
    End Sub

    Private Sub btnClose_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        ToolTip1.SetToolTip(btnClose, "Click here to close the item window")
    End Sub
    Private Sub txtUPC_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUPC.TextChanged

    End Sub
    ''' <summary>
    ''' Takes the combo as a parameter instead of handling an event, so one routine can serve any
    ''' combo. Navigation and deletion keys return early so that Backspace or Delete is not undone
    ''' by completing the text again at once.
    ''' </summary>
    Sub AutoCompleteCombo_KeyUp(cbo As ComboBox, e As KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Back, Keys.Left, Keys.Right, Keys.Up, Keys.Down, Keys.Delete
                Exit Sub
        End Select

        Dim ActualText As String = cbo.Text
        ' FindString gives the first item whose text starts with the typed text, or -1 if none
        ' does. Only the untyped remainder is appended, and it is left selected, so the next
        ' keystroke replaces it. For example, typing "ca" with an item "Cash" sets the text to
        ' "cash" with "sh" selected.
        Dim ix As Integer = cbo.FindString(ActualText)

        If ix >= 0 Then
            Dim RestOfText As String = cbo.GetItemText(cbo.Items(ix)).Substring(ActualText.Length)

            cbo.Text = ActualText + RestOfText
            cbo.SelectionStart = ActualText.Length
            cbo.SelectionLength = RestOfText.Length
        End If
    End Sub

    Private Sub cmbHSN_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbHSN.Validating
        ' A True result from AutoCompleteCombovalidate cancels validation, which keeps focus in
        ' the combo. The same pattern repeats for the other lookup combos below.
        e.Cancel = AutoCompleteCombovalidate(cmbHSN, "HSNCODE", "")
    End Sub
    Private Sub cmbmanufacturer_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbmanufacturer.Validating
        e.Cancel = AutoCompleteCombovalidate(cmbmanufacturer, "MANUFACTURER", "")
    End Sub

    Private Sub cmbcategory_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbcategory.Validating
        e.Cancel = AutoCompleteCombovalidate(cmbcategory, "CATEGORY", "")
    End Sub

    Private Sub cmbDepartment_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbDepartment.Validating
        e.Cancel = AutoCompleteCombovalidate(cmbDepartment, "DEPARTMENT", "")
    End Sub

    ''' <summary>
    ''' Returns the batch code for a new batch and stores the matching BatchID in cmbUnit.Tag for
    ''' simplestockinsert. Returns "" after showing any exception.
    ''' </summary>
    Private Function GetBatchCode(ByVal ItemId As Long) As String
        Try
            Dim Batchid As Long = 0
            Dim Batchcode As String = ""
            Dim cn As New sqlControl
            ' On an empty table Max is NULL, so Val gives 0 and the loop below has to pick a
            ' starting id.
            cn.Open("Select Max(BatchID) + 1 as BatchID From tblItemStock ")
            If Not cn.eof Then
                Batchid = Val(cn("BatchID").ToString)
            End If
            ' With batch codes off, numbering starts at 1. With them on, the user is asked again
            ' until they enter a positive number.
            Do While True
                If Batchid <= 0 Then
                    If DCSApp.blnBatchCode = False Then
                        Batchid = 1
                    Else
                        Batchid = Val(InputBox("Please enter starting batch id.", "Batch Code", "1"))
                        If Batchid <= 0 Then
                            Continue Do
                        End If
                    End If
                End If
                Exit Do
            Loop
            If Batchid > 0 Then
                ' With batch codes off the code is "BATCH" plus the item id, for example
                ' "BATCH42", and no uniqueness check is made.
                If DCSApp.blnBatchCode = False Then
                    Batchcode = "BATCH" & Val(ItemId).ToString
                Else
                    ' Probes tblItemStock with successive ids until the generated code is not
                    ' found. For example, if id 7 gives a code that already exists, id 8 is tried,
                    ' and cmbUnit.Tag receives the id that was finally used.
                    Do While True
                        Batchcode = GenerateBatchCode(Batchid)
                        cn.Close()
                        cn.Open("Select top 1 isnull(batchcode,'') as batchcode from tblItemStock where batchcode='" & Batchcode.Replace("'", "''") & "' ")
                        ' No row means the code is unused. A row whose batchcode maps to ""
                        ' through isnull is also treated as free.
                        If cn.eof() Or cn.RecordCount <= 0 Then Exit Do
                        If cn("batchcode") = "" Then Exit Do
                        Batchid = Batchid + 1
                    Loop
                End If
            End If
            cmbUnit.Tag = Batchid
            Return Batchcode
        Catch ex As Exception
            MsgBox(ex.Message, vbInformation)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Builds the code as prefix plus BatchID. The default prefix, used for "&lt;YEARMONTH&gt;" or
    ''' an empty setting, is a letter from the current year plus the two-digit month of
    ''' DCSApp.AppDate. Any other setting is used upper-cased as the prefix.
    ''' </summary>
    Public Function GenerateBatchCode(ByVal BatchID As String) As String
        On Error GoTo L1
        Dim strYear As String
        Dim Strmonth As String
        Dim ASCCODE As String
        Strmonth = ""
        Select Case DCSApp.StrbatchcodePrefix.ToUpper
            Case "<YEARMONTH>", ""
                ' The last two year digits, taken mod 26, are added to 65 to pick a capital
                ' letter. For example, digits 27 give 65 + 1 = 66, which is "B". So with month 3
                ' and BatchID 15 the code is "B0315".
                ASCCODE = 65 + (Val(Mid(Now.Year.ToString, Len(Now.Year.ToString) - 1, 2)) Mod 26)
                strYear = Chr(ASCCODE) & Format(Month(DCSApp.AppDate), "00")
            Case Else
                strYear = DCSApp.StrbatchcodePrefix.ToUpper
        End Select
        ' Strmonth stays "", so nothing is appended after the id.
        GenerateBatchCode = Trim(strYear) & Trim(BatchID) & Trim(Strmonth)
        Exit Function
L1:
        MsgBox(Err.Description, vbExclamation)
        GenerateBatchCode = ""
    End Function
    Private Sub txtBatchCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBatchCode.TextChanged

    End Sub

    ''' <summary>
    ''' Checks only new items, not edit mode, and skips a blank code. A duplicate clears the box and
    ''' cancels validation so focus stays here. The message shows whatever isDuplicateBatchExists
    ''' leaves in STRItemName.
    ''' </summary>
    Private Sub txtBatchCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBatchCode.Validating
        Dim STRItemName As String = ""
        Try
            If Trim(txtBatchCode.Text.ToString) = "" Then Exit Sub
            If Not MblnEditMode Then
                'Prevent batchcode duplication 
                If isDuplicateBatchExists(Trim(txtBatchCode.Text.ToString), STRItemName) Then
                    MessageBox.Show("Batchcode already Exist for item : " & STRItemName, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtBatchCode.SelectionLength = Len(txtBatchCode.Text)
                    txtBatchCode.Text = ""
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Inserts a new batch row, or, in batch edit mode, updates the row whose ItemStockID is in
    ''' txtBatchCode.Tag. Any exception is shown in a message, and nothing is saved if, for
    ''' example, cmbUnit.Tag is Nothing.
    ''' </summary>
    Private Sub simplestockinsert()
        Try
            If Not MbatchEditMode Then
                Dim Strdup As String = txtItemName.Text
                ' Strdup starts as the item name, and the abort message shows whatever
                ' isDuplicateBatchExists leaves in it. The item itself has already been created
                ' when this happens.
                If isDuplicateBatchExists(txtBatchCode.Text, Strdup) Then
                    MsgBox("The batch " & txtBatchCode.Text & " already exists for item" & Strdup &
                           "Item Only Created. Batch creation aborted", vbCritical)

                    txtBatchCode.Text = ""
                    Exit Sub
                End If
                ' The new row's itemStockGroupId comes from GetMaxID on tblItemStock. BatchUnique
                ' and BatchCode both get the same text, and Crate repeats the purchase rate.
                Dim myMaxStockId As Long = GetMaxID("tblItemStock", "ItemStockGroupId", "")
                ' Apart from the rates, the values are fixed: mrpper 0, unit conversions 1, empty
                ' serial numbers and extra units, UnitID 0 and ActiveStatus 1. DiscMode is the
                ' cmbPrate index, Unit1 is the unit text, and BatchID is the id GetBatchCode left
                ' in cmbUnit.Tag.
                Dim Mstrsql As String = " INSERT INTO tblItemStock(ItemID,BatchUnique,BatchCode,MRP,Prate," &
              "Crate,Srate1,Srate2,Srate3,Srate4,Srate5,Srate1Per,Srate2Per," &
              "Srate3Per,Srate4Per,Srate5Per,mrpper,Unit1Conv,Expirydate,SerialNo1,SerialNo2,SerialNo3," &
              "UnitID,DiscMode,Unit2Conv,Unit3Conv,Unit2BatchUnique,Unit3BatchUnique,Unit1,Unit2,Unit3,ActiveStatus,itemStockGroupId,BatchID)" &
              "            VALUES( " & Val(txtItemCode.Tag) & ",'" & Replace(txtBatchCode.Text, "'", "''") & "','" & Replace(txtBatchCode.Text.ToString, "'", "''") & "'," & Val(txtMRP.Text) & "," & Val(txtPrate.Text) & " ," & Val(txtPrate.Text) & "," & Val(txtSRate1.Text) & "," & Val(txtSRate2.Text) & "," & Val(txtSRate3.Text) & "," & Val(txtSRate4.Text) & "," & Val(txtSRate5.Text) & "," & Val(txtSRate1Per.Text) & "," & Val(txtSRate2Per.Text) & "," &
                             "" & Val(txtSRate3Per.Text) & "," & Val(txtSRate4Per.Text) & "," & Val(txtSRate5Per.Text) & "," & "" & Val(0) & " ," & Val(1) & " ,'" & Format(CDate("12/Jan/2025"), "dd-MMM-yyyy") & "', '" &
                             "" & Replace("", "'", "''") & "' ,'" & Replace("", "'", "''") & "' ,'" & Replace("", "'", "''") & "' ,0," & cmbPrate.SelectedIndex & "," &
                             "" & Val(1) & "," & Val(1) & ",'','','" & Replace(cmbUnit.Text.ToString, "'", "''") & "','','',1," & Val(myMaxStockId) & "," & Val(cmbUnit.Tag.ToString) & ")"
                cn.Execute(Mstrsql)
            Else
                ' The UnitID=0 filter matches the UnitID the insert branch writes. The update
                ' leaves unit, expiry and conversion columns unchanged and sets the row active
                ' again.
                Dim Mstrud As String = "update tblItemStock set DiscMode=" & cmbPrate.SelectedIndex & ", BatchUnique='" & Replace(txtBatchCode.Text, "'", "''") & "', " &
                " BatchCode='" & Replace(txtBatchCode.Text.ToString, "'", "''") & "',MRP=" & Val(txtMRP.Text) & ",Prate=" & Val(txtPrate.Text) & ",Srate1=" & Val(txtSRate1.Text) & ",Srate2=" & Val(txtSRate2.Text) & ",Srate3=" & Val(txtSRate3.Text) & ",Srate4=" & Val(txtSRate4.Text) & ",Srate5=" & Val(txtSRate5.Text) & ",Srate1Per=" & Val(txtSRate1Per.Text) & "," &
                "Srate2Per=" & Val(txtSRate2Per.Text) & ",Srate3Per=" & Val(txtSRate3Per.Text) & ",Srate4Per=" & Val(txtSRate4Per.Text) & ",Srate5Per=" & Val(txtSRate5Per.Text) & ",aCTIVEsTATUS=1 where  UnitID=0 and ItemStockID =" & Val(txtBatchCode.Tag.ToString)
                cn.Execute(Mstrud)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub dgvDuplicateItems_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDuplicateItems.CellContentDoubleClick
        Try
            ' Opens another item master for the item id in column 1 of the double-clicked row. A
            ' header click gives RowIndex -1, and the exception it raises is swallowed.
            LoadForm("ItemMaster", True, CInt(Val(dgvDuplicateItems.Item(1, e.RowIndex).Value)), False, 0, 0, False, False, Nothing, False, Nothing, "")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvDuplicateItems_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDuplicateItems.DoubleClick

    End Sub

    ''' <summary>
    ''' Sends focus onward when the tab control itself gets it. On the first tab focus goes to the
    ''' batch code if it is usable, otherwise to the purchase rate; on any other tab it goes to
    ''' Save.
    ''' </summary>
    Private Sub tabRates_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabRates.GotFocus
        Try
            If tabRates.SelectedIndex = 0 Then
                If txtBatchCode.Enabled = True And txtBatchCode.Visible = True Then
                    txtBatchCode.Focus()
                Else
                    txtPrate.Focus()
                End If
            Else
                btnSave.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmItemMaster_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint

    End Sub


    Private Sub cmbUnit_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbUnit.Validated

    End Sub

    Private Sub cmbUnit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbUnit.Validating
        ' Re-evaluates the batch tab each time the unit combo validates.
        BAtchTabShowHideHandle()
    End Sub

    Private Sub txtSrate1Per_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSRate1Per.TextChanged
        Try
            ' Recalculates only when this box has focus, so text set while calculateRate or
            ' loading code runs does not trigger another pass. A Nothing ActiveControl throws, and
            ' that exception is caught and ignored.
            If Me.ActiveControl.Name <> txtSRate1Per.Name Then Exit Sub
            calculateRate()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtSrate2Per_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSRate2Per.TextChanged
        Try
            If Me.ActiveControl.Name <> txtSRate2Per.Name Then Exit Sub
            calculateRate()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtSrate3Per_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSRate3Per.TextChanged
        Try
            If Me.ActiveControl.Name <> txtSRate3Per.Name Then Exit Sub
            calculateRate()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub txtSrate4Per_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSRate4Per.TextChanged
        Try
            If Me.ActiveControl.Name <> txtSRate4Per.Name Then Exit Sub
            calculateRate()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtSrate5Per_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSRate5Per.TextChanged
        Try
            If Me.ActiveControl.Name <> txtSRate5Per.Name Then Exit Sub
            calculateRate()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmbPrate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbPrate.KeyDown

    End Sub

    Private Sub cmbPrate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPrate.SelectedIndexChanged
        ' Any change of discount mode, whether made by the user or by code, recomputes the rates.
        calculateRate()
    End Sub

    Private Sub chkMemory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMemory.Click
        On Error Resume Next
        ' The hint shows only when the checkbox itself has focus, and stays for 5000 ms.
        If Me.ActiveControl.Name <> chkMemory.Name Then
            Exit Sub
        End If
        NotifyIcon("Memory Help", "Permanent memory will be saved after saving a new item ( It will not work with edit mode) (DISCOUNTMODE,BATCTHMODE,HSNCODE,UNIT)", 5000)
    End Sub

    Private Sub txtItemNameUnicode_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtItemNameUnicode.MouseUp

    End Sub

    ''' <summary>
    ''' Returns Nothing when no connection is available or on any error, so callers must allow an
    ''' empty result. With sl=auto the source language is detected, and fromlangid only sets hl.
    ''' </summary>
    Public Function translate1(ByVal inputtext As String, ByVal fromlangid As String, ByVal tolangid As String, Optional ByVal BlnFastConvert As Boolean = False) As String
        Try
            If Not IsConnectionAvailable() Then Exit Function
            fromlangid = myleft(fromlangid, 2)
            tolangid = myleft(tolangid, 2)
            ' URL-encoding keeps spaces, "&" and non-ASCII text from breaking the query string.
            inputtext = System.Web.HttpUtility.UrlEncode(inputtext)

            Dim Res As String
            Dim wClient As New System.Net.WebClient
            wClient.Encoding = System.Text.Encoding.UTF8
            Res = wClient.DownloadString(
                "https://translate.googleapis.com/translate_a/single?client=gtx&sl=auto&tl=" & tolangid & "&hl=" & fromlangid & "&dt=t&dt=bd&dj=1&source=icon&q=" & inputtext)
            ' dj=1 asks for a JSON object. Only the first entry of "sentences" is read, so input
            ' spanning several sentences returns just the first one's translation.
            Dim outputs As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(Res)
            Dim mm As String = outputs.SelectToken("sentences[0]").SelectToken("trans").ToString
            translate1 = mm
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Unlike the rate percentage boxes, this handler has no focus check. It also runs when code
    ''' sets the purchase rate, and each run hides the duplicate items panel.
    ''' </summary>
    Private Sub txtPrate_TextChanged(sender As Object, e As EventArgs) Handles txtPrate.TextChanged
        tlpDuplicateItems.Visible = False
        ' The rate-with-tax panel is shown only for a positive tax mode. It is never hidden here.
        If DCSApp.IntTaxmodeNONEVATGST > 0 Then tlpRatewithTax.Visible = True
        calculateRate()
    End Sub
End Class
