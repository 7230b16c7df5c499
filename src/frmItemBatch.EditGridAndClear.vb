' Loads one existing item batch into this form and resets the form, using three parallel groups of
' price fields: piece (UnitID 0), packet (UnitID 1) and box (UnitID 2). FillEditGrid reads every
' stock row of one stock group in UnitID order and sends each row to its group's controls. It then
' checks item history for the batch's unique values and disables the packet or box conversion that
' history already names. ClearControl returns all fields and enabled states to new-batch defaults.
' Control Tags carry identifiers between steps: ItemStockID on the batch code boxes, the stock
' group on lblBatchCode, BatchID on cmbUnit, and the loaded MRP on each MRP box.
Partial Public Class frmItemBatch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Piece-level rate boxes, filled from the UnitID 0 row: purchase rate, MRP, five sale rates
    ''' and the percentage box paired with each.
    ''' </summary>
    Friend WithEvents txtSRatePer2 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSRatePer1 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtMRPPer As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSRatePer4 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSRate4 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSRatePer5 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSRate5 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSRatePer3 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtPrate As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSRate1 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSRate2 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSRate3 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtMRP As DCSCustomControls.TextBoxDCS
    ''' <summary>
    ''' Packet-level counterparts of the piece rate boxes, filled from the UnitID 1 row.
    ''' </summary>
    Friend WithEvents txtPacketSrate5Per As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtPacketSrate4Per As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtPacketSrate2Per As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtPacketPer As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtPacketSrate3Per As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtPacketSrate5 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtPacketSrate1Per As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtPacketSrate4 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtPacketMRP As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtPacketSrate3 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtPacketSrate2 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtPacketSrate1 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtPacketPrate As DCSCustomControls.TextBoxDCS
    ''' <summary>
    ''' Box-level counterparts, filled from the UnitID 2 row.
    ''' </summary>
    Friend WithEvents txtBoxSrate5Per As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtBoxSrate4Per As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtBoxSrate2Per As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtBoxMRPPer As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtBoxSrate3Per As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtBoxSrate5 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtBoxSrate1Per As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtBoxSrate4 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtBoxMRP As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtBoxSrate3 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtBoxSrate2 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtBoxSrate1 As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtBoxPrate As DCSCustomControls.TextBoxDCS

    ''' <summary>
    ''' Fills the form from tblItemStock rows matching both ItemID and ItemStockGroupID, but only
    ''' when MblnEditMode is set; otherwise it only clears the tags and unique labels below. Any
    ''' exception is reported in a message box, and controls filled before the failure keep their
    ''' new values.
    ''' </summary>
    Private Sub FillEditGrid(ByVal ItemStockGroupID As Integer, ByVal ItemID As Integer)
        Try
            ' Resets identifiers and unique labels first so values from a previously shown batch
            ' cannot survive into this one.
            txtBatchCode.Tag = 0
            lblBatchCode.Tag = 0
            lblBatchUniquePiece.Text = ""
            lblBatchUniquePacket.Text = ""
            lblBatchUniqueBox.Text = ""
            If MblnEditMode Then
                txtBatchCode.Tag = 0
                ' In edit mode lblBatchCode.Tag keeps the stock group being edited, while
                ' txtBatchCode.Tag is replaced by the piece row's ItemStockID if such a row
                ' exists.
                lblBatchCode.Tag = ItemStockGroupID
                rs.Open("select * from tblItemStock where itemid =" & ItemID & " and itemstockgroupid = " & Val(ItemStockGroupID) & " ORDER BY UNITID ")
                Dim tb As DataTable = rs.sqlDT
                Dim i As Integer
                Dim aintUnit As String
                ' Each row is one unit level of the same batch. Rows whose UnitID is not 0, 1 or 2
                ' are skipped, and a repeated UnitID overwrites the controls filled by the earlier
                ' row.
                For i = 0 To tb.Rows.Count - 1
                    aintUnit = tb.Rows(i)("UnitID").ToString()
                    Select Case aintUnit
                        Case "0"
                            ' BatchID and active status come from row 0, not row i, so every case
                            ' writes the same values: those of the lowest UnitID row. The checkbox
                            ' is checked when the status is non-zero, e.g. status 1 checks it and
                            ' 0 clears it.
                            cmbUnit.Tag = tb.Rows(0)("BatchID").ToString() & ""
                            chkDeactive.Checked = IIf(tb.Rows(0)("aCTIVESTATUS") & "" = 0, False, True)
                            lblBatchUniquePiece.Text = tb.Rows(i)("BatchUnique")
                            cmbPrate.Text = rs("DiscMode")
                            txtBatchCode.Tag = tb.Rows(i)("ItemStockID")
                            txtBatchCode.Text = tb.Rows(i)("BatchCode")
                            cmbPrate.SelectedIndex = tb.Rows(i)("DiscMode")
                            txtConversion.Text = tb.Rows(i)("Unit1Conv")
                            ' A missing expiry date converts to empty text, so the picker defaults
                            ' to one year from today; a stored date is used as is.
                            dtpExpiry.Value = IIf(tb.Rows(i)("Expirydate").ToString = "", DateAdd(DateInterval.Year, 1, DateTime.Now), tb.Rows(i)("Expirydate"))
                            txtSerielNo1.Text = tb.Rows(i)("SerialNo1")
                            txtSerialNo2.Text = tb.Rows(i)("SerialNo2")
                            txtSerialNo3.Text = tb.Rows(i)("SerialNo3")

                            txtMRP.Text = tb.Rows(i)("MRP")
                            txtMRP.Tag = tb.Rows(i)("MRP")
                            txtPrate.Text = tb.Rows(i)("Prate")
                            txtCrate.Text = tb.Rows(i)("Crate")
                            txtSRate1.Text = tb.Rows(i)("Srate1")
                            txtSRate2.Text = tb.Rows(i)("Srate2")
                            txtSRate3.Text = tb.Rows(i)("Srate3")
                            txtSRate4.Text = tb.Rows(i)("Srate4")
                            txtSRate5.Text = tb.Rows(i)("Srate5")
                            cmbPrate.SelectedIndex = tb.Rows(i)("DiscMode")
                            txtSRatePer1.Text = tb.Rows(i)("Srate1Per")
                            txtSRatePer2.Text = tb.Rows(i)("Srate2Per")
                            txtSRatePer3.Text = tb.Rows(i)("Srate3Per")
                            txtSRatePer4.Text = tb.Rows(i)("Srate4Per")

                            txtSRatePer5.Text = tb.Rows(i)("Srate5Per")
                            txtMRPPer.Text = tb.Rows(i)("MRPPer")
                            ' Appending an empty string turns a null conversion or unit name into
                            ' empty text instead of an error.
                            txtPacketConversion.Text = tb.Rows(i)("Unit2Conv") & ""
                            txtBoxConversion.Text = tb.Rows(i)("Unit3Conv") & ""
                            ' The piece unit combo is rebuilt with a single entry, the row's
                            ' Unit1, and that entry is selected. The packet and box combos are
                            ' emptied and get only display text, so their lists stay empty after
                            ' loading.
                            cmbUnit.Items.Clear()
                            cmbPacketUnit.Items.Clear()
                            cmbBoxUnit.Items.Clear()
                            cmbUnit.AddItem(tb.Rows(i)("Unit1") & "", 0, "", -1)
                            cmbUnit.SelectedIndex = 0
                            cmbPacketUnit.Text = tb.Rows(i)("Unit2") & ""
                            cmbBoxUnit.Text = tb.Rows(i)("Unit3") & ""

                            chkDeactive.Checked = IIf(tb.Rows(0)("aCTIVESTATUS") & "" = 0, False, True)


                        ' Packet row: fills the packet group and records its ItemStockID in
                        ' txtPacketBatchCode.Tag and its unique value in lblBatchUniquePacket.
                        Case "1"
                            cmbUnit.Tag = tb.Rows(0)("BatchID").ToString() & ""
                            chkDeactive.Checked = IIf(tb.Rows(0)("aCTIVESTATUS") & "" = 0, False, True)
                            lblBatchUniquePacket.Text = tb.Rows(i)("BatchUnique")
                            txtPacketBatchCode.Text = tb.Rows(i)("BatchCode")
                            txtPacketBatchCode.Tag = tb.Rows(i)("ItemStockID")
                            txtPacketPrate.Text = tb.Rows(i)("Prate")
                            txtPacketCrate.Text = tb.Rows(i)("Crate")
                            txtPacketSrate1.Text = tb.Rows(i)("Srate1")
                            txtPacketSrate2.Text = tb.Rows(i)("Srate2")
                            txtPacketSrate3.Text = tb.Rows(i)("Srate3")
                            txtPacketSrate4.Text = tb.Rows(i)("Srate4")
                            txtPacketSrate5.Text = tb.Rows(i)("Srate5")
                            txtPacketMRP.Text = tb.Rows(i)("MRP")
                            txtPacketMRP.Tag = tb.Rows(i)("MRP")
                            txtPacketSrate1Per.Text = tb.Rows(i)("Srate1Per")
                            txtPacketSrate2Per.Text = tb.Rows(i)("Srate2Per")
                            txtPacketSrate3Per.Text = tb.Rows(i)("Srate3Per")
                            txtPacketSrate4Per.Text = tb.Rows(i)("Srate4Per")
                            txtPacketSrate5Per.Text = tb.Rows(i)("Srate5Per")
                            txtPacketPer.Text = tb.Rows(i)("MRPPER")

                        ' Box row: same pattern as the packet row, for the box controls and
                        ' lblBatchUniqueBox.
                        Case "2"

                            cmbUnit.Tag = tb.Rows(0)("BatchID").ToString() & ""
                            chkDeactive.Checked = IIf(tb.Rows(0)("aCTIVESTATUS") & "" = 0, False, True)
                            lblBatchUniqueBox.Text = tb.Rows(i)("BatchUnique")
                            txtBoxBatchCode.Text = tb.Rows(i)("BatchCode")
                            txtBoxBatchCode.Tag = tb.Rows(i)("ItemStockID")
                            txtBoxPrate.Text = tb.Rows(i)("Prate")
                            txtBoxCrate.Text = tb.Rows(i)("Crate")
                            txtBoxSrate1.Text = tb.Rows(i)("Srate1")
                            txtBoxSrate2.Text = tb.Rows(i)("Srate2")
                            txtBoxSrate3.Text = tb.Rows(i)("Srate3")
                            txtBoxSrate4.Text = tb.Rows(i)("Srate4")
                            txtBoxSrate5.Text = tb.Rows(i)("Srate5")
                            txtBoxSrate1Per.Text = tb.Rows(i)("Srate1Per")
                            txtBoxSrate2Per.Text = tb.Rows(i)("Srate2Per")
                            txtBoxSrate3Per.Text = tb.Rows(i)("Srate3Per")
                            txtBoxSrate4Per.Text = tb.Rows(i)("Srate4Per")
                            txtBoxSrate5Per.Text = tb.Rows(i)("Srate5Per")
                            txtBoxMRP.Text = tb.Rows(i)("MRP")
                            txtBoxMRP.Tag = tb.Rows(i)("MRP")
                            txtBoxMRPPer.Text = tb.Rows(i)("MRpPER")
                    End Select
                Next
                ' In edit mode the packet and box conversions start enabled and are disabled only
                ' when the history lookup below finds a match.
                txtPacketConversion.Enabled = True
                txtBoxConversion.Enabled = True
                ' A new sqlControl is created so the history query does not run through the
                ' recordset used for the stock rows.
                rs = New sqlControl
                ' Single quotes are doubled so that an apostrophe inside a unique value cannot end
                ' the SQL string literal early. A unit level with no stock row adds an empty
                ' string to the IN list.
                rs.Open("Select BatchUnique From tblItemHistory Where BatchUnique in ('" & lblBatchUniquePiece.Text.ToString.Replace("'", "''").ToString & "','" & lblBatchUniquePacket.Text.ToString.Replace("'", "''").ToString & "','" & lblBatchUniqueBox.Text.ToString.Replace("'", "''").ToString & "')")
                Do While Not rs.eof
                    ' A history row equal to the packet unique value locks the packet conversion,
                    ' and one equal to the box value locks the box conversion. For example, if
                    ' only the packet's unique value appears in history, packet conversion becomes
                    ' read-only and box conversion stays editable. A match on the piece value
                    ' changes nothing.
                    If lblBatchUniquePacket.Text.ToString = rs("BatchUnique") Then
                        txtPacketConversion.Enabled = False
                    ElseIf lblBatchUniqueBox.Text.ToString = rs("BatchUnique") Then
                        txtBoxConversion.Enabled = False
                    End If
                    rs.MoveNext()
                Loop
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Puts the form back into new-batch state. It undoes what FillEditGrid sets: zeroed identifier
    ''' tags, empty price fields and re-enabled conversion boxes.
    ''' </summary>
    Private Sub ClearControl()
        Try
            chkAutoCalculate.Checked = False
            chkDeactive.Enabled = True
            ' lblbatchMode's Tag and Text are both cleared, so no batch mode survives into the
            ' next entry.
            lblbatchMode.Tag = 0
            lblbatchMode.Text = ""
            lblBatchCode.Tag = 0
            txtBatchCode.Tag = 0
            txtBatchCode.Text = ""

            ' Setting SelectedIndex to 0 on an empty combo raises an exception, so the combos are
            ' checked for items first.
            If cmbUnit.Items.Count > 0 Then cmbUnit.SelectedIndex = 0
            dtpExpiry.Value = DateAdd(DateInterval.Year, 1, DateTime.Now)
            ' The expiry picker is shown only when lblExpiry holds a positive number. For example,
            ' "12" shows it, while an empty or non-numeric label gives Val 0 and hides both the
            ' label and the picker.
            If Val(lblExpiry.Text) > 0 Then
                lblExpiryDate.Visible = True
                dtpExpiry.Visible = True
            Else
                lblExpiryDate.Visible = False
                dtpExpiry.Visible = False
            End If
            txtSerielNo1.Text = ""
            txtSerielNo1.Text = ""
            txtSerialNo2.Text = ""
            txtSerialNo3.Text = ""

            txtMRP.Text = ""
            txtMRP.Tag = ""
            txtPrate.Text = "0"
            txtPrate.Text = ""
            txtCrate.Text = ""
            txtSRate1.Text = ""
            txtSRate2.Text = ""
            txtSRate3.Text = ""
            txtSRate4.Text = ""
            txtSRate5.Text = ""
            txtSRatePer1.Text = ""
            txtSRatePer2.Text = ""
            txtSRatePer3.Text = ""
            txtSRatePer4.Text = ""
            txtSRatePer5.Text = ""
            txtMRPPer.Text = ""


            txtPacketBatchCode.Text = ""
            txtPacketCrate.Text = ""
            txtPacketMRP.Text = ""
            txtPacketMRP.Tag = ""
            txtPacketPer.Text = ""
            txtPacketPrate.Text = ""
            txtPacketSrate1.Text = ""
            txtPacketSrate1Per.Text = ""
            txtPacketSrate2.Text = ""
            txtPacketSrate2Per.Text = ""
            txtPacketSrate3.Text = ""
            txtPacketSrate3Per.Text = ""
            txtPacketSrate4.Text = ""
            txtPacketSrate4Per.Text = ""
            txtPacketSrate5.Text = ""
            txtPacketSrate5Per.Text = ""

            txtBoxBatchCode.Text = ""
            txtBoxCrate.Text = ""
            txtBoxMRP.Text = ""
            txtBoxMRP.Tag = ""
            ' New batches start with chkDeactive checked, which matches a non-zero active status
            ' under FillEditGrid's rule.
            chkDeactive.Checked = True
            txtBoxPrate.Text = ""
            txtBoxSrate1.Text = ""
            txtBoxSrate1Per.Text = ""
            txtBoxSrate2.Text = ""
            txtBoxSrate2Per.Text = ""
            txtBoxSrate3.Text = ""
            txtBoxSrate3Per.Text = ""
            txtBoxSrate4.Text = ""
            txtBoxSrate4Per.Text = ""
            txtBoxSrate5.Text = ""
            txtBoxSrate5Per.Text = ""
            txtBoxMRPPer.Text = ""

            ' Re-enables the batch code and conversion boxes, including any conversion boxes
            ' FillEditGrid disabled after finding history.
            txtBatchCode.Enabled = True
            txtPacketBatchCode.Enabled = True
            txtBoxBatchCode.Enabled = True
            txtPacketConversion.Enabled = True
            txtBoxConversion.Enabled = True
            If cmbPacketUnit.Items.Count > 0 Then cmbPacketUnit.SelectedIndex = 0
            If cmbBoxUnit.Items.Count > 0 Then cmbBoxUnit.SelectedIndex = 0
            cmbPacketPriceListPer.SelectedIndex = 0
            cmbBoxPriceliSt.SelectedIndex = 0
            If cmbUnit.Items.Count > 0 Then cmbUnit.SelectedIndex = 0
            ' The default price-list mode comes from the ItemMasterPLMode setting. A missing or
            ' non-numeric value gives Val 0, so the first entry is selected.
            cmbPrate.SelectedIndex = Val(GetSettings("ItemMasterPLMode"))
            txtBatchCode.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' When the form gains focus, the cursor goes to the batch code if it can take input, otherwise
    ''' to the purchase rate. Focus errors are ignored.
    ''' </summary>
    Private Sub frmItemBatch_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            If txtBatchCode.Enabled And txtBatchCode.Visible Then
                txtBatchCode.Focus()
            ElseIf (txtPrate.Enabled And txtPrate.Visible) Then
                txtPrate.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' F5 and F3 call the save and batch click handlers directly, passing the key event arguments
    ''' in place of a click's.
    ''' </summary>
    Private Sub frmItemBatch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.F5 Then
                cmdSave_Click(Me, e)
            ElseIf e.KeyCode = Keys.F3 Then
                btnBatch_Click(Me, e)
            End If
            ' Checked separately from the F5/F3 branch. Ctrl+F1 starts the Windows calculator, and
            ' a failure to start it is caught by the inner Try, so no message box appears.
            If e.KeyCode = Keys.F1 And e.Control Then
                Try
                    Process.Start("C:\Windows\system32\calc.exe")
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

End Class
