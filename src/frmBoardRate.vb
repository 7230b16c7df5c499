''' <summary>
''' Board rate (parent voucher type 40): the day's selling rates of the board-rate items (batch mode
''' "BoardRate Product ...") for a cost centre. Each save is a voucher in tblBoardRateMaster with one
''' tblBoardRateDetail row per batch; the billing windows price these items from the latest one.
''' </summary>
Public Class frmBoardRate
    Private MVchTypeID As Long
    Private MParentVchTypeID As Long
    Private MblnEditMode As Boolean
    Private mLoading As Boolean

    ''' <summary>
    ''' Opens the saved voucher refID when blnedit is True; otherwise starts a new one listing every
    ''' board-rate batch with its current rates.
    ''' </summary>
    Public Function LoadWindow(ByVal blnedit As Boolean, Optional ByVal refID As Long = 0, Optional ByVal VchTypeID As Long = 0, Optional ByVal ParentVchTypeID As Long = 0) As Boolean
        ' mLoading stays True for the whole load, so the SelectedIndexChanged events raised while
        ' the cost centre list is refilled and selected don't start a second rate load; Finally
        ' clears it even on the early Return False.
        mLoading = True
        Try
            MVchTypeID = VchTypeID
            MParentVchTypeID = ParentVchTypeID
            MblnEditMode = blnedit
            loadcontrol(cboCostCentre, "select CCID,CCName from tblCostCentre order by CCName", False, False, False, False)
            dgvItems.Rows.Clear()
            Dim rs As New sqlControl
            If blnedit Then
                rs.AddParam("@InvID", refID)
                rs.Open("select * from tblBoardRateMaster where InvId=@InvID")
                If rs.eof Then
                    MsgBox("Board rate voucher not found", MsgBoxStyle.Exclamation)
                    Return False
                End If
                txtVchNo.Tag = refID
                txtVchNo.Text = rs("InvNo") & ""
                If IsDate(rs("InvDate") & "") Then dtpVchDate.Value = CDate(rs("InvDate"))
                ' Only the time of day is kept from invtime (saved on a 1900-01-01 base) and is
                ' put on today's date for the picker.
                If IsDate(rs("invtime") & "") Then dtpVchTime.Value = Today.Add(CDate(rs("invtime")).TimeOfDay)
                cboCostCentre.SelectItem(CLng(Val(rs("CCID") & "")))
                txtMachineModel.Text = rs("MachineModel") & ""
                rs.AddParam("@InvID", refID)
                rs.Open("select d.itemid, m.ItemCode, m.ItemName, d.BatchUnique, d.MRP, d.Srate1, d.Srate2, d.Srate3, d.Srate4, d.Srate5 from tblBoardRateDetail d inner join tblItemMaster m on m.ItemID=d.itemid where d.invid=@InvID order by m.ItemName, d.BatchUnique")
                FillGrid(rs)
            Else
                txtVchNo.Tag = 0
                ' A new voucher takes its number from GetMaxID on AutoNum, limited to vouchers of
                ' this voucher type.
                txtVchNo.Text = GetMaxID("tblBoardRateMaster", "AutoNum", "VchTypeID=" & Val(VchTypeID))
                ' When the application date is unset (Date.MinValue), today's date is used
                ' instead.
                dtpVchDate.Value = If(DCSApp.AppDate = Date.MinValue, Today, DCSApp.AppDate)
                dtpVchTime.Value = Now
                ' The billing windows read the board rates of cost centre 1, so it is the default.
                cboCostCentre.SelectItem(1)
                ' If cost centre 1 isn't in the list, the first cost centre is selected instead.
                If cboCostCentre.SelectedIndex < 0 And cboCostCentre.Items.Count > 0 Then cboCostCentre.SelectedIndex = 0
                txtMachineModel.Text = ""
                ' This runs while mLoading is still True, so the rates are read once for the cost
                ' centre chosen above.
                LoadCurrentRates()
            End If
            ' For example, 12 rows give "12 batch(es)"; an empty grid also explains why nothing
            ' was listed.
            lblStatus.Text = dgvItems.Rows.Count & " batch(es)" & If(dgvItems.Rows.Count = 0, ": no item has a BoardRate batch mode", "")
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Finally
            mLoading = False
        End Try
    End Function

    Private Sub FillGrid(ByVal rs As sqlControl)
        dgvItems.Rows.Clear()
        Do While Not rs.eof
            ' Column 0 of both calling queries is the item ID. & "" with Val turns null rates into
            ' 0, so the grid never holds DBNull.
            dgvItems.Rows.Add(rs(0), rs("ItemCode") & "", rs("ItemName") & "", rs("BatchUnique") & "", Val(rs("MRP") & ""), Val(rs("Srate1") & ""),
                              Val(rs("Srate2") & ""), Val(rs("Srate3") & ""), Val(rs("Srate4") & ""), Val(rs("Srate5") & ""))
            rs.MoveNext()
        Loop
    End Sub

    ''' <summary>
    ''' 0 means no cost centre is chosen, and btnSave_Click rejects it; otherwise the CCID comes
    ''' from the item data of the selected entry.
    ''' </summary>
    Private Function SelectedCCID() As Long
        If cboCostCentre.SelectedIndex < 0 Then Return 0
        Return cboCostCentre.ItemData(cboCostCentre.SelectedIndex)
    End Function

    ''' <summary>Every board-rate batch, with the rates of its latest board rate for the cost centre, else its own.</summary>
    Private Sub LoadCurrentRates()
        Dim rs As New sqlControl
        ' The LIKE pattern matches any batch mode that starts with "BoardRate Product". Stock rows
        ' with a null ActiveStatus count as active.
        rs.AddParam("@BatchMode", "BoardRate Product%")
        rs.Open("select m.ItemID, m.ItemCode, m.ItemName, s.BatchUnique, s.MRP, s.Srate1, s.Srate2, s.Srate3, s.Srate4, s.Srate5 from tblItemMaster m inner join tblItemStock s on s.ItemID=m.ItemID " &
                "where m.ActiveStatus=1 and m.BatchMode like @BatchMode and isnull(s.ActiveStatus,1)=1 order by m.ItemName, s.BatchUnique")
        FillGrid(rs)
        rs.AddParam("@CCID", SelectedCCID())
        ' Rows come oldest first (by date, then InvId), so each later voucher overwrites the
        ' dictionary entry for its batch and the last one stays. For example, batch B1 at MRP 40
        ' on 1 Mar and 42 on 3 Mar ends up at 42. Batch keys match without regard to case.
        rs.Open("select d.BatchUnique, d.MRP, d.Srate1, d.Srate2, d.Srate3, d.Srate4, d.Srate5 from tblBoardRateDetail d inner join tblBoardRateMaster b on b.InvId=d.invid where b.CCID=@CCID order by b.InvDate, b.InvId")
        Dim latest As New Dictionary(Of String, DataRow)(StringComparer.OrdinalIgnoreCase)
        For Each r As DataRow In rs.sqlDT.Rows
            latest(r("BatchUnique") & "") = r
        Next
        For Each row As DataGridViewRow In dgvItems.Rows
            Dim r As DataRow = Nothing
            If latest.TryGetValue(row.Cells(colBatch.Index).Value & "", r) Then
                For Each col As DataGridViewColumn In {colMRP, colSrate1, colSrate2, colSrate3, colSrate4, colSrate5}
                    ' Each rate column's DataPropertyName must equal the detail table's column
                    ' name, both here and for the parameter names in btnSave_Click. Batches with
                    ' no board rate keep their stock rates.
                    row.Cells(col.Index).Value = Val(r(col.DataPropertyName) & "")
                Next
            End If
        Next
    End Sub

    Private Sub cboCostCentre_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCostCentre.SelectedIndexChanged
        ' In edit mode a cost centre change keeps the saved rates instead of reloading current
        ' ones.
        If Not mLoading And Not MblnEditMode Then LoadCurrentRates()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If Not CheckUserPermission(If(MblnEditMode, UserActivity.UpdateEntry, UserActivity.new_Entry), MVchTypeID & "Key", False, "") Then Exit Sub
        ' EndEdit commits the cell being typed in, so its value is included in the save.
        dgvItems.EndEdit()
        If dgvItems.Rows.Count = 0 Then
            MsgBox("There are no board rate items to save", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If SelectedCCID() = 0 Then
            MsgBox("Select the cost centre", MsgBoxStyle.Exclamation)
            cboCostCentre.Focus()
            Exit Sub
        End If
        ' Editing reuses the voucher ID kept in txtVchNo.Tag; a new voucher gets the next InvId
        ' from GetMaxID.
        Dim invID As Long = If(MblnEditMode, CLng(Val(txtVchNo.Tag & "")), GetMaxID("tblBoardRateMaster", "InvId"))
        Dim cn As New sqlControl
        cn.BeginTrans = True
        cn.AddParam("@InvID", invID)
        ' AutoNum holds the numeric value of the voucher number text, while InvNo keeps the text
        ' as typed.
        cn.AddParam("@AutoNum", Val(txtVchNo.Text))
        cn.AddParam("@CCID", SelectedCCID())
        cn.AddParam("@InvDate", dtpVchDate.Value.Date)
        cn.AddParam("@InvNo", txtVchNo.Text)
        ' Only the time of day is stored, on a fixed 1900-01-01 date.
        cn.AddParam("@InvTime", New Date(1900, 1, 1).Add(dtpVchTime.Value.TimeOfDay))
        cn.AddParam("@MachineModel", txtMachineModel.Text)
        cn.AddParam("@UserID", DCSApp.strUserID)
        cn.AddParam("@VchTypeID", MVchTypeID)
        If MblnEditMode Then
            cn.Execute("update tblBoardRateMaster set AutoNum=@AutoNum, CCID=@CCID, InvDate=@InvDate, InvNo=@InvNo, invtime=@InvTime, MachineModel=@MachineModel, UserID=@UserID, VchTypeID=@VchTypeID where InvId=@InvID")
        Else
            cn.Execute("insert into tblBoardRateMaster (InvId, AutoNum, CCID, InvDate, InvNo, invtime, MachineModel, UserID, VchTypeID) values (@InvID, @AutoNum, @CCID, @InvDate, @InvNo, @InvTime, @MachineModel, @UserID, @VchTypeID)")
        End If
        ' A positive RecordCount after each Execute is taken as success; once it is not, no
        ' further statements run.
        Dim ok As Boolean = cn.RecordCount > 0
        If ok Then
            cn.AddParam("@InvID", invID)
            ' The detail rows are replaced as a whole: the old ones are deleted and every grid row
            ' is inserted again, inside the same transaction.
            cn.Execute("delete from tblBoardRateDetail where invid=@InvID")
        End If
        For Each row As DataGridViewRow In dgvItems.Rows
            ' A failed insert stops the loop, and the rollback below undoes the master row and any
            ' details written so far.
            If Not ok Then Exit For
            cn.AddParam("@InvID", invID)
            cn.AddParam("@ItemID", Val(row.Cells(colItemID.Index).Value & ""))
            cn.AddParam("@BatchUnique", row.Cells(colBatch.Index).Value & "")
            For Each col As DataGridViewColumn In {colMRP, colSrate1, colSrate2, colSrate3, colSrate4, colSrate5}
                cn.AddParam("@" & col.DataPropertyName, Val(row.Cells(col.Index).Value & ""))
            Next
            cn.Execute("insert into tblBoardRateDetail (invid, itemid, BatchUnique, MRP, Srate1, Srate2, Srate3, Srate4, Srate5) values (@InvID, @ItemID, @BatchUnique, @MRP, @Srate1, @Srate2, @Srate3, @Srate4, @Srate5)")
            ok = cn.RecordCount > 0
        Next
        If Not ok Then
            cn.RollbackTrans = True
            ' The error text from cn.Exception is appended to the message.
            MsgBox("Unable to save the board rate. " & cn.Exception, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        cn.CommitTrans = True
        writeuserlog(If(MblnEditMode, UserActivity.UpdateEntry, UserActivity.new_Entry), "BoardRate", "Board rate " & txtVchNo.Text & " saved", MVchTypeID, MParentVchTypeID, txtVchNo.Text, invID, "Board Rate")
        NotifyIcon("Board Rate", "Board rate " & txtVchNo.Text & " saved.", 5000)
        ' After saving, the window starts a new voucher. The rates shown now include the voucher
        ' just saved as the latest for its cost centre.
        LoadWindow(False, 0, MVchTypeID, MParentVchTypeID)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmBoardRate_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F5 Then
            btnSave_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            btnClose_Click(sender, e)
        End If
    End Sub

    Private Sub frmBoardRate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The window styling spreads the grid's columns evenly; the designed widths are put back.
        Dim widths() As Integer = dgvItems.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Width).ToArray()
        Dim ws As New WindowStyles
        ws.changewindowColor(Me)
        For i As Integer = 0 To widths.Length - 1
            dgvItems.Columns(i).Width = widths(i)
        Next
    End Sub
End Class
