' Handles batch-code events on the item batch form for piece, packet and box rows. When box
' auto-calculation is ticked, piece rates scaled by both conversion factors fill the box rate
' fields. Each batch-code textbox rejects codes already used on a new entry and then lists the
' stock rows carrying that code in dgvCostRates. Delete removes the whole stock group only when
' none of its three batch-unique keys appears in tblItemHistory. GetBatchCode finds the next free
' BatchID, asking for a starting id when needed, and calls GenerateBatchCode repeatedly until the
' code is not already in tblItemStock.
Partial Public Class frmItemBatch
  Inherits System.Windows.Forms.Form

  Private Sub chkBoxAutocalculate_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkBoxAutocalculate.CheckedChanged
    ' Under On Error Resume Next, a failing statement is skipped and the next one runs, so one bad
    ' assignment below does not stop the others.
    On Error Resume Next
    ' Acts only when the checkbox itself has focus, so setting Checked from code while another
    ' control is active leaves the box rates untouched.
    If Not Me.ActiveControl.Name = chkBoxAutocalculate.Name Then Exit Sub
    If chkBoxAutocalculate.Checked Then
      ' Both factors are Integers, so a decimal entry is rounded on assignment; "2.5" becomes 2
      ' and "3.5" becomes 4.
      Dim sngConversion1 As Integer = Val(txtBoxConversion.Text)
      Dim sngConversion2 As Integer = Val(txtPacketConversion.Text)
      '******Box details Prate,crate,mrp,srates1-5 calculated considering Packet as 1
      txtBoxPrate.Text = Format(sngConversion1 * Val(txtPrate.Text) * Val(sngConversion2), "#0.00")
      txtBoxCrate.Text = Format(sngConversion1 * Val(txtCrate.Text) * Val(sngConversion2), "#0.00")
      txtBoxMRP.Text = Format(sngConversion1 * Val(txtMRP.Text) * Val(sngConversion2), "#0.00")
      txtBoxSrate1.Text = Format(sngConversion1 * Val(txtSRate1.Text) * Val(sngConversion2), "#0.00")
      txtBoxSrate2.Text = Format(sngConversion1 * Val(txtSRate2.Text) * Val(sngConversion2), "#0.00")
      txtBoxSrate3.Text = Format(sngConversion1 * Val(txtSRate3.Text) * Val(sngConversion2), "#0.00")
      txtBoxSrate4.Text = Format(sngConversion1 * Val(txtSRate4.Text) * Val(sngConversion2), "#0.00")
      txtBoxSrate5.Text = Format(sngConversion1 * Val(txtSRate5.Text) * Val(sngConversion2), "#0.00")
      ' Percentages are copied unchanged because they do not scale with quantity.
      txtBoxMRPPer.Text = txtMRPPer.Text
      txtBoxSrate1Per.Text = txtSRatePer1.Text
      txtBoxSrate2Per.Text = txtSRatePer2.Text
      txtBoxSrate3Per.Text = txtSRatePer3.Text
      txtBoxSrate4Per.Text = txtSRatePer4.Text
      txtBoxSrate5Per.Text = txtSRatePer5.Text
    End If

  End Sub

  Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click
    Try
      ' DefaultButton2 makes No the default, so pressing Enter cancels the delete.
      If MsgBox("Are you sure to delete the batch.", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
      ' The Tag holds the loaded ItemStockGroupID; zero or a non-numeric value means no saved
      ' batch is loaded, so there is nothing to delete.
      If Val(lblBatchCode.Tag.ToString) <= 0 Then
        MsgBox("To delete a batch code please edit the batch code and try again.", MsgBoxStyle.Information)
        Exit Sub
      End If
      Dim StrSql As String

      Dim BatchUniquePcs As String
      Dim BatchUniquePacket As String
      Dim BatchUniqueBox As String
      BatchUniquePcs = lblBatchUniquePiece.Text.ToString
      BatchUniquePacket = lblBatchUniquePacket.Text.ToString
      BatchUniqueBox = lblBatchUniqueBox.Text.ToString
      Dim objcheck As New sqlControl
      ' Looks for history rows under any of the piece, packet or box batch-unique keys; quotes are
      ' doubled so a value containing an apostrophe stays inside its literal.
      objcheck.Open("Select top 1 * from tblItemHistory Where BatchUnique in ('" & BatchUniquePcs.Replace("'", "''") & "','" & BatchUniquePacket.Replace("'", "''") & "','" & BatchUniqueBox.Replace("'", "''") & "')")
      If objcheck.RecordCount <= 0 Then
        cn.BeginTrans = True
        ' Removes every tblitemstock row sharing this ItemStockGroupID in a single statement.
        StrSql = "delete from tblitemstock  where  ItemStockGroupID =" & Val(lblBatchCode.Tag.ToString)
        cn.Execute(StrSql)
        cn.CommitTrans = True
      Else
        MsgBox("Some batchcodes are associated with transaction. Please remove transactions associated with all the batches and try again.", MsgBoxStyle.Critical)
        Exit Sub
      End If
      ' The form closes only after a successful delete; both refusal paths exit earlier and keep
      ' it open.
      Me.Close()
    Catch ex As Exception
      MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
      ' Rolls back after any exception raised inside the Try block.
      cn.RollbackTrans = True
    End Try
  End Sub

  Private Sub txtBoxBatchCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtBoxBatchCode.Validating
    Dim StrItemCode As String = ""
    Try
      ' An empty code skips both the duplicate check and the grid refresh.
      If Trim(txtBoxBatchCode.Text.ToString) = "" Then Exit Sub
      ' The duplicate check runs only for new entries, since in edit mode the code may already
      ' belong to the record being edited.
      If MblnEditMode = False Then
        If isDuplicateBatchExists(Trim(txtBoxBatchCode.Text.ToString), StrItemCode) Then
          MessageBox.Show("Batchcode already Exist for item : " & StrItemCode, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
          txtBoxBatchCode.SelectionStart = 0
          txtBoxBatchCode.SelectionLength = Len(txtBoxBatchCode.Text)
          lblBoxBatchCode.Focus()
          ' Cancelling validation keeps focus in the textbox until the code is changed.
          e.Cancel = True
          Exit Sub
        End If
      End If
      Dim strSql As String
      ' Lists every stock row with this exact code across all items, joined to the item code. This
      ' also runs in edit mode.
      strSql = "SELECT dbo.tblItemStock.ItemStockID, dbo.tblItemStock.BatchUnique, dbo.tblItemStock.BatchCode, dbo.tblItemMaster.ItemCode " & _
               " FROM            dbo.tblItemStock INNER JOIN dbo.tblItemMaster ON dbo.tblItemStock.ItemID = dbo.tblItemMaster.ItemID" & _
      " WHERE      (dbo.tblItemStock.BatchCode = '" & txtBoxBatchCode.Text.Replace("'", "''") & "')"
      ' Refreshes dgvCostRates from the query.
      loadcontrol(dgvCostRates, strSql, False, False, True, False)

    Catch ex As Exception
      MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Try
  End Sub

  Private Sub txtPacketBatchCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtPacketBatchCode.Validating
    Dim StrItemCode As String = ""
    Try
      If Trim(txtPacketBatchCode.Text.ToString) = "" Then Exit Sub
      If MblnEditMode = False Then
        If isDuplicateBatchExists(Trim(txtPacketBatchCode.Text.ToString), StrItemCode) Then
          MessageBox.Show("Batchcode already Exist for item : " & StrItemCode, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
          txtPacketBatchCode.SelectionStart = 0
          txtPacketBatchCode.SelectionLength = Len(txtPacketBatchCode.Text)
          lblPacketbatchCode.Focus()
          e.Cancel = True
          Exit Sub
        End If
      End If
      Dim StrSql As String
      StrSql = "SELECT dbo.tblItemStock.ItemStockID, dbo.tblItemStock.BatchUnique, dbo.tblItemStock.BatchCode, dbo.tblItemMaster.ItemCode " & _
                    " FROM            dbo.tblItemStock INNER JOIN dbo.tblItemMaster ON dbo.tblItemStock.ItemID = dbo.tblItemMaster.ItemID" & _
            " WHERE      (dbo.tblItemStock.BatchCode = '" & txtPacketBatchCode.Text.Replace("'", "''") & "')"
      loadcontrol(dgvCostRates, StrSql, False, False, True, False)
    Catch ex As Exception
      MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Try
  End Sub
  Private Sub txtBatchCode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtBatchCode.KeyDown
    ' Enter or Tab moves straight to the purchase rate field.
    If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then txtPrate.Focus()
  End Sub

  Private Sub txtBatchCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtBatchCode.Validating
    Dim StrItemCode As String = ""
    Try
      If Trim(txtBatchCode.Text.ToString) = "" Then Exit Sub
      If MblnEditMode = False Then
        If isDuplicateBatchExists(Trim(txtBatchCode.Text.ToString), StrItemCode) Then
          MessageBox.Show("Batchcode already Exist for item : " & StrItemCode, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
          txtBatchCode.SelectionStart = 0
          txtBatchCode.SelectionLength = Len(txtBatchCode.Text)
          e.Cancel = True
          Exit Sub
        End If
      End If
      Dim StrSql As String
      StrSql = "SELECT dbo.tblItemStock.ItemStockID, dbo.tblItemStock.BatchUnique, dbo.tblItemStock.BatchCode, dbo.tblItemMaster.ItemCode " & _
                     " FROM            dbo.tblItemStock INNER JOIN dbo.tblItemMaster ON dbo.tblItemStock.ItemID = dbo.tblItemMaster.ItemID" & _
             " WHERE      (dbo.tblItemStock.BatchCode = '" & txtBatchCode.Text.Replace("'", "''") & "')"
      loadcontrol(dgvCostRates, StrSql, False, False, True, False)
    Catch ex As Exception
      MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Try
  End Sub

  Private Sub txtSerialNo3_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSerialNo3.KeyDown
    Try
      If e.KeyCode = Keys.Enter Then lblPrate.Focus()
    Catch ex As Exception
      MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Try
  End Sub

  Private Sub chkBoxAutocalculate_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles chkBoxAutocalculate.KeyDown
    Try
      ' Enter jumps to the box purchase rate; KeyDownCode still receives every key, Enter
      ' included.
      If e.KeyCode = Keys.Enter Then txtBoxPrate.Focus()
      KeyDownCode(e)
    Catch ex As Exception
      MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Try
  End Sub

  Private Sub chkAutoCalculate_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles chkAutoCalculate.KeyDown
    Try
      ' Enter moves to the packet purchase rate; every key is then passed to KeyDownCode as well.
      If e.KeyCode = Keys.Enter Then txtPacketPrate.Focus()
      KeyDownCode(e)
    Catch ex As Exception
      MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Try
  End Sub
  Private Sub txtBoxConversion_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtBoxConversion.Validating
    Try
      ' The box conversion is checked only when both a box unit and a packet unit are chosen.
      If Trim(cmbBoxUnit.Text.ToString) <> "" And Trim(cmbPacketUnit.Text) <> "" Then
        ' Any decimal point is rejected, so "2.5" fails even though it is above 1.
        If InStr(1, txtBoxConversion.Text, ".") > 0 Then
          MessageBox.Show("Please correct Conversion3 value to txtAlterUnitConversion.")
          e.Cancel = True
          Exit Sub
        End If
        ' The test reduces to a value below 1. Zero, negatives and non-numeric text, which Val
        ' reads as 0, are refused, while "1" passes.
        If Val(txtBoxConversion.Text) < 1 And Val(txtBoxConversion.Text) <> 1 Then
          MessageBox.Show("Please correct Conversion3 value to txtAlterUnitConversion.")
          e.Cancel = True
          Exit Sub
        End If
      End If
    Catch ex As Exception
      MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Try
  End Sub
  Private Sub TableLayoutPanel1_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles TableLayoutPanel1.Paint

  End Sub

  Private Sub txtConversion_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtConversion.TextChanged
  End Sub
  Private Sub cmbUnit_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbUnit.KeyDown
    KeyDownCode(e)
  End Sub

  Private Sub cmbUnit_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbUnit.SelectedIndexChanged
  End Sub

  Private Sub dtpExpiry_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtpExpiry.KeyDown
    KeyDownCode(e)
  End Sub

  Private Sub dtpExpiry_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpExpiry.ValueChanged

  End Sub

  Private Sub cmbPacketUnit_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbPacketUnit.KeyDown
    KeyDownCode(e)
  End Sub

  Private Sub cmbPacketUnit_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbPacketUnit.SelectedIndexChanged

  End Sub

  Private Sub cmbBoxUnit_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbBoxUnit.KeyDown
    KeyDownCode(e)
  End Sub

  Private Sub cmbBoxUnit_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbBoxUnit.SelectedIndexChanged

  End Sub

  Private Sub tgsDeactive_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
    KeyDownCode(e)
  End Sub

  Private Sub chkDeactive_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkDeactive.CheckedChanged

  End Sub

  Private Sub chkDeactive_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles chkDeactive.KeyDown
    KeyDownCode(e)
  End Sub

  Private Sub DGVsearch_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVsearch.CellContentClick

  End Sub


  Private Sub lblItemCode_Click(sender As System.Object, e As System.EventArgs) Handles lblItemCode.Click

  End Sub

  Private Sub txtBatchCode_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtBatchCode.TextChanged

  End Sub

  Private Sub txtPacketBatchCode_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPacketBatchCode.TextChanged

  End Sub

  Private Sub txtBoxBatchCode_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtBoxBatchCode.TextChanged

  End Sub

  Private Function GetBatchCode() As String
    Try
      Dim lngMaxCode As Long = 0
      Dim strBatchPrefix As String = ""
      Dim objcontrol As New sqlControl
      ' On an empty table Max returns NULL, which converts to an empty string and then to 0
      ' through Val, so the loop below runs.
      objcontrol.Open("Select Max(BatchID) + 1 as BatchID From tblItemStock ")
      If Not objcontrol.eof Then
        lngMaxCode = Val(objcontrol("BatchID").ToString)
      End If
      ' Repeats until the id is positive. With DCSApp.blnBatchCode off it simply becomes 1. With
      ' it on, the user is prompted again after Cancel, an empty entry or any value of 0 or less.
      Do While lngMaxCode <= 0
        If Not DCSApp.blnBatchCode Then
          lngMaxCode = 1
        Else
          lngMaxCode = Val(InputBox("Please enter starting batch id.", "Batch Code", "1"))
          If lngMaxCode <= 0 Then
            Continue Do
          End If
        End If
      Loop
      If lngMaxCode > 0 Then
        If Not DCSApp.blnBatchCode Then
          ' Without batch-code generation the code is "BATCH" plus the numeric item id; a Tag of
          ' 45 gives "BATCH45". This code is not checked for uniqueness.
          strBatchPrefix = "BATCH" & Val(lblItemCode.Tag.ToString).ToString
        Else
          Do
            ' Tries ids upward until GenerateBatchCode produces a code that tblItemStock does not
            ' yet hold. If the code for id 100 exists, id 101 is tried next.
            strBatchPrefix = GenerateBatchCode(lngMaxCode)
            objcontrol.Close()
            objcontrol.Open("Select top 1 isnull(batchcode,'') as batchcode from tblItemStock where batchcode='" & strBatchPrefix.Replace("'", "''") & "' ")
            ' The code counts as free when no row is returned or the stored code is blank.
            If objcontrol.eof() Or objcontrol.RecordCount <= 0 OrElse objcontrol("batchcode") = "" Then
              Exit Do
            Else
              lngMaxCode = lngMaxCode + 1
            End If
          Loop
        End If
      End If
      ' Leaves the id that was finally used in cmbUnit.Tag, and returns the generated code.
      cmbUnit.Tag = lngMaxCode
      Return strBatchPrefix
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Information)
      ' An error yields an empty code after the message is shown.
      Return ""
    End Try
  End Function

  Public Function GenerateBatchCode(ByVal BatchID As String) As String
    ' Any runtime error jumps to L1, which shows the message and returns an empty string.
    On Error GoTo L1
    Dim strYearMonthStr As String
    Dim strYearMonth As String
    Dim strBatchSuffix As String = ""
    ' Chooses the prefix from DCSApp.StrbatchcodePrefix in upper case: either a generated
    ' year-month prefix or the configured text used literally.
    Select Case DCSApp.StrbatchcodePrefix.ToUpper()
      Case "<YEARMONTH>", ""
        ' Takes the last two digits n of the current year from the system clock and maps them to
        ' Chr(65 + n Mod 26), so 00 gives "A", 25 gives "Z" and 26 wraps back to "A".
        strYearMonthStr = Chr(65 + Val(Mid(Now.Year.ToString, Len(Now.Year.ToString) - 1, 2)) Mod 26)
        ' The month comes from DCSApp.AppDate rather than the clock and is padded to two digits,
        ' so 7 becomes "07".
        strYearMonth = strYearMonthStr & Format(Month(DCSApp.AppDate), "00")
      Case Else
        strYearMonth = DCSApp.StrbatchcodePrefix.ToUpper()
    End Select
    ' Joins the trimmed prefix, id and suffix, with the suffix always empty; letter "A", month
    ' "07" and id "12" give "A0712".
    Return Trim(strYearMonth) & Trim(BatchID) & Trim(strBatchSuffix)
' The Return above keeps normal execution from reaching this label, so it runs only after an
' error.
L1:
    MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    Return ""
  End Function

End Class
