' Manages part of the voucher type form: a centred color picker opened from five color labels,
' default column widths for DgvColWidth, which settings panels show for the chosen parent voucher
' type, copying settings from that parent, the virtual search column list in DGVConfig, and drag
' reordering of DGVConfig rows. btnInherit_Click drives the main path: it calls TabDisplay, which
' rebuilds the width grid and search settings and sets panel visibility, then reloads general
' settings and stored column widths for the parent id. The label handlers store a code in gblCount
' before opening the picker. The mouse and drag handlers share fromIndex, dragRect and dragIndex,
' in the order MouseDown, MouseMove, DragDrop.
Imports DGObjects
Imports WinToolTip

Partial Public Class frmVouchertype
    Inherits System.Windows.Forms.Form

    '--------------Animation

    Private Function ShowColorPicker(ByVal CurBackColor As String)
        ' Centres the picker inside tabVchTYpe. The "/" division gives a Double that is rounded
        ' when assigned to Left and Top; for example, a 800-wide tab and a 300-wide panel give
        ' Left = 250. Any exception is swallowed, so a failure leaves the panel as far as it got.
        Try
            panelColorPicker.Visible = True
            panelColorPicker.Left = (tabVchTYpe.Width - panelColorPicker.Width) / 2
            panelColorPicker.Top = (tabVchTYpe.Height - panelColorPicker.Height) / 2

            panelColorPicker.BackColor = My.Settings.MyContrastColor
            ' This test reads LblShowGridColor, not the label that was clicked. Whenever that
            ' label's text is empty, CmbColor is left untouched and the panel is only brought to
            ' the front.
            If LblShowGridColor.Text = "" Then GoTo L1

            ' An empty current color falls back to the name of the saved background color, so the
            ' combo always gets a name to show.
            If CurBackColor = "" Then CurBackColor = My.Settings.MyBGColor.Name

            ' Color.FromName does not raise on an unrecognised name; it returns a color with all
            ' ARGB parts zero, so the combo text can show a name the backdrop cannot render.
            CmbColor.BackColor = Color.FromName(CurBackColor)
            CmbColor.Text = CurBackColor
            CmbColor.Visible = True
            panelColorPicker.Visible = True
L1:
            panelColorPicker.BringToFront()
        Catch ex As Exception

        End Try
    End Function

    Private Sub lblselectedRowColor_Click(sender As Object, e As EventArgs) Handles lblselectedRowColor.Click
        Try
            ' Each color label stores its own code in gblCount before opening the shared picker: 1
            ' here, then 3, 5, 6 and 7 in the handlers below. The value tells which label seeded
            ' the picker.
            gblCount = 1
            ShowColorPicker(lblselectedRowColor.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub LblShowHeaderGrid_Click(sender As Object, e As EventArgs) Handles LblShowHeaderGrid.Click
        Try
            gblCount = 3
            ShowColorPicker(LblShowHeaderGrid.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub lblshowbackcolor_Click(sender As Object, e As EventArgs) Handles lblshowbackcolor.Click
        Try
            gblCount = 5
            ShowColorPicker(lblshowbackcolor.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub lblAlternateCellcolor_Click(sender As Object, e As EventArgs) Handles lblAlternateCellcolor.Click
        Try
            gblCount = 6
            ShowColorPicker(lblAlternateCellcolor.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub lblGridCellColor_Click(sender As Object, e As EventArgs) Handles lblGridCellColor.Click
        Try
            gblCount = 7
            ShowColorPicker(lblGridCellColor.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Refills DgvColWidth with name/width pairs for the given parent voucher type. A width of 0
    ''' lists a column with no width set. Every branch clears the rows first, so repeated calls
    ''' replace the list instead of appending to it.
    ''' </summary>
    Private  Sub setGridWidth(ByVal LngParentVchType As Long)
        Try

            Select Case LngParentVchType
                ' For these types the list depends on touch mode. Checked gives 34 rows, adding
                ' Actualrate and the SRate1 to SRate5 pairs and moving MRP near the end. Unchecked
                ' gives the same 23-row list used by the other item cases.
                Case 2, 5, 6, 1005
                    If chkTouchMode.Checked = True Then
                        DgvColWidth.Rows.Clear()
                        DgvColWidth.Rows.Add("ItemCode", 150)
                        DgvColWidth.Rows.Add("ItemName", 150)
                        DgvColWidth.Rows.Add("BarCode", 100)
                        DgvColWidth.Rows.Add("Expiry", 75)
                        DgvColWidth.Rows.Add("Unit", 0)
                        DgvColWidth.Rows.Add("SerialNo", 0)
                        DgvColWidth.Rows.Add("Qty", 75)
                        DgvColWidth.Rows.Add("Free", 75)
                        DgvColWidth.Rows.Add("Rate", 75)
                        DgvColWidth.Rows.Add("RateDiscount", 0)
                        DgvColWidth.Rows.Add("GrossAmt", 0)
                        DgvColWidth.Rows.Add("DiscPer", 0)
                        DgvColWidth.Rows.Add("DiscAmount", 0)
                        DgvColWidth.Rows.Add("BillDisc", 0)
                        DgvColWidth.Rows.Add("CRate", 75)
                        DgvColWidth.Rows.Add("Actualrate", 75)
                        DgvColWidth.Rows.Add("SRate1%", 100)
                        DgvColWidth.Rows.Add("SRate1", 100)
                        DgvColWidth.Rows.Add("SRate2%", 0)
                        DgvColWidth.Rows.Add("SRate2", 0)
                        DgvColWidth.Rows.Add("SRate3%", 0)
                        DgvColWidth.Rows.Add("SRate3", 0)
                        DgvColWidth.Rows.Add("SRate4%", 0)
                        DgvColWidth.Rows.Add("SRate4", 0)
                        DgvColWidth.Rows.Add("SRate5%", 0)
                        DgvColWidth.Rows.Add("SRate5", 0)
                        DgvColWidth.Rows.Add("MRP", 75)
                        DgvColWidth.Rows.Add("taxable", 0)
                        DgvColWidth.Rows.Add("taxPer", 0)
                        DgvColWidth.Rows.Add("tax", 0)
                        DgvColWidth.Rows.Add("IGST", 0)
                        DgvColWidth.Rows.Add("SGST", 0)
                        DgvColWidth.Rows.Add("CGST", 0)
                        DgvColWidth.Rows.Add("NetAmount", 75)

                    Else
                        DgvColWidth.Rows.Clear()
                        DgvColWidth.Rows.Add("ItemCode", 150)
                        DgvColWidth.Rows.Add("ItemName", 150)
                        DgvColWidth.Rows.Add("BarCode", 100)
                        DgvColWidth.Rows.Add("Expiry", 75)
                        DgvColWidth.Rows.Add("Unit", 0)
                        DgvColWidth.Rows.Add("SerialNo", 0)
                        DgvColWidth.Rows.Add("Qty", 75)
                        DgvColWidth.Rows.Add("Free", 75)
                        DgvColWidth.Rows.Add("Rate", 75)
                        DgvColWidth.Rows.Add("CRate", 75)
                        DgvColWidth.Rows.Add("MRP", 75)
                        DgvColWidth.Rows.Add("RateDiscount", 0)
                        DgvColWidth.Rows.Add("GrossAmt", 0)
                        DgvColWidth.Rows.Add("DiscPer", 0)
                        DgvColWidth.Rows.Add("DiscAmount", 0)
                        DgvColWidth.Rows.Add("BillDisc", 0)
                        DgvColWidth.Rows.Add("taxable", 0)
                        DgvColWidth.Rows.Add("taxPer", 0)
                        DgvColWidth.Rows.Add("tax", 0)
                        DgvColWidth.Rows.Add("IGST", 0)
                        DgvColWidth.Rows.Add("SGST", 0)
                        DgvColWidth.Rows.Add("CGST", 0)
                        DgvColWidth.Rows.Add("NetAmount", 75)
                    End If

                ' These types and Case Else build the same 23-row item list, identical to the
                ' non-touch list above.
                Case 1, 3, 4, 16, 18, 90
                    DgvColWidth.Rows.Clear()
                    DgvColWidth.Rows.Add("ItemCode", 150)
                    DgvColWidth.Rows.Add("ItemName", 150)
                    DgvColWidth.Rows.Add("BarCode", 100)
                    DgvColWidth.Rows.Add("Expiry", 75)
                    DgvColWidth.Rows.Add("Unit", 0)
                    DgvColWidth.Rows.Add("SerialNo", 0)
                    DgvColWidth.Rows.Add("Qty", 75)
                    DgvColWidth.Rows.Add("Free", 75)
                    DgvColWidth.Rows.Add("Rate", 75)
                    DgvColWidth.Rows.Add("CRate", 75)
                    DgvColWidth.Rows.Add("MRP", 75)
                    DgvColWidth.Rows.Add("RateDiscount", 0)
                    DgvColWidth.Rows.Add("GrossAmt", 0)
                    DgvColWidth.Rows.Add("DiscPer", 0)
                    DgvColWidth.Rows.Add("DiscAmount", 0)
                    DgvColWidth.Rows.Add("BillDisc", 0)
                    DgvColWidth.Rows.Add("taxable", 0)
                    DgvColWidth.Rows.Add("taxPer", 0)
                    DgvColWidth.Rows.Add("tax", 0)
                    DgvColWidth.Rows.Add("IGST", 0)
                    DgvColWidth.Rows.Add("SGST", 0)
                    DgvColWidth.Rows.Add("CGST", 0)
                    DgvColWidth.Rows.Add("NetAmount", 75)

                ' Ledger-based types get an 11-row ledger list in which every column has a nonzero
                ' width.
                Case 7, 8, 9, 10
                    DgvColWidth.Rows.Clear()
                    DgvColWidth.Rows.Add("LedgerCode", 150)
                    DgvColWidth.Rows.Add("LedgerName", 150)
                    DgvColWidth.Rows.Add("Qty", 100)
                    DgvColWidth.Rows.Add("Amount", 75)
                    DgvColWidth.Rows.Add("Taxable", 75)
                    DgvColWidth.Rows.Add("TaxPer", 75)
                    DgvColWidth.Rows.Add("Tax", 75)
                    DgvColWidth.Rows.Add("IGST", 75)
                    DgvColWidth.Rows.Add("SGST", 75)
                    DgvColWidth.Rows.Add("CGST", 75)
                    DgvColWidth.Rows.Add("NetAmount", 75)

                Case Else
                    DgvColWidth.Rows.Clear()
                    DgvColWidth.Rows.Add("ItemCode", 150)
                    DgvColWidth.Rows.Add("ItemName", 150)
                    DgvColWidth.Rows.Add("BarCode", 100)
                    DgvColWidth.Rows.Add("Expiry", 75)
                    DgvColWidth.Rows.Add("Unit", 0)
                    DgvColWidth.Rows.Add("SerialNo", 0)
                    DgvColWidth.Rows.Add("Qty", 75)
                    DgvColWidth.Rows.Add("Free", 75)
                    DgvColWidth.Rows.Add("Rate", 75)
                    DgvColWidth.Rows.Add("CRate", 75)
                    DgvColWidth.Rows.Add("MRP", 75)
                    DgvColWidth.Rows.Add("RateDiscount", 0)
                    DgvColWidth.Rows.Add("GrossAmt", 0)
                    DgvColWidth.Rows.Add("DiscPer", 0)
                    DgvColWidth.Rows.Add("DiscAmount", 0)
                    DgvColWidth.Rows.Add("BillDisc", 0)
                    DgvColWidth.Rows.Add("taxable", 0)
                    DgvColWidth.Rows.Add("taxPer", 0)
                    DgvColWidth.Rows.Add("tax", 0)
                    DgvColWidth.Rows.Add("IGST", 0)
                    DgvColWidth.Rows.Add("SGST", 0)
                    DgvColWidth.Rows.Add("CGST", 0)
                    DgvColWidth.Rows.Add("NetAmount", 75)
            End Select
            ' Fill mode stretches the columns of DgvColWidth itself to its width. It does not
            ' change the width values stored in the rows.
            DgvColWidth.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub cboParentVchType_GotFocus(sender As Object, e As EventArgs) Handles cboParentVchType.GotFocus
    End Sub
    Private Sub TabDisplay()

        On Error Resume Next

        ' This handler supersedes the one on the line above. L0 resumes at the statement after a
        ' failing one, so an error in any step below is skipped and the remaining steps still run.
        On Error GoTo L0
        setGridWidth(cboParentVchType.ItemData(cboParentVchType.SelectedIndex))

        FillDGVConfigANDcboDefaultCriteria(cboParentVchType.ItemData(cboParentVchType.SelectedIndex))
        FillVirtualSearchCombos(cboParentVchType.ItemData(cboParentVchType.SelectedIndex))
        ' Loads general settings for id 0. btnInherit_Click reloads them for the parent id right
        ' after this method returns.
        LoadGeneralSettings(0)

        ' All panels are made visible first, so a panel hidden for a previously chosen type
        ' reappears. The Select blocks below then hide only what the new type excludes.
        tlpDiscount.Visible = True
        tlpVirtuaSearch.Visible = True
        tlpGridColumnWidth.Visible = True
        tlpWindowFields.Visible = True
        tlpDefaultSettings.Visible = True

        txtPrefix.Visible = True
        lblPrefix.Visible = True

        Select Case cboParentVchType.ItemData(cboParentVchType.SelectedIndex)

            ' For these types the reindex panel is shown only while the form is in edit mode.
            ' Every other type always hides it.
            Case 1, 3, 5, 6, 7, 8, 9, 10, 14, 15, 17, 18, 1005
                If MblnEditMode = True Then
                    tlpReindex.Visible = True
                Else
                    tlpReindex.Visible = False
                End If

            Case Else
                tlpReindex.Visible = False
        End Select

        ' The cases set panel visibility per type. Type 40 hides the most, including the prefix
        ' box. chkTouchMode is disabled for the ledger types and re-enabled only in Case Else, so
        ' after a ledger type, switching to 102, 1005 or 40 leaves it disabled.
        Select Case cboParentVchType.ItemData(cboParentVchType.SelectedIndex)
            Case 102
                tlpAccountgroups.Visible = False
                tlpConnectedVouchers.Visible = False
                tlpDiscount.Visible = False
                tlpVirtuaSearch.Visible = False
                tlpGridColumnWidth.Visible = False
                tlpWindowFields.Visible = False
            Case 1005  'POS Purchase
                tlpAccountgroups.Visible = False
                tlpConnectedVouchers.Visible = False
                tlpDiscount.Visible = False
                ' Clears all four discount toggles for this type, together with hiding the
                ' discount panel.
                TGSBillWiseDiscount.Checked = False
                TgsItemWisePercentageDiscount.Checked = False
                TgsItemWiseAmountDiscount.Checked = False
                tgsRateDiscount.Checked = False

            Case 7, 8, 9, 10, 77, 88
                tlpAccountgroups.Visible = True
                tlpConnectedVouchers.Visible = False

                tlpDiscount.Visible = False
                chkTouchMode.Checked = False
                chkTouchMode.Enabled = False

            Case 40
                tlpAccountgroups.Visible = False
                tlpConnectedVouchers.Visible = False
                tlpDiscount.Visible = False
                tlpVirtuaSearch.Visible = False
                tlpGridColumnWidth.Visible = False
                tlpWindowFields.Visible = False
                tlpDefaultSettings.Visible = False
                txtPrefix.Visible = False
                lblPrefix.Visible = False
            Case Else
                tlpAccountgroups.Visible = False
                tlpConnectedVouchers.Visible = True
                tlpDiscount.Visible = True

                chkTouchMode.Enabled = True
        End Select
        Me.Visible = True
        ' Leaves before reaching the error label, so the Resume Next there runs only after an
        ' error.
        Exit Sub
L0:
        Resume Next
    End Sub
    Private Sub chkAdvanceSmart_Click(sender As Object, e As EventArgs) Handles chkAdvanceSmart.Click
        Try
            ' The smart SQL box can be edited only while the advanced option is checked.
            If chkAdvanceSmart.Checked = True Then
                txtSmartSql.Enabled = True
            Else
                txtSmartSql.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnInherit_Click(sender As Object, e As EventArgs) Handles btnInherit.Click
        Try

            ' Stops here when no parent voucher is selected, before the ItemData lookups below use
            ' SelectedIndex.
            If cboParentVchType.SelectedIndex < 0 Then
                MsgBox("Please select a voucher", MsgBoxStyle.Critical)
                Exit Sub
            End If
            TabDisplay()
            ' Runs after TabDisplay, so these parent settings replace the id-0 settings that
            ' TabDisplay loaded.
            LoadGeneralSettings(Val(cboParentVchType.ItemData(cboParentVchType.SelectedIndex)))

            '' Load Grid Configs
            Dim sqlCon As New sqlControl
            sqlCon.Open("Select * from tblVchtype where VchtypeID=" & Val(cboParentVchType.ItemData(cboParentVchType.SelectedIndex)))
            If Not sqlCon.eof Then

                ' The stored touch-screen flag is compared as a number with CheckState, where
                ' Unchecked is 0 and Checked is 1. Stored column widths are applied only when the
                ' parent and the current form use the same mode. Otherwise a notice shows for 5000
                ' ms.
                If Val(sqlCon("BlnTouchScreen")) = Val(chkTouchMode.CheckState) Then
                    loadgridwidths(sqlCon("Colwidthstr"))
                Else
                    mdlMain.NotifyIcon("unable to assign grid colum widths", "parent voucher and child voucher uses different modes of voucher (advanced vs normal)", 5000)
                End If

            End If

            ' This message shows even when no tblVchtype row matched the parent id.
            MsgBox("Settings refreshed", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills DGVConfig with the search columns for a voucher type, one row per column name with a
    ''' visibility flag. In each comma-separated list, an entry aliased "as ..._Hide" is hidden by
    ''' default. A non-empty SearchSQLSettings overrides those defaults.
    ''' </summary>
    Private Sub FillVirtuaSearchGridConfig(ByVal PVchtypeId As Integer, Optional ByVal SearchSQLSettings As String = "")
        Dim Settings As String
        Try
            Settings = ""
            Select Case PVchtypeId
                Case 1, 2, 3, 4, 5, 6, 14, 15, 16, 18, 88, 1005
                    Settings = "ItemCode,ItemName,BatchUnique,ItemCodeUniCode as ItemCodeUniCode_Hide ," _
& "ItemNameUniCode as ItemNameUniCode_Hide" _
& " ,PLUNo as PLUNo_Hide ,Unit,APRate as APRate_Hide,MRP,Srate1 as Srate1_Hide ," _
& "Srate2 as Srate2_Hide ,Srate3 as Srate3_Hide ,Srate4 as Srate4_Hide ,Srate5 as Srate5_Hide " _
& ",Rack,Notes as Notes_Hide ,Description as Description_Hide ,ExpiryDate as ExpiryDate_Hide " _
& ",Qty,Crate as Crate_Hide ,Prate as Prate_Hide ,Anywhere,"

                Case 7, 8, 9, 10
                    ' The padded spaces in these names are removed by Trim when the rows are
                    ' filled.
                    Settings = "LedgerCode      ,LedgerName      ,LedgerAliasNameUnicode      ,LedgerNameUnicode      ,AccountGroup      ,Address      ,Phone      ,Fax      ,CurrentBalance      ,MobileNo      ,EmailAddress            ,AnyWhere,"

                ' Case Else uses the same item column list as the first case.
                Case Else

                    Settings = "ItemCode,ItemName,BatchUnique,ItemCodeUniCode as ItemCodeUniCode_Hide ," _
                        & "ItemNameUniCode as ItemNameUniCode_Hide" _
                        & " ,PLUNo as PLUNo_Hide ,Unit,APRate as APRate_Hide,MRP,Srate1 as Srate1_Hide ," _
                        & "Srate2 as Srate2_Hide ,Srate3 as Srate3_Hide ,Srate4 as Srate4_Hide ,Srate5 as Srate5_Hide " _
                        & ",Rack,Notes as Notes_Hide ,Description as Description_Hide ,ExpiryDate as ExpiryDate_Hide " _
                        & ",Qty,Crate as Crate_Hide ,Prate as Prate_Hide ,Anywhere,"
            End Select


            If Settings <> "" Then
                ' Each list ends with a comma, so Split returns a trailing empty element. For
                ' example, "A,B," gives three elements with UBound 2, and the loop from 0 to
                ' ArrSize - 1 visits only A and B.
                Dim Strs() As String = Split(Settings, ",")
                Dim ArrSize As Long = UBound(Strs)

                DGVConfig.Rows.Clear()
                ' Rows are addressed by Intx, which matches the row just added only because no
                ' entry before the trailing one is blank.
                For Intx As Integer = 0 To ArrSize - 1
                    If Trim(Strs(Intx)) <> "" Then

                        DGVConfig.Rows.Add("")

                        If InStr(Strs(Intx), "Hide") > 0 Then
                            ' InStr is 1-based, so subtracting 1 gives the length up to the first
                            ' lowercase "as". For "ItemCodeUniCode as ItemCodeUniCode_Hide ", "as"
                            ' is found at 17, the first 16 characters are kept, and Trim yields
                            ' "ItemCodeUniCode". A column name containing "as" would be cut there.
                            DGVConfig.Rows.Item(Intx).Cells(0).Value = Trim(Strs(Intx).ToString.Substring(0, InStr(Strs(Intx).ToString, "as") - 1))
                        Else
                            DGVConfig.Rows.Item(Intx).Cells(0).Value = Trim(Strs(Intx).ToString)
                        End If
                        If InStr(Strs(Intx), "Hide") > 0 Then
                            DGVConfig.Rows.Item(Intx).Cells(1).Value = False
                        Else
                            DGVConfig.Rows.Item(Intx).Cells(1).Value = True
                        End If

                        If SearchSQLSettings <> "" Then
                            ' A column is hidden when "<name>_Hide" occurs anywhere in the saved
                            ' settings text, found by substring match. Every other column is
                            ' shown, whatever its default.
                            If InStr(SearchSQLSettings, DGVConfig.Rows.Item(Intx).Cells(0).Value & "_Hide") > 0 Then
                                DGVConfig.Rows.Item(Intx).Cells(1).Value = False
                            Else
                                DGVConfig.Rows.Item(Intx).Cells(1).Value = True
                            End If
                        End If

                    End If

                Next

            Else
                chkAdvanceSmart.Checked = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub DGVConfig_DragDrop(sender As Object, e As DragEventArgs) Handles DGVConfig.DragDrop
        ' Drop coordinates arrive in screen space and must be converted to the grid's client space
        ' before hit testing. A drop outside any row gives -1 and changes nothing.
        Dim p As Point = DGVConfig.PointToClient(New Point(e.X, e.Y))
        dragIndex = DGVConfig.HitTest(p.X, p.Y).RowIndex

        If dragIndex > -1 Then
            If e.Effect = DragDropEffects.Move Then
                Dim dragRow As DataGridViewRow = DirectCast(e.Data.GetData(GetType(DataGridViewRow)), DataGridViewRow)

                ' The source row is removed before the insert, so indexes past it shift up by one.
                ' For example, moving row 1 to row 4 places the dragged row at index 4, after the
                ' row that was originally at 4.
                DGVConfig.Rows.RemoveAt(fromIndex)
                DGVConfig.Rows.Insert(dragIndex, dragRow)
                DGVConfig.Rows(dragIndex).Selected = True

            End If
        Else
        End If
    End Sub

    Private Sub DGVConfig_DragOver(sender As Object, e As DragEventArgs) Handles DGVConfig.DragOver
        ' Always reports Move, which the drop handler requires before it reorders rows.
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub DGVConfig_MouseDown(sender As Object, e As MouseEventArgs) Handles DGVConfig.MouseDown
        ' Remembers the pressed row for the drop handler. The drag-start rectangle is the system
        ' drag size centred on the click; for a 4x4 size and a click at (100,50), it spans from
        ' (98,48). A click outside any row stores Rectangle.Empty, which blocks dragging.
        fromIndex = DGVConfig.HitTest(e.X, e.Y).RowIndex
        If fromIndex > -1 Then
            Dim dragSize As Size = SystemInformation.DragSize
            dragRect = New Rectangle(New Point(e.X - (dragSize.Width / 2), e.Y - (dragSize.Height / 2)), dragSize)
        Else
            dragRect = Rectangle.Empty
        End If


    End Sub

    Private Sub DGVConfig_MouseMove(sender As Object, e As MouseEventArgs) Handles DGVConfig.MouseMove
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            ' The drag starts only while the left button is held and the pointer has left the
            ' start rectangle, so small jitter while clicking does not begin a drag. The row
            ' itself is the drag data, read back by type on drop.
            If dragRect <> Rectangle.Empty AndAlso Not dragRect.Contains(e.X, e.Y) Then
                DGVConfig.DoDragDrop(DGVConfig.Rows(fromIndex), DragDropEffects.Move)
            End If
        End If
    End Sub


End Class
