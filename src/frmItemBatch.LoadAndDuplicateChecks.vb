' Manages an item's batch entry form: it sets up the form's units, price captions and numeric
' precision on load, and checks whether batch codes collide with stock already recorded. Batch
' codes are checked for three levels, piece, box and packet, each with its own text box.
' CheckDuplicate runs each non-blank code through isDuplicateBatchExists, which looks the code up
' in tblitemStock and reports the clashing item name through a ByRef argument. fnIsTransation
' tells whether an item, or one batch of it, has any rows in tblitemhistory. The form relies on
' state set elsewhere: mUnitID, MblnEditMode, the Tag values of lblItemName and lblBatchCode, and
' the global settings in DCSApp.
Partial Public Class frmItemBatch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any exception stops the remaining setup at that step and is shown in a message box, so
    ''' controls after the failing line keep their designer defaults.
    ''' </summary>
    Private Sub frmItemBatch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim obj As New mylanguage
        Try
            obj.SetLanguageinForm(Me)
            Dim C As New mdlMain.WindowStyles
            C.changewindowColor(Me)
            ' The three unit lists come from the same tblUnit row (mUnitID), reading the default,
            ' the alternate and the second alternate conversion and name for the piece, packet and
            ' box tabs.
            loadcontrol(cmbUnit, "select DefaultUnitConv,DefaultUnitName from tblUnit where unitid=" & mUnitID & " ", False, False, False, False)
            loadcontrol(cmbPacketUnit, "select AlterUnitConv,AlterUnitName from tblUnit where unitid=" & mUnitID & " ", False, False, False, False)
            loadcontrol(cmbBoxUnit, "select Alter2UnitConv,Alter2UnitName from tblUnit where unitid=" & mUnitID & " ", False, False, False, False)
            ' Captions and visibility of the sale-rate fields are set before the decimal places,
            ' and neither step depends on the other.
            pricelistcaption()
            DGVsearch.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            Panel1.BackColor = My.Settings.MyContrastColor
            ' Every price, percentage and conversion box uses the application-wide decimal count,
            ' so rates typed on all three tabs round the same way.
            txtMRP.DecimalPlaces = DCSApp.Gdecimal
            txtPrate.DecimalPlaces = DCSApp.Gdecimal
            txtCrate.DecimalPlaces = DCSApp.Gdecimal
            txtSRate1.DecimalPlaces = DCSApp.Gdecimal
            txtSRate2.DecimalPlaces = DCSApp.Gdecimal
            txtSRate3.DecimalPlaces = DCSApp.Gdecimal
            txtSRate4.DecimalPlaces = DCSApp.Gdecimal
            txtSRate5.DecimalPlaces = DCSApp.Gdecimal
            txtSRatePer1.DecimalPlaces = DCSApp.Gdecimal
            txtSRatePer2.DecimalPlaces = DCSApp.Gdecimal
            txtSRatePer3.DecimalPlaces = DCSApp.Gdecimal
            txtSRatePer4.DecimalPlaces = DCSApp.Gdecimal
            txtSRatePer5.DecimalPlaces = DCSApp.Gdecimal
            txtMRPPer.DecimalPlaces = DCSApp.Gdecimal
            txtPacketConversion.DecimalPlaces = DCSApp.Gdecimal
            txtBoxConversion.DecimalPlaces = DCSApp.Gdecimal
            txtPacketPrate.DecimalPlaces = DCSApp.Gdecimal
            txtPacketCrate.DecimalPlaces = DCSApp.Gdecimal
            txtPacketSrate1.DecimalPlaces = DCSApp.Gdecimal
            txtPacketSrate2.DecimalPlaces = DCSApp.Gdecimal
            txtPacketSrate3.DecimalPlaces = DCSApp.Gdecimal
            txtPacketSrate4.DecimalPlaces = DCSApp.Gdecimal
            txtPacketSrate5.DecimalPlaces = DCSApp.Gdecimal
            txtPacketMRP.DecimalPlaces = DCSApp.Gdecimal
            txtPacketMRP.DecimalPlaces = DCSApp.Gdecimal
            txtPacketSrate1Per.DecimalPlaces = DCSApp.Gdecimal
            txtPacketSrate2Per.DecimalPlaces = DCSApp.Gdecimal
            txtPacketSrate3Per.DecimalPlaces = DCSApp.Gdecimal
            txtPacketSrate4Per.DecimalPlaces = DCSApp.Gdecimal
            txtPacketSrate5Per.DecimalPlaces = DCSApp.Gdecimal
            txtPacketPer.DecimalPlaces = DCSApp.Gdecimal
            txtBoxPrate.DecimalPlaces = DCSApp.Gdecimal
            txtBoxCrate.DecimalPlaces = DCSApp.Gdecimal
            txtBoxSrate1.DecimalPlaces = DCSApp.Gdecimal
            txtBoxSrate2.DecimalPlaces = DCSApp.Gdecimal
            txtBoxSrate3.DecimalPlaces = DCSApp.Gdecimal
            txtBoxSrate4.DecimalPlaces = DCSApp.Gdecimal
            txtBoxSrate5.DecimalPlaces = DCSApp.Gdecimal
            txtBoxSrate1Per.DecimalPlaces = DCSApp.Gdecimal
            txtBoxSrate2Per.DecimalPlaces = DCSApp.Gdecimal
            txtBoxSrate3Per.DecimalPlaces = DCSApp.Gdecimal
            txtBoxSrate4Per.DecimalPlaces = DCSApp.Gdecimal
            txtBoxSrate5Per.DecimalPlaces = DCSApp.Gdecimal
            txtBoxMRP.DecimalPlaces = DCSApp.Gdecimal
            txtBoxMRPPer.DecimalPlaces = DCSApp.Gdecimal

            ' The form always opens on the first tab, whatever tab the designer last saved as
            ' selected.
            TabControl1.SelectedIndex = 0

            ' Focus goes to the batch code only when it is enabled, because focusing a disabled
            ' control has no effect.
            If txtBatchCode.Enabled = True Then txtBatchCode.Focus()

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the price list captions and switches on the sale-rate fields from DCSApp.Pricelist,
    ''' where rows 0 to 4 are sale rates 1 to 5 and row 5 is the MRP. Column 0 of each row is the
    ''' caption and column 2 decides visibility.
    ''' </summary>
    Private Sub pricelistcaption()
        Try
            lblSRate1.Text = DCSApp.Pricelist(0, 0).ToString
            ' A row is shown only when Val of column 2 is non-zero. Blank or non-numeric text also
            ' evaluates to 0 and hides the label, the rate box and the percentage box. For
            ' example, if Pricelist(2, 2) is "0", rate 3 disappears on all three tabs.
            lblSRate1.Visible = Not (Val(DCSApp.Pricelist(0, 2)) = 0)
            txtSRate1.Visible = Not (Val(DCSApp.Pricelist(0, 2)) = 0)
            txtSRatePer1.Visible = Not (Val(DCSApp.Pricelist(0, 2)) = 0)


            lblSRate2.Text = DCSApp.Pricelist(1, 0).ToString
            lblSRate2.Visible = Not (Val(DCSApp.Pricelist(1, 2)) = 0)
            txtSRate2.Visible = Not (Val(DCSApp.Pricelist(1, 2)) = 0)
            txtSRatePer2.Visible = Not (Val(DCSApp.Pricelist(1, 2)) = 0)

            lblSRate3.Text = DCSApp.Pricelist(2, 0).ToString
            lblSRate3.Visible = Not (Val(DCSApp.Pricelist(2, 2)) = 0)
            txtSRate3.Visible = Not (Val(DCSApp.Pricelist(2, 2)) = 0)
            txtSRatePer3.Visible = Not (Val(DCSApp.Pricelist(2, 2)) = 0)

            lblSRate4.Text = DCSApp.Pricelist(3, 0).ToString
            lblSRate4.Visible = Not (Val(DCSApp.Pricelist(3, 2)) = 0)
            txtSRate4.Visible = Not (Val(DCSApp.Pricelist(3, 2)) = 0)
            txtSRatePer4.Visible = Not (Val(DCSApp.Pricelist(3, 2)) = 0)


            lblSRate5.Text = DCSApp.Pricelist(4, 0).ToString
            lblSRate5.Visible = Not (Val(DCSApp.Pricelist(4, 2)) = 0)
            txtSRate5.Visible = Not (Val(DCSApp.Pricelist(4, 2)) = 0)
            txtSRatePer5.Visible = Not (Val(DCSApp.Pricelist(4, 2)) = 0)

            ' The packet and box tabs repeat the piece tab using the same price list rows, so one
            ' entry in the price list controls one rate on every tab.
            lblPacketSRate1.Text = DCSApp.Pricelist(0, 0).ToString
            lblPacketSRate1.Visible = Not (Val(DCSApp.Pricelist(0, 2)) = 0)
            txtPacketSrate1.Visible = Not (Val(DCSApp.Pricelist(0, 2)) = 0)
            txtPacketSrate1Per.Visible = Not (Val(DCSApp.Pricelist(0, 2)) = 0)


            lblPacketSarte2.Text = DCSApp.Pricelist(1, 0).ToString
            lblPacketSarte2.Visible = Not (Val(DCSApp.Pricelist(1, 2)) = 0)
            txtPacketSrate2.Visible = Not (Val(DCSApp.Pricelist(1, 2)) = 0)
            txtPacketSrate2Per.Visible = Not (Val(DCSApp.Pricelist(1, 2)) = 0)

            lblPacketSarte3.Text = DCSApp.Pricelist(2, 0).ToString
            lblPacketSarte3.Visible = Not (Val(DCSApp.Pricelist(2, 2)) = 0)
            txtPacketSrate3.Visible = Not (Val(DCSApp.Pricelist(2, 2)) = 0)
            txtPacketSrate3Per.Visible = Not (Val(DCSApp.Pricelist(2, 2)) = 0)


            lblPacketSarte4.Text = DCSApp.Pricelist(3, 0).ToString
            lblPacketSarte4.Visible = Not (Val(DCSApp.Pricelist(3, 2)) = 0)
            txtPacketSrate4.Visible = Not (Val(DCSApp.Pricelist(3, 2)) = 0)
            txtPacketSrate4Per.Visible = Not (Val(DCSApp.Pricelist(3, 2)) = 0)

            lblPacketSrate5.Text = DCSApp.Pricelist(4, 0).ToString
            lblPacketSrate5.Visible = Not (Val(DCSApp.Pricelist(4, 2)) = 0)
            txtPacketSrate5.Visible = Not (Val(DCSApp.Pricelist(4, 2)) = 0)
            txtPacketSrate5Per.Visible = Not (Val(DCSApp.Pricelist(4, 2)) = 0)

            lblBoxSrate1.Text = DCSApp.Pricelist(0, 0).ToString
            lblBoxSrate1.Visible = Not (Val(DCSApp.Pricelist(0, 2)) = 0)
            txtBoxSrate1.Visible = Not (Val(DCSApp.Pricelist(0, 2)) = 0)
            txtBoxSrate1Per.Visible = Not (Val(DCSApp.Pricelist(0, 2)) = 0)

            lblBoxSrate2.Text = DCSApp.Pricelist(1, 0).ToString
            lblBoxSrate2.Visible = Not (Val(DCSApp.Pricelist(1, 2)) = 0)
            txtBoxSrate2.Visible = Not (Val(DCSApp.Pricelist(1, 2)) = 0)
            txtBoxSrate2Per.Visible = Not (Val(DCSApp.Pricelist(1, 2)) = 0)


            lblBoxSrate3.Text = DCSApp.Pricelist(2, 0).ToString
            lblBoxSrate3.Visible = Not (Val(DCSApp.Pricelist(2, 2)) = 0)
            txtBoxSrate3.Visible = Not (Val(DCSApp.Pricelist(2, 2)) = 0)
            txtBoxSrate3Per.Visible = Not (Val(DCSApp.Pricelist(2, 2)) = 0)

            lblBoxSrate4.Text = DCSApp.Pricelist(3, 0).ToString
            lblBoxSrate4.Visible = Not (Val(DCSApp.Pricelist(3, 2)) = 0)
            txtBoxSrate4.Visible = Not (Val(DCSApp.Pricelist(3, 2)) = 0)
            txtBoxSrate4Per.Visible = Not (Val(DCSApp.Pricelist(3, 2)) = 0)

            lblBoxSrate5.Text = DCSApp.Pricelist(4, 0).ToString
            lblBoxSrate5.Visible = Not (Val(DCSApp.Pricelist(4, 2)) = 0)
            txtBoxSrate5.Visible = Not (Val(DCSApp.Pricelist(4, 2)) = 0)
            txtBoxSrate5Per.Visible = Not (Val(DCSApp.Pricelist(4, 2)) = 0)

            ' The MRP row sets only the captions. The MRP fields stay visible whatever column 2
            ' holds.
            lblMRP.Text = DCSApp.Pricelist(5, 0).ToString
            lblPacketMRP.Text = DCSApp.Pricelist(5, 0).ToString
            lblBoxMRP.Text = DCSApp.Pricelist(5, 0).ToString
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True when the item, or the given batch of it, has no rows in tblitemhistory, and
    ''' False when at least one row exists.
    ''' </summary>
    Private Function fnIsTransation(ByVal IntItemId As Integer, ByVal StrbatchUnique As String) As Boolean
        Dim Bview As New sqlControl
        Dim Strsql As String
        ' An empty batch value leaves out the batch filter, so the check covers every batch of the
        ' item. Single quotes are doubled to keep the SQL literal intact.
        If Not (StrbatchUnique = "") Then
            Strsql = " and batchunique ='" & StrbatchUnique.Replace("'", "''") & "'"
        Else
            Strsql = ""
        End If
        ' The default of True is also what the caller receives if the query throws, after the
        ' error message is shown.
        fnIsTransation = True
        Try
            Bview.Open("Select * from tblitemhistory where itemid = " & IntItemId & Strsql)
            ' Any positive record count means history exists, so the function returns False.
            If Bview.RecordCount > 0 And Bview.RecordCount <> 0 Then
                fnIsTransation = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Returns False at the first duplicate it finds, checking piece, then box, then packet. Each
    ''' later code is checked only if every earlier one passed. Blank codes are skipped, so three
    ''' blank codes return True.
    ''' </summary>
    Private Function CheckDuplicate(ByVal BatchUniquePiece As String, ByVal BatchUniqueBox As String, ByVal BatchUniquePacket As String)
        Try
            Dim StrItemName As String = ""

            If Trim(BatchUniquePiece) <> "" Then
                If isDuplicateBatchExists(Trim(BatchUniquePiece), StrItemName) = True Then
                    MessageBox.Show("Batchcode already Exist for item : " & StrItemName, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' The text in the box that caused the clash is selected, so the user can type
                    ' over it at once.
                    txtBatchCode.SelectionStart = 0
                    txtBatchCode.SelectionLength = Len(txtBatchCode.Text)
                    Return False
                End If
            End If

            ' The same StrItemName variable is reused. isDuplicateBatchExists clears it on each
            ' call, so the message always names the item from the current check.
            If Trim(BatchUniqueBox.ToString) <> "" Then
                If isDuplicateBatchExists(Trim(BatchUniqueBox), StrItemName) = True Then
                    MessageBox.Show("Batchcode already Exist for item : " & StrItemName, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtBoxBatchCode.SelectionStart = 0
                    txtBoxBatchCode.SelectionLength = Len(txtBoxBatchCode.Text)
                    Return False
                End If
            End If


            If Trim(BatchUniquePacket.ToString) <> "" Then
                If isDuplicateBatchExists(Trim(BatchUniquePacket), StrItemName) = True Then
                    MessageBox.Show("Batchcode already Exist for item : " & StrItemName, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtPacketBatchCode.SelectionStart = 0
                    txtPacketBatchCode.SelectionLength = Len(txtPacketBatchCode.Text)
                    Return False
                End If
            End If
        Catch ex As Exception
            ' After an exception the function goes on to return True, so an error here does not
            ' block the caller.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        ' Reached only when no non-blank code matched existing stock, or after a caught exception.
        Return True

    End Function

    ''' <summary>
    ''' Runs up to three lookups in order and stops at the first hit. StrItemName receives the item
    ''' name for the message. On an exception it returns True with an error text, so the caller
    ''' treats the code as a clash.
    ''' </summary>
    Private Function isDuplicateBatchExists(ByVal strBatchCode As String, ByRef StrItemName As String) As Boolean
        Try
            Dim Bview As New sqlControl
            isDuplicateBatchExists = False
            StrItemName = ""
            ' First check: the code already exists in stock for a different item, where the
            ' current item's ID comes from lblItemName.Tag.
            Bview.Open("Select ItemName from tblitemmaster , tblitemStock where tblitemStock.ItemId =tblitemmaster.ItemId " & _
                       " and  tblitemStock.ItemID <> " & Val(lblItemName.Tag.ToString) & _
                       " and tblitemStock.BatchCode = '" & strBatchCode.Replace("'", "''") & "'")
            If Not Bview.eof Then
                StrItemName = Bview.fields("ItemName").ToString
                isDuplicateBatchExists = True
                Exit Function
            End If

            Dim StrFilter As String = ""
            ' In edit mode, stock rows of the batch's own stock group (lblBatchCode.Tag) and rows
            ' with no group are excluded. For example, with Tag 7 the filter becomes
            ' "Itemstockgroupid>0 and Itemstockgroupid<>7 and", so the batch being edited does not
            ' clash with itself.
            If MblnEditMode = True Then
                StrFilter = " Itemstockgroupid>0 and Itemstockgroupid<>" & Val(lblBatchCode.Tag.ToString) & " and "
            End If

            ' Second check: the code exists in any stock row left by the filter, which can include
            ' the same item. In new mode there is no filter, so any existing row with this code
            ' counts.
            Bview.Open("Select ItemName from tblitemmaster , tblitemStock where tblitemStock.ItemId =tblitemmaster.ItemId " & _
                       " and  " & StrFilter & " tblitemStock.BatchCode = '" & strBatchCode.Replace("'", "''") & "'")
            If Not Bview.eof Then
                StrItemName = Bview.fields("ItemName").ToString & " in another stockgroup "
                isDuplicateBatchExists = True
                Exit Function
            End If

            Dim StrEnteredBatchCode As String
            ' Third check: the batch code is derived from the entered text by
            ' GetbatchCodefrombatchMRP and is tested only when the result is not blank.
            StrEnteredBatchCode = GetbatchCodefrombatchMRP(strBatchCode)
            If StrEnteredBatchCode.Trim() <> "" Then
                ' This lookup uses the rs recordset instead of Bview and again excludes the
                ' current item, so any row found belongs to another item.
                rs.Open("SELECT DISTINCT dbo.tblItemStock.ItemID, dbo.tblItemMaster.ItemCode FROM            dbo.tblItemStock INNER JOIN dbo.tblItemMaster ON dbo.tblItemStock.ItemID = dbo.tblItemMaster.ItemID WHERE    (BatchCode='" & StrEnteredBatchCode.Replace("'", "''") & "') and (dbo.tblItemStock.ItemID<>" & Val(lblItemName.Tag) & ")")
                If Not rs.eof Then
                    If Val(rs("ItemID")) = Val(lblItemName.Tag) Then
                    Else
                        NotifyIcon("Duplicate", "This batchcode has been used for another item " & rs("ItemCode"), 5000)
                        ' For a new batch the codes are replaced with a fresh one from
                        ' GetBatchCode under either blnBatchCode setting. If it returns "B100",
                        ' the packet code becomes "B100_1" and the box code "B100_2".
                        If MblnEditMode = False Then
                            If DCSApp.blnBatchCode = False Then
                                txtBatchCode.Text = GetBatchCode()
                                txtPacketBatchCode.Text = txtBatchCode.Text.ToString & "_1"
                                txtBoxBatchCode.Text = txtBatchCode.Text.ToString & "_2"
                            Else
                                txtBatchCode.Text = GetBatchCode()
                                txtPacketBatchCode.Text = txtBatchCode.Text & "_1"
                                txtBoxBatchCode.Text = txtBatchCode.Text & "_2"
                            End If
                        End If
                        ' StrItemName is still empty on this path. The notification shown above
                        ' names the other item by its ItemCode.
                        isDuplicateBatchExists = True
                        Exit Function
                    End If
                End If
            End If
            isDuplicateBatchExists = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The message text is returned in place of an item name, so CheckDuplicate's message
            ' shows the error wording after "for item :".
            StrItemName = "Some error occurrred on validating batchcode."
            isDuplicateBatchExists = True
        End Try
    End Function
End Class
