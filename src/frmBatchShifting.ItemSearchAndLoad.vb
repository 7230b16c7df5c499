' Item search, batch picking and voucher loading for the batch-shifting form. Pressing Enter in
' txtSearch resolves an item through FillItem in one of three ways, chosen by
' mytrans.IntSmartSearchBehavourMode. When FillItem fails, ShowSubWindow filters and shows the
' panelsearch pick list instead. fillBatchSubWindow fills the DGVBatch grid inside batchDisplay
' from the stock view, and Enter on that grid loads the chosen stock row. LoadWindow sets up new
' or edit mode, and in edit mode it fills the old and new batch fields from one saved record.
' Control Tags carry the ids between these methods: txtSearch.Tag holds the id passed to FillItem,
' and txtItemName.Tag holds the item id.
Imports BarcodeFree
Imports Microsoft.Reporting.WinForms
Imports System.Data.OleDb
Partial Public Class frmBatchShifting
    Inherits Form

#Region "controls"

    ''' <summary>
    ''' Lists the active stock rows that match BatchCode, or ItemCode when BatchCode is empty, and
    ''' shows them centred in batchDisplay. Quotes in either value are doubled before they go into
    ''' the SQL text.
    ''' </summary>
    Private Sub fillBatchSubWindow(BatchCode As String, Optional ItemCode As String = "")
        Dim objsql As New sqlControl
        Dim StrSuereyGroup As String = ""
        If BatchCode <> "" Then

            StrSuereyGroup = " SELECT v.*,i.ItemStockGroupId,i.BatchID from vwstockQty as v, tblItemStock as i where i.itemstockid=v.itemstockid and v.activestatus =1 and v.StockActiveStatus=1" _
                            & " and v.BatchCode='" & BatchCode.Replace("'", "''") & "'"
        Else

            StrSuereyGroup = " SELECT v.*,i.ItemStockGroupId,i.BatchID from vwstockQty as v, tblItemStock as i where i.itemstockid=v.itemstockid and v.activestatus =1 and v.StockActiveStatus=1" _
                            & " and v.ItemCode='" & ItemCode.Replace("'", "''") & "'"
        End If
        ' The grid is bound to the result on every call, so each call replaces the rows of any
        ' earlier search.
        objsql.Open(StrSuereyGroup)
        DGVBatch.DataSource = objsql.bsData
        DGVBatch.Columns(1).Visible = False

        ' Example: for an 800x600 form with txtSearch at top 40 and height 20, the panel is 780
        ' wide and 600-80=520 high. The centring below later moves it to left 10 and top 40.
        Me.batchDisplay.Width = Me.Width - 20
        Me.batchDisplay.Height = Me.Height - (txtSearch.Top + txtSearch.Height + 20)
        Me.batchDisplay.Top = txtSearch.Top + txtSearch.Height + 20
        Dim firstColumn As New DataGridViewButtonColumn

        With firstColumn
            .HeaderText = "Enter"
            .Width = 48
            .Name = "ButtonColumn"
            .UseColumnTextForButtonValue = True
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            .FlatStyle = FlatStyle.Standard
            .CellTemplate.Style.BackColor = Color.Red
            .Text = "Enter"

        End With
        ' DGVBatch.Tag marks that the "Enter" button column is already in place, so repeated calls
        ' insert it at position 8 only once.
        If DGVBatch.Tag <> "1" Then
            DGVBatch.Columns.Insert(8, firstColumn)
        End If
        DGVBatch.Tag = "1"
        Me.DGVBatch.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
        DGVBatch.Focus()
        DGVBatch.RowTemplate.MinimumHeight = 25
        DGVBatch.Columns(1).Visible = False
        Me.batchDisplay.Left = (Me.Width - Me.batchDisplay.Width) / 2
        Me.batchDisplay.Top = (Me.Height - Me.batchDisplay.Height) / 2
        Me.batchDisplay.Visible = True
        DGVBatch.Focus()

    End Sub

    Private Sub txtSearch_EnabledChanged(sender As Object, e As EventArgs) Handles txtSearch.EnabledChanged

    End Sub

    Private Sub txtSearch_GotFocus(sender As Object, e As EventArgs) Handles txtSearch.GotFocus

        Try
            ' Both Tags start at 0 so that the Val() reads in the key handlers never see Nothing.
            If txtItemName.Tag Is Nothing Then txtItemName.Tag = 0
            If txtSearch.Tag Is Nothing Then txtSearch.Tag = 0
            textboxgotfocus(txtSearch)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub


    ''' <summary>
    ''' Enter resolves the search text or the highlighted pick-list row into an item. Down and Up
    ''' arrows open the pick list, and a second block moves the highlight through the list.
    ''' </summary>
    Public Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        Try
            If e.KeyCode = Keys.F3 Then

            ElseIf e.KeyCode = Keys.Enter Then

                ' With no text and no list open there is nothing to resolve, so the user is
                ' notified and the key is ignored.
                If txtSearch.Text.Trim = "" And Not Me.panelsearch.Visible Then
                    Dim newi As New notifier
                    newi.shownotification("Searching items", "Could not find any item")
                    Exit Sub
                End If
                ' In mode 0 only the highlighted pick-list row counts. Its first cell becomes the
                ' id, and the typed text is not passed to FillItem.
                If mytrans.IntSmartSearchBehavourMode = 0 Then
                    panelsearch.Visible = False
                    If dgvSubMenu.Rows.Count = 0 Then Exit Sub
                    If dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True
                    txtSearch.Tag = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
                    If Me.FillItem("", 0, Val(txtSearch.Tag), "") Then
                        panelsearch.Visible = False
                    End If
                    panelsearch.Visible = False

                ElseIf mytrans.IntSmartSearchBehavourMode = 1 Then
                    If Me.panelsearch.Visible Then
                        If dgvSubMenu.Rows.Count > 0 AndAlso dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True
                        If dgvSubMenu.SelectedRows.Count > 0 Then txtSearch.Tag = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
                    End If

                    If FillItem(txtSearch.Text, 0, Val(txtSearch.Tag), "") Then
                        panelsearch.Visible = False
                    Else
                        Me.ShowSubWindow(txtSearch.Text)
                    End If

                ElseIf mytrans.IntSmartSearchBehavourMode = 2 Then
                    If Me.panelsearch.Visible Then
                        If dgvSubMenu.Rows.Count > 0 AndAlso dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True
                        If dgvSubMenu.SelectedRows.Count > 0 Then txtSearch.Tag = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
                    End If
                    If mytrans.BCString = "" Then

                    End If

                    If FillItem("", 0, Val(txtSearch.Tag), txtSearch.Text) Then
                        panelsearch.Visible = False
                    Else
                        If DGVBatch.Visible Then

                        Else
                            Me.ShowSubWindow(txtSearch.Text)
                        End If
                    End If



                End If

                ' Any positive id left in txtSearch.Tag, from the pick list or an earlier load,
                ' goes on to btnFill_Click.
                If Val(txtSearch.Tag) > 0 Then btnFill_Click(sender, e)
            End If

            If DGVBatch.Visible = False Then


                ' Key values 40 and 38 are the Down and Up arrows. They open the pick list
                ' filtered by the current text.
                If e.KeyValue = 40 Or e.KeyValue = 38 Then

                    panelsearch.Visible = True
                    panelsearch.BringToFront()
                    Me.ShowSubWindow(txtSearch.Text)

                End If

                If e.KeyCode = Keys.Enter Then
                    If txtBatchCode.Enabled = True And txtBatchCode.Visible = True Then
                        txtBatchCode.Focus()
                    End If
                End If
            Else

            End If


        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

        ' The second block moves the highlight in the open pick list; the first block's Exit Sub
        ' paths never reach it.
        Try
            Dim tx As TextBox = CType(sender, TextBox)
            Dim intRow As Integer
            If panelsearch.Visible = True Then
                If dgvSubMenu.Rows.Count = 0 Then Exit Sub
                If dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True
                ' Down moves to the next row. On the last row intRow stays 0, so the highlight
                ' wraps to the first row. Example: with 5 rows and row 4 selected, row 0 becomes
                ' selected.
                If e.KeyValue = 40 Then
                    If dgvSubMenu.SelectedRows(0).Index < dgvSubMenu.RowCount - 1 Then
                        intRow = dgvSubMenu.SelectedRows(0).Index + 1
                    End If
                    dgvSubMenu.ClearSelection()

                    If intRow > -1 Then
                        dgvSubMenu.Rows(intRow).Selected = True
                    End If
                    e.Handled = True
                ElseIf e.KeyValue = 38 Then
                    ' Up moves to the previous row and stops at row 0; it does not wrap.
                    If dgvSubMenu.SelectedRows(0).Index < dgvSubMenu.RowCount Then intRow = dgvSubMenu.SelectedRows(0).Index - 1
                    If intRow < 0 Then intRow = 0
                    dgvSubMenu.ClearSelection()
                    If intRow > -1 Then
                        dgvSubMenu.Rows(intRow).Selected = True
                    End If
                    e.Handled = True
                End If
                lblSelected.Text = dgvSubMenu.SelectedRows(0).Cells(1).Value
                ' On the last row there is no Rows(Index + 1), so the scroll check is skipped
                ' there.
                If dgvSubMenu.SelectedRows(0).Index < dgvSubMenu.RowCount - 1 AndAlso dgvSubMenu.Rows(dgvSubMenu.SelectedRows(0).Index + 1).Displayed = False Then
                    ' When the row below the highlight is off screen, the highlighted row is
                    ' scrolled to the top of the grid.
                    dgvSubMenu.FirstDisplayedScrollingRowIndex = dgvSubMenu.SelectedRows(0).Index
                End If
                ' PageDown and PageUp cycle cboSearchType with wrap-around, which changes the
                ' column that ShowSubWindow filters on.
                If e.KeyCode = Keys.PageDown Then
                    If cboSearchType.SelectedIndex < cboSearchType.Items.Count - 1 Then
                        cboSearchType.SelectedIndex = cboSearchType.SelectedIndex + 1
                    Else
                        cboSearchType.SelectedIndex = 0
                    End If
                ElseIf e.KeyCode = Keys.PageUp Then
                    If cboSearchType.SelectedIndex > 0 Then
                        cboSearchType.SelectedIndex = cboSearchType.SelectedIndex - 1
                    Else
                        cboSearchType.SelectedIndex = cboSearchType.Items.Count - 1
                    End If

                End If
            End If

        Catch ex As Exception
            ' Index errors from the row moves are dropped without a message. Any other error is
            ' shown as a warning.
            If InStr(ex.Message, "Index") > 0 Then
                Exit Sub
            End If
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
    ''' <summary>
    ''' Enter on the batch grid loads the current stock row, and Up and Down move through it. Any
    ''' other key brings up a prompt.
    ''' </summary>
    Private Sub DGVBatch_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DGVBatch.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key stops the grid's own Enter handling from moving to the next row
            ' before the row is read.
            e.SuppressKeyPress = True
            Try
                Dim r As Integer = Convert.ToInt64(DGVBatch.CurrentCell.RowIndex)
                ' The grid's last row is never taken, because only rows below Rows.Count - 1 are
                ' loaded.
                If r < DGVBatch.Rows.Count - 1 Then
                    ' The item stock id is read from its column by name, as the list shows
                    ' every column of the stock view.
                    Dim ItemStockid As Integer = DGVBatch.Rows(r).Cells("ItemStockID").Value
                    If Me.FillItem("", 0, ItemStockid, "") Then
                        Me.batchDisplay.Visible = False
                        ' Only mode 0 goes straight on to btnFill_Click. The other modes stop
                        ' after the item is filled.
                        If mytrans.IntSmartSearchBehavourMode = 0 Then
                            btnFill_Click(sender, e)
                        Else

                        End If

                    End If

                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        Else
            If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then

            Else
                MessageBox.Show("Please press Enter or Up Down arrows to select", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Prepares the form for a new voucher or, when blnedit is set, loads voucher refID. It returns
    ''' True only when the form is ready: a new voucher, or an edit record that was found.
    ''' </summary>
    Public Function LoadWindow( _
    ByVal VchType As String, ByVal blnedit As Boolean, _
    Optional refID As Long = -1, _
        Optional AdnlRefNO As String = "", _
    Optional blnSupressUserPermission As Boolean = False _
        , Optional VchtypeID As Long = 1 _
        , Optional ParentVchTypeID As Long = 1, Optional ItemID As Integer = -1, Optional blnNoStartTrans As Boolean = False) As Boolean
        Try

            ' The voucher type is kept with all spaces removed.
            MVchType = Replace(VchType, " ", "")
            MVchTypeID = VchtypeID
            MParentVchTypeID = ParentVchTypeID
            mblnEditMode = blnedit
            mDataField = 0
            mblnNoStartTrans = blnNoStartTrans
            ' The result defaults to False, so a missing record or any exception reports failure
            ' to the caller.
            LoadWindow = False
            panelsearch.Visible = False
            Dim rs As New sqlControl
            If blnedit Then
                mblnEditMode = blnedit
                mytrans.BlnEditMode = True


                ' refID is a Long and is joined into the SQL text unquoted. Only the first
                ' matching row of the master table is read.
                rs.Open("SELECT    S.BlnHold,ISNULL(S.Cancelled, 0) AS Cancelled, S.AutoNum, S.InvId, S.Prefix, S.PriceListID, S.CCID, S.InvNo, S.InvDate, S.BillTime, S.SalesManID" _
                & ", S.RefNo, S.EffectiveDate, S.UserNarration,  ItemStockID,S.BatchUnique,S.BatchCode,S.MRP,S.Prate,S.Crate,S.Srate1,S.Srate2,S.Srate3,S.Srate4,S.Srate5,S.Expirydate,S.OldBatchUnique,S.OldBatchCode,S.OldMRP,S.OldPrate,S.OldCrate,S.OldSrate1,S.OldSrate2,S.OldSrate3,S.OldSrate4,S.OldSrate5,s.Expirydate,S.OldExpirydate,S.ItemID,S.Unit,S.ItemStockGroupId,S.BatchID ,i.itemcode,i.itemname,i.unitid,i.unit " _
                & " FROM   " & StrMastertableName & " AS S , tblitemmaster as i " _
                & " WHERE S.ItemID = i.itemid and S.InvId = " & refID & "  ")
                If Not rs.eof Then
                    LoadWindow = True
                    mblnCancelled = False
                    ' A cancelled voucher still loads; the user is only warned. The same applies
                    ' to a bill on hold.
                    If IsDBNull(rs("Cancelled")) = False Then
                        mblnCancelled = (rs("Cancelled"))

                        If mblnCancelled Then
                            MsgBox("This is a cancelled voucher.", MsgBoxStyle.Exclamation)
                        End If
                    End If

                    If Val(rs("BlnHold")) = 1 Then

                        MsgBox("This bill is on HOLD.", MsgBoxStyle.Exclamation)
                    End If
                    txtVchNo.Text = rs("AutoNum")
                    txtVchNo.Tag = rs("InvID")
                    txtvchnoPrefix.Text = rs("Prefix")
                    mblnCancelled = rs("Cancelled")
                    dtpVchDate.Value = CDate(rs("InvDate"))
                    dtpVchTime.Value = CDate(rs("BillTime"))


                    cmbCostCentre.SelectItem(Val(rs("CCID")))

                    cmbStaff.SelectItem(rs("SalesmanID").ToString)
                    txtRefNo.Text = rs("RefNo")
                    txtNarration.Text = rs("UserNarration")
                    txtSearch.Text = rs("Itemcode")
                    txtSearch.Tag = rs("ItemStockID")
                    txtItemName.Text = rs("ItemName")
                    txtBatchCode.Text = rs("BatchCode")
                    txtPrate.Text = rs("Prate")
                    txtCrate.Text = rs("cRate")
                    txtSRate1.Text = rs("Srate1")
                    txtSRate2.Text = rs("Srate2")
                    txtSRate3.Text = rs("Srate3")
                    txtSRate4.Text = rs("Srate4")
                    txtSRate5.Text = rs("Srate5")

                    ' The Old* fields show the batch as it was before shifting. The fields above
                    ' show the new batch values.
                    lblOldBarcode.Tag = rs("OldBatchUnique")
                    txtOldBarcode.Text = rs("OldBatchCode")
                    txtOldMRP.Text = rs("OldMRP")
                    txtOldPrate.Text = rs("OldPrate")
                    txtOldCrate.Text = rs("OldCrate")
                    txtOldSRate1.Text = rs("OldSrate1")
                    txtOldSRate2.Text = rs("OldSrate2")
                    txtOldSRate3.Text = rs("OldSrate3")
                    txtOldSRate4.Text = rs("OldSrate4")
                    txtOldSRate5.Text = rs("OldSrate5")
                    dtpOldExpiry.Value = (rs("OldExpirydate"))

                    dtpExpiryDate.Value = CDate(rs("Expirydate"))
                    txtItemName.Tag = rs("ItemID")
                    ' The unit list is rebuilt with only the saved unit, so the unit cannot be
                    ' changed while editing.
                    cmbUnit.Items.Clear()
                    cmbUnit.AddItem(rs("unit"), Val(rs("unitid")), "", -1)
                    cmbUnit.Tag = CInt(Val(rs("unitid")))
                    cmbUnit.Text = rs("unit")
                    cmbUnit.SelectItem(Val(rs("unitid")))
                    ' Hidden ids for the save step ride on Tags: txtOldBarcode.Tag holds the stock
                    ' group and txtBatchCode.Tag holds the batch id.
                    txtOldBarcode.Tag = rs("ItemStockGroupId")
                    txtBatchCode.Tag = rs("BatchID")

                Else
                    MsgBox("Specified SalesDetails Could not be Opened.", vbInformation)

                    Exit Function
                End If
                If txtVchNo.Enabled = True And txtVchNo.Visible = True Then txtVchNo.Focus()

            Else

                ' New mode always succeeds. It clears the controls and turns off the shared edit
                ' flag.
                LoadWindow = True
                clearControl()
                mytrans.BlnEditMode = False
            End If
            rs = Nothing

        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Information)
            LoadWindow = False

        End Try
    End Function
    ''' <summary>
    ''' Refresh resets the form only in new mode. In edit mode it shows a five-second notice and
    ''' keeps the loaded voucher.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        ' With Resume Next, a failing step is skipped and the steps after it still run, including
        ' ResumeLayout.
        On Error Resume Next
        If mblnEditMode = False Then
            SetWindow(mytrans.MVchTypeID)
            clearControl()
            Me.BindSubwindow()

        Else
            mdlMain.NotifyIcon("Refresh", "you are in edit mode or middle  of a transaction. please use Refresh in new mode only", 5000)
        End If
        Me.ResumeLayout()
    End Sub
    Private Sub frmtransaction_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Answering No cancels the close. Answering Yes disposes the form from inside its own
            ' closing event.
            If MsgBox("You Are About To Close The Window.Are You Sure?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                Dispose()
            Else
                e.Cancel = True
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)

        End Try
    End Sub
    ''' <summary>
    ''' Styles the form once its window handle exists. It also fixes the sub-window position
    ''' settings at 100,100 for every later use.
    ''' </summary>
    Private Sub frmtransaction_HandleCreated(sender As Object, e As EventArgs) Handles Me.HandleCreated
        On Error Resume Next
        Dim wstyle As New mdlMain.WindowStyles
        wstyle.changewindowColor(Me, panelExistingBatch)
        panelnewBatch.BackColor = panelExistingBatch.BackColor
        lblExistingBatchCode.Font = New Font(My.Settings.FontName, Convert.ToSingle(14), FontStyle.Bold)
        lblNewBatchCode.Font = New Font(My.Settings.FontName, Convert.ToSingle(14), FontStyle.Bold)
        dgvItemMaster.RowsDefaultCellStyle.BackColor = My.Settings.MyContrastColor
        dgvItemMaster.AlternatingRowsDefaultCellStyle.BackColor = My.Settings.MyContrastColor
        My.Settings.SubWindowleft = 100
        My.Settings.SubWindowTop = 100

    End Sub
    ''' <summary>
    ''' Returns True when the typed batch code already belongs to a different item, and names that
    ''' item's code in lblNewBatchHelp.
    ''' </summary>
    Private Function CheckBatchDuplicate() As Boolean
        Try
            ' getbatchunique runs first, so its MRP and expiry prompts appear before the stock
            ' lookup.
            Dim uniq As String = getbatchunique(txtBatchCode.Text, Val(txtMRP.Text), dtpExpiryDate.Value)
            Dim rs As New sqlControl
            rs.Open("Select * from tblItemstock,tblItemMaster where tblItemstock.itemID=tblItemMaster.itemID" _
                    & " and BatchCode='" & txtBatchCode.Text.Replace("'", "''") & "'")

            ' Rows of the item being edited (txtItemName.Tag) are skipped. The first row of any
            ' other item ends the search as a duplicate.
            Do While Not rs.eof
                If Val(rs("ItemID")) = Val(txtItemName.Tag) Then
                    ' no check
                Else
                    lblNewBatchHelp.Text = "Assigned for : " & rs("ItemCode")
                    Return True
                End If
                rs.MoveNext()
            Loop
            lblNewBatchHelp.Text = "Valid Batch Code. you can proceed"
            Return False
        Catch ex As Exception
            ' Any error here is shown and the code is reported as duplicated.
            MsgBox(ex.Message, MsgBoxStyle.Information)
            Return True
        End Try
    End Function
    ''' <summary>
    ''' Builds the unique batch key for the batch mode shown in lblbatchMode. On a missing MRP, a
    ''' past expiry or an error it returns "0", and for an unknown mode it returns an empty string.
    ''' </summary>
    Private Function getbatchunique(ByVal batchcode As String, ByVal MRP As Double, ByVal expiry As DateTime) As String
        Dim returnStr As String = ""
        Try

            Dim bms As String = lblbatchMode.Text
            Select Case bms
                ' The three single-barcode modes use the batch code alone, with apostrophes
                ' removed rather than doubled.
                Case "Normal Item Single Barcode"
                    returnStr = Replace(batchcode, "'", "")
                Case "Batch With Single MRP"
                    returnStr = Replace(batchcode, "'", "")
                Case "BoardRate Product Single Barcode"
                    returnStr = Replace(batchcode, "'", "")

                Case "Batch With Multi MRP"
                    If MRP = 0 Then
                        MessageBox.Show("Enter MRP", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return 0
                    Else

                        returnStr = batchcode.Replace("'", "''") & "@" & Format(MRP, "#0.000")
                    End If
                Case "Batch With Multi MRP & Expiry"
                    If MRP = 0 Then
                        MessageBox.Show("Enter MRP", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return 0
                    Else
                        ' An expiry earlier than the current moment is refused: the user is
                        ' notified, focus moves to the expiry picker, and "0" is returned.
                        If expiry < Date.Now Then
                            NotifyasBaloon("Expiry", "Enter a  valid Expiry")
                            If dtpExpiryDate.Enabled = True And dtpExpiryDate.Visible = True Then
                                dtpExpiryDate.Focus()
                            End If
                            expiry = DateAdd(DateInterval.Year, 1, Date.Now)
                            Return 0
                        Else

                            ' The expiry is appended as six digits in day, month, two-digit-year
                            ' order after a second "@".
                            returnStr = batchcode.Replace("'", "''") & "@" & Format(MRP, "#0.000") & "@" & Date.Parse(expiry).ToString("ddMMyy")
                        End If

                    End If
            End Select

            Return returnStr
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
            Return "0"
        End Try
    End Function

    Private Sub txtSearch_LostFocus(sender As Object, e As EventArgs) Handles txtSearch.LostFocus
        textboxlostfocus(txtSearch)

    End Sub
    ''' <summary>
    ''' Filters the pick list by SearchString and shows it with the first match highlighted. The
    ''' first column is hidden when the grid has more than two columns.
    ''' </summary>
    Private Sub ShowSubWindow(SearchString As String)
        If Me.dgvSubMenu.Columns.Count > 2 Then Me.dgvSubMenu.Columns(0).Visible = False
        Try

            If SearchString = "" Then
                ' An empty search applies a '%%' pattern to the ANYWHERE column and leaves the
                ' panel as it is.
                bsdata.Filter(String.Format("ANYWHERE  like  '%{0}%' ", ""))
            End If

            If SearchString <> "" Then

                Dim BarcodeCondition As String = ""
                Dim BalanceCondition As String = ""

                ' Search type 0 matches the text anywhere in the ANYWHERE column. Any other type
                ' matches the start of the column named by the combo's text. Example: "ab'c" under
                ' "ItemCode" gives "ItemCode  like  'ab''c%'".
                If cboSearchType.SelectedIndex = 0 Then
                    bsdata.Filter(String.Format("ANYWHERE  like  '%{0}%' ", SearchString.ToString.Replace("'", "''")))
                Else
                    bsdata.Filter(String.Format(cboSearchType.Text & "  like  '{0}%' ", SearchString.ToString.Replace("'", "''")))
                End If


                panelsearch.Visible = True
                panelsearch.BringToFront()
                dgvSubMenu.SelectionMode = DataGridViewSelectionMode.FullRowSelect

                ' When nothing matches, the filter goes back to the '%%' pattern, so the panel
                ' shows the full list instead of an empty one.
                If dgvSubMenu.SelectedRows.Count = 0 Then
                    If dgvSubMenu.Rows.Count > 0 Then
                        dgvSubMenu.Rows(0).Selected = True
                    Else
                        bsdata.Filter(String.Format("ANYWHERE  like  '%{0}%' ", ""))
                        panelsearch.Visible = True
                        panelsearch.BringToFront()
                    End If

                End If

                dgvSubMenu.Visible = True

                If Me.dgvSubMenu.Columns.Count > 2 Then Me.dgvSubMenu.Columns(0).Visible = False
            Else

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub


    Private Sub txtSearch_ReadOnlyChanged(sender As Object, e As EventArgs) Handles txtSearch.ReadOnlyChanged

    End Sub

#End Region


End Class
