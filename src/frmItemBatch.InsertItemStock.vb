Imports System.Data.SqlClient
Partial Public Class frmItemBatch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one row into tblItemStock for the unit level chosen by Index (1 base unit, 2 packet,
    ''' 3 box), taking every value from the form's fields for that level. Text values have single
    ''' quotes doubled so they fit inside SQL literals. Val turns non-numeric text into 0, for
    ''' example "12.5abc" gives 12.5. Any exception is shown to the user and the result is False.
    ''' </summary>
    Private Function InsertItemStock(ByVal Index As Integer, ByVal ItemStockGroupId As Long, ByVal BatchUniQue As String, ByVal BatchUniQuePacket As String, ByVal BatchUniQueBox As String) As Boolean
        Try
            ' Index 1 always inserts. Index 2 and 3 insert only when that level's batch code is
            ' filled in and the tab control has at least 2 or 3 pages.
            Select Case Index
                Case 1

                    ' The base row gets UnitID 0 and carries the packet and box conversions and
                    ' batch keys, which ties it to the rows written for Index 2 and 3. DiscMode is
                    ' the selected index of cmbPrate. ActiveStatus is 1 when chkDeactive is
                    ' checked. BatchID comes from cmbUnit.Tag.
                    Dim SqlString As String = " INSERT INTO tblItemStock(ItemID,BatchUnique,BatchCode,MRP,Prate,Crate,Srate1,Srate2,Srate3,Srate4,Srate5,Srate1Per,Srate2Per,Srate3Per,Srate4Per,Srate5Per,mrpper,Unit1Conv,Expirydate,SerialNo1,SerialNo2,SerialNo3,UnitID,DiscMode,Unit2Conv,Unit3Conv,Unit2BatchUnique,Unit3BatchUnique,Unit1,Unit2,Unit3,ActiveStatus,itemStockGroupId,BatchID)            VALUES( " & Val(lblItemName.Tag) & ",'" & Replace(BatchUniQue, "'", "''") & "','" & Replace(txtBatchCode.Text.ToString, "'", "''") & "'," & Val(txtMRP.Text) & "," & Val(txtPrate.Text) & " ," & Val(txtCrate.Text) & "," & Val(txtSRate1.Text) & "," & Val(txtSRate2.Text) & "," & Val(txtSRate3.Text) & "," & Val(txtSRate4.Text) & "," & Val(txtSRate5.Text) & "," & Val(txtSRatePer1.Text) & "," & Val(txtSRatePer2.Text) & "," & Val(txtSRatePer3.Text) & "," & Val(txtSRatePer4.Text) & "," & Val(txtSRatePer5.Text) & "," & Val(txtMRPPer.Text) & " ," & Val(txtConversion.Text) & " ,'" & Format(dtpExpiry.Value, "dd-MMM-yyyy") & "', '" & Replace(txtSerielNo1.Text.ToString, "'", "''") & "' ,'" & Replace(txtSerialNo2.Text.ToString, "'", "''") & "' ,'" & Replace(txtSerialNo3.Text.ToString, "'", "''") & "' ,0," & cmbPrate.SelectedIndex & "," & Val(txtPacketConversion.Text) & "," & Val(txtBoxConversion.Text) & ",'" & Replace(BatchUniQuePacket, "'", "''") & "','" & Replace(BatchUniQueBox, "'", "''") & "','" & Replace(cmbUnit.Text.ToString, "'", "''") & "','" & Replace(cmbPacketUnit.Text.ToString, "'", "''") & "','" & Replace(cmbBoxUnit.Text.ToString, "'", "''") & "'," & IIf(chkDeactive.Checked = True, 1, 0) & "," & Val(ItemStockGroupId) & "," & Val(cmbUnit.Tag.ToString) & ")"
                    cn.Execute(SqlString)
                Case 2
                    ' The packet row uses UnitID 1 and stores only Unit2Conv. Expiry, serial
                    ' numbers, group id and BatchID are the same values the base row uses.
                    If txtPacketBatchCode.Text <> "" And TabControl1.TabPages.Count >= 2 Then cn.Execute("INSERT INTO tblItemStock(ItemID,BatchUnique,BatchCode,MRP,Prate,Crate,Srate1,Srate2,Srate3,Srate4,Srate5,Srate1Per,Srate2Per,Srate3Per,Srate4Per,Srate5Per,MRPPER,UnitID,DiscMode,Expirydate,SerialNo1,SerialNo2,SerialNo3,Unit1,Unit2Conv,ActiveStatus,itemStockGroupId,BatchID)            VALUES( " & Val(lblItemName.Tag) & ",'" & Replace(BatchUniQuePacket, "'", "''") & "','" & Replace(txtPacketBatchCode.Text.ToString, "'", "''") & "'," & Val(txtPacketMRP.Text) & "," & Val(txtPacketPrate.Text) & " ," & Val(txtPacketCrate.Text) & "," & Val(txtPacketSrate1.Text) & "," & Val(txtPacketSrate2.Text) & "," & Val(txtPacketSrate3.Text) & "," & Val(txtPacketSrate4.Text) & "," & Val(txtPacketSrate5.Text) & "," & Val(txtPacketSrate1Per.Text) & "," & Val(txtPacketSrate2Per.Text) & "," & Val(txtPacketSrate3Per.Text) & "," & Val(txtPacketSrate4Per.Text) & "," & Val(txtPacketSrate5Per.Text) & "," & Val(txtPacketPer.Text) & ",1," & cmbPrate.SelectedIndex & ",'" & Format(dtpExpiry.Value, "dd-MMM-yyyy") & "', '" & Replace(txtSerielNo1.Text.ToString, "'", "''") & "' ,'" & Replace(txtSerialNo2.Text.ToString, "'", "''") & "' ,'" & Replace(txtSerialNo3.Text.ToString, "'", "''") & "','" & Replace(cmbPacketUnit.Text.ToString, "'", "''") & "'," & Val(txtPacketConversion.Text) & "," & IIf(chkDeactive.Checked = True, 1, 0) & "," & Val(ItemStockGroupId) & "," & Val(cmbUnit.Tag.ToString) & ")")
                Case 3
                    ' The box row mirrors the packet row, with UnitID 2, Unit3Conv and the box
                    ' fields.
                    If txtBoxBatchCode.Text <> "" And TabControl1.TabPages.Count >= 3 Then cn.Execute("INSERT INTO tblItemStock(ItemID,BatchUnique,BatchCode,MRP,Prate,Crate,Srate1,Srate2,Srate3,Srate4,Srate5,Srate1Per,Srate2Per,Srate3Per,Srate4Per,Srate5Per,MRPPER,UnitID,DiscMode,Expirydate,SerialNo1,SerialNo2,SerialNo3,Unit1,Unit3Conv,ActiveStatus,itemStockGroupId,BatchID)             VALUES( " & Val(lblItemName.Tag) & ",'" & Replace(BatchUniQueBox, "'", "''") & "','" & Replace(txtBoxBatchCode.Text.ToString, "'", "''") & "'," & Val(txtBoxMRP.Text) & "," & Val(txtBoxPrate.Text) & " ," & Val(txtBoxCrate.Text) & "," & Val(txtBoxSrate1.Text) & "," & Val(txtBoxSrate2.Text) & "," & Val(txtBoxSrate3.Text) & "," & Val(txtBoxSrate4.Text) & "," & Val(txtBoxSrate5.Text) & "," & Val(txtBoxSrate1Per.Text) & "," & Val(txtBoxSrate2Per.Text) & "," & Val(txtBoxSrate3Per.Text) & "," & Val(txtBoxSrate4Per.Text) & "," & Val(txtBoxSrate5Per.Text) & "," & Val(txtBoxMRPPer.Text) & " ,2," & cmbPrate.SelectedIndex & ",'" & Format(dtpExpiry.Value, "dd-MMM-yyyy") & "', '" & Replace(txtSerielNo1.Text.ToString, "'", "''") & "' ,'" & Replace(txtSerialNo2.Text.ToString, "'", "''") & "' ,'" & Replace(txtSerialNo3.Text.ToString, "'", "''") & "','" & Replace(cmbBoxUnit.Text.ToString, "'", "''") & "'," & Val(txtBoxConversion.Text) & "," & IIf(chkDeactive.Checked = True, 1, 0) & "," & Val(ItemStockGroupId) & "," & Val(cmbUnit.Tag.ToString) & ")")
            End Select
            ' The result is True only when cn reports a positive RecordCount after the statement.
            ' When Index 2 or 3 skips its insert, nothing runs here, so the result rests on cn's
            ' count as it already stood.
            If cn.RecordCount > 0 Then Return True Else Return False
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Builds the BatchUnique key for a batch from the mode held in lblbatchMode.Tag. On a missing
    ''' MRP or expiry, it warns, brings the given tab and field forward, and hands back "0".
    ''' </summary>
    Private Function getbatchunique(ByVal batchcode As String, ByVal MRP As Double, ByVal expiry As Date, ByVal OnErrorFocusTabpage As TabPage, ByVal OnErrorFocusTxtMrp As DCSCustomControls.TextBoxDCS) As String
        Try
            Dim BatchUnique As String = ""
            ' A mode not listed here falls through, and BatchUnique is returned as initialised.
            Select Case lblbatchMode.Tag
                Case "Normal Item Single Barcode", "Batch With Single MRP", "BoardRate Product Single Barcode"
                    ' In single-barcode modes the key is the batch code alone, with quotes removed
                    ' rather than doubled.
                    BatchUnique = Replace(batchcode, "'", "")
                Case "Batch With Multi MRP"
                    ' MRP is part of the key in this mode, so zero is refused. Returning 0 from a
                    ' String function yields "0", the same as the Catch branch.
                    If MRP = 0 Then
                        MessageBox.Show("Enter MRP", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        If OnErrorFocusTabpage.Visible Then TabControl1.SelectedTab = OnErrorFocusTabpage
                        If OnErrorFocusTxtMrp.Enabled And OnErrorFocusTxtMrp.Visible Then OnErrorFocusTxtMrp.Focus()
                        Return 0
                    Else
                        BatchUnique = batchcode.Replace("'", "''") & "@" & Format(MRP, "#0.000")
                    End If
                Case "Batch With Multi MRP & Expiry"
                    If MRP = 0 Then
                        MessageBox.Show("Enter MRP", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        If OnErrorFocusTabpage.Visible Then TabControl1.SelectedTab = OnErrorFocusTabpage
                        If OnErrorFocusTxtMrp.Enabled And OnErrorFocusTxtMrp.Visible Then OnErrorFocusTxtMrp.Focus()
                        Return 0
                    ElseIf expiry < Now And chkDeactive.Checked = True Then
                        MessageBox.Show("Enter a  valid Expiry", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        If OnErrorFocusTabpage.Visible Then TabControl1.SelectedTab = OnErrorFocusTabpage
                        If dtpExpiry.Enabled And dtpExpiry.Visible Then dtpExpiry.Focus()
                        expiry = (DateAdd(DateInterval.Year, 1, Now))
                        Return 0
                    Else
                        BatchUnique = batchcode.Replace("'", "''") & "@" & Format(MRP, "#0.000") & "@" & Date.Parse(expiry).ToString("ddMMyy")
                    End If
            End Select
            Return BatchUnique
        Catch ex As Exception
            ' Unexpected errors are shown, and "0" is returned, matching the validation failures
            ' above.
            MsgBox(ex.Message, MsgBoxStyle.Information)
            Return "0"
        End Try
    End Function


    ''' <summary>
    ''' Recalculates rates when the first sales-rate percentage changes.
    ''' </summary>
    Private Sub txtSRatePer1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSRatePer1.TextChanged
        On Error Resume Next
        ' Continues only when this box has focus. Changes made to it by code while another control
        ' is active don't rerun calculateRate.
        If Me.ActiveControl.Name <> txtSRatePer1.Name Then
            Exit Sub
        Else
            calculateRate()
        End If
    End Sub

End Class
