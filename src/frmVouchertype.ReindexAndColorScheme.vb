' Lets the user pick named colours for ten parts of a grid colour scheme and apply them to
' DgvColWidth, switch between the tabs of the voucher-type settings form, build a column list from
' DGVConfig, and renumber the saved documents of one voucher type. Colour choices flow from
' CmbColor into preview labels, storing the colour name in each label's Text, and
' changeGRidColorScheme reads those names back with Color.FromName. gblCount must be set before
' CmbColor fires, because it chooses which label receives the colour. Renumbering reads rows of
' the table chosen by the parent voucher type, within the date range and in AutoNum order, and
' rewrites their numbers from a start value.
#Region "Imports"

Imports System.Data.DataTable
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WinForms

#End Region


Partial Public Class frmVouchertype
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The chosen item's text becomes a colour by name, and gblCount (1 to 10) picks which preview
    ''' label gets it. Both BackColor and Text are set, because changeGRidColorScheme rebuilds every
    ''' colour from the label Text. Any other gblCount updates no label, but the picker is still
    ''' hidden and the scheme reapplied.
    ''' </summary>
    Private Sub CmbColor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbColor.SelectedIndexChanged
        Try

            Dim Cmb As ComboBox = CType(sender, ComboBox)
            ' With no item selected, SelectedIndex is -1 and the Items indexer throws, so the
            ' whole handler ends in the Catch without touching any label.
            Cmb.BackColor = Color.FromName(Cmb.Items(Cmb.SelectedIndex))
            If gblCount = 1 Then
                lblselectedRowColor.BackColor = Cmb.BackColor
                lblselectedRowColor.Text = Cmb.Text
            End If
            If gblCount = 2 Then
                LblShowGridColor.BackColor = Cmb.BackColor
                LblShowGridColor.Text = Cmb.Text
            End If
            If gblCount = 3 Then
                LblShowHeaderGrid.BackColor = Cmb.BackColor
                LblShowHeaderGrid.Text = Cmb.Text

            End If
            If gblCount = 4 Then
                lblHeaderfontColor.BackColor = Cmb.BackColor
                lblHeaderfontColor.Text = Cmb.Text

            End If
            If gblCount = 5 Then
                lblshowbackcolor.BackColor = Cmb.BackColor
                lblshowbackcolor.Text = Cmb.Text
            End If
            If gblCount = 6 Then
                lblAlternateCellcolor.BackColor = Cmb.BackColor
                lblAlternateCellcolor.Text = Cmb.Text

            End If
            If gblCount = 7 Then

                lblGridCellColor.BackColor = Cmb.BackColor
                lblGridCellColor.Text = Cmb.Text
            End If
            If gblCount = 8 Then
                lblFontColor.BackColor = Cmb.BackColor
                lblFontColor.Text = Cmb.Text
            End If
            If gblCount = 9 Then
                lblWindowBackColor.BackColor = Cmb.BackColor
                lblWindowBackColor.Text = Cmb.Text
            End If
            If gblCount = 10 Then
                lblContrastBackColor.BackColor = Cmb.BackColor
                lblContrastBackColor.Text = Cmb.Text
            End If
            ' Hiding the picker and restyling right after each pick keeps the grid preview in step
            ' with the labels.
            Cmb.Visible = False
            panelColorPicker.Visible = False
            panelColorPicker.SendToBack()
            changeGRidColorScheme()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' For parent voucher types 1 and 2, a mode of payment typed as "COUNTER" is turned into "Cash"
    ''' when the combo validates. The text comparison is case-sensitive, so "counter" is kept as
    ''' typed.
    ''' </summary>
    Private Sub CboMOP_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CboMOP.Validating
        Try
            If Val(cboParentVchType.ItemData(cboParentVchType.SelectedIndex)) = 1 Or Val(cboParentVchType.ItemData(cboParentVchType.SelectedIndex)) = 2 Then
                If CboMOP.Text = "COUNTER" Then
                    CboMOP.Text = "Cash"
                End If

            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' When custom colours are enabled, every colour is taken from a preview label's Text, so a
    ''' label holding a name Color.FromName does not know gives that part an unknown colour.
    ''' Otherwise a fixed palette is applied. The fixed branch leaves DcsColurPanel, the grid
    ''' ForeColor and GridColor as they were.
    ''' </summary>
    Private Sub changeGRidColorScheme()

        If tgsEnableCustColor.Checked = True Then
            DcsColurPanel.BackColor = Color.FromName(lblWindowBackColor.Text)
            DgvColWidth.BackColor = Color.FromName(lblshowbackcolor.Text)
            DgvColWidth.ForeColor = Color.FromName(lblFontColor.Text)
            ' Header colours are set on each column's own header cell as well as on
            ' ColumnHeadersDefaultCellStyle below, since a cell's own style takes precedence over
            ' the default.
            For Each H In DgvColWidth.Columns
                H.HeaderCell.Style.BackColor = Color.FromName(LblShowHeaderGrid.Text)
                H.HeaderCell.Style.ForeColor = Color.FromName(lblHeaderfontColor.Text)
            Next
            DgvColWidth.DefaultCellStyle.SelectionBackColor = Color.FromName(lblselectedRowColor.Text)
            ' Selected cells reuse the normal font colour, so only the selection background
            ' changes.
            DgvColWidth.DefaultCellStyle.SelectionForeColor = Color.FromName(lblFontColor.Text)
            DgvColWidth.RowsDefaultCellStyle.BackColor = Color.FromName(LblShowGridColor.Text)
            DgvColWidth.AlternatingRowsDefaultCellStyle.BackColor = Color.FromName(lblAlternateCellcolor.Text)
            DgvColWidth.ColumnHeadersDefaultCellStyle.ForeColor = Color.FromName(lblHeaderfontColor.Text)
            DgvColWidth.ColumnHeadersDefaultCellStyle.BackColor = Color.FromName(LblShowHeaderGrid.Text)
            ' The empty area beyond the last row uses the same colour as the rows, so a short grid
            ' shows no visible edge.
            DgvColWidth.BackgroundColor = Color.FromName(LblShowGridColor.Text)
            DgvColWidth.GridColor = Color.FromName(lblGridCellColor.Text)
        Else

            For Each H In DgvColWidth.Columns
                H.HeaderCell.Style.BackColor = Color.FromArgb(38, 64, 81)

                H.HeaderCell.Style.ForeColor = Color.WhiteSmoke
            Next
            DgvColWidth.DefaultCellStyle.SelectionBackColor = Color.FromArgb(253, 111, 81)
            DgvColWidth.DefaultCellStyle.SelectionForeColor = Color.Black
            DgvColWidth.RowsDefaultCellStyle.BackColor = Color.FromArgb(162, 212, 180)
            DgvColWidth.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(237, 241, 208)
            DgvColWidth.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
            DgvColWidth.ColumnHeadersDefaultCellStyle.BackColor = Color.Black
            DgvColWidth.BackgroundColor = Color.FromArgb(162, 212, 180)
        End If
    End Sub

    ''' <summary>
    ''' TabDisplay runs only when cboParentVchType itself has focus, so a SelectedIndex set from
    ''' code while another control is active does not redraw the tabs.
    ''' </summary>
    Private Sub cboParentVchType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboParentVchType.SelectedIndexChanged

        On Error Resume Next
        If Me.ActiveControl.Name <> cboParentVchType.Name Then
            Exit Sub
        End If
        Call TabDisplay()

    End Sub

    ''' <summary>
    ''' Spaces are removed because the prefix is joined straight to the number when documents are
    ''' renumbered.
    ''' </summary>
    Private Sub txtPrefix_LostFocus(sender As Object, e As EventArgs) Handles txtPrefix.LostFocus
        txtPrefix.Text = txtPrefix.Text.Replace(" ", "")
    End Sub
    ''' <summary>
    ''' Builds a comma-separated select list from DGVConfig: cell 0 holds the column name and cell 1
    ''' whether it is shown. Hidden columns are aliased with a _Hide suffix, so rows (ItemCode,
    ''' True) and (Rate, False) give "ItemCode,Rate as Rate_Hide ,". A non-empty result always ends
    ''' with a comma, an empty grid gives "", and an exception makes the function return Nothing.
    ''' </summary>
    Private Function GetSearchSQLSettings() As String
        Try
            Dim RetStr As String = ""
            Dim RwCnt As Long

            For RwCnt = 0 To DGVConfig.Rows.Count - 1
                If DGVConfig.Rows(RwCnt).Cells(1).Value = True Then
                    RetStr = RetStr & DGVConfig.Rows(RwCnt).Cells(0).Value & ","
                Else
                    RetStr = RetStr & DGVConfig.Rows(RwCnt).Cells(0).Value & " as " & Trim(DGVConfig.Rows(RwCnt).Cells(0).Value) & "_Hide ,"
                End If
            Next

            Return RetStr
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Each of these buttons selects a fixed page of tabVchTYpe, so the indices must match the page
    ''' order. Index 9 is not used by any button here, and reindexing sits at 10.
    ''' </summary>
    Private Sub btngenSettings_Click(sender As Object, e As EventArgs) Handles btngenSettings.Click
        tabVchTYpe.SelectedIndex = 0
    End Sub

    Private Sub btnWindowSettings_Click(sender As Object, e As EventArgs) Handles btnWindowSettings.Click
        tabVchTYpe.SelectedIndex = 1
    End Sub

    Private Sub btnDefaultMasters_Click(sender As Object, e As EventArgs) Handles btnDefaultMasters.Click
        tabVchTYpe.SelectedIndex = 2
    End Sub

    Private Sub btnColumnWidth_Click(sender As Object, e As EventArgs) Handles btnColumnWidth.Click
        tabVchTYpe.SelectedIndex = 3
    End Sub

    Private Sub btnVirtuaSearch_Click(sender As Object, e As EventArgs) Handles btnVirtuaSearch.Click
        tabVchTYpe.SelectedIndex = 4
    End Sub

    Private Sub btnDiscount_Click(sender As Object, e As EventArgs) Handles btnDiscount.Click
        tabVchTYpe.SelectedIndex = 5
    End Sub

    Private Sub btnWindowFields_Click(sender As Object, e As EventArgs) Handles btnWindowFields.Click
        tabVchTYpe.SelectedIndex = 6
    End Sub

    Private Sub btnConnectedVouchers_Click(sender As Object, e As EventArgs) Handles btnConnectedVouchers.Click
        tabVchTYpe.SelectedIndex = 7
    End Sub

    Private Sub btnAccountgroups_Click(sender As Object, e As EventArgs) Handles btnAccountgroups.Click
        tabVchTYpe.SelectedIndex = 8
    End Sub
    ''' <summary>
    ''' Widths are reset using the selected parent voucher type's ItemData as the key.
    ''' </summary>
    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        If MsgBox("Do you want to Reset grid column width", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            setGridWidth(cboParentVchType.ItemData(cboParentVchType.SelectedIndex))
        End If
    End Sub
    Private Sub TgsBlnPricelist_CheckedChanged(sender As Object, e As EventArgs) Handles TgsBlnPricelist.CheckedChanged
        If TgsBlnPricelist.Checked = True Then
            NotifyIcon("Precedence", "Customer wise Pricelist will loose Significance when you lock it vouchertype wise", 5000)
        End If
    End Sub
    Private Sub btnReindex_Click(sender As Object, e As EventArgs) Handles btnReindex.Click
        tabVchTYpe.SelectedIndex = 10
    End Sub

    ''' <summary>
    ''' Renumbers every document of this voucher type dated within dtpfrom to dtpto, and only in
    ''' edit mode after the user confirms. Numbering starts at txtStartingInvNo, or 1 when that is
    ''' blank, zero or negative. Rows are taken in AutoNum order, so their relative order is kept:
    ''' prefix "S", start 5 and three invoices give S5, S6 and S7, with AutoNum and SortNumber 5, 6
    ''' and 7.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            MsgBox("For testing purpose only")

            If MblnEditMode = False Then
                NotifyIcon("Reindex", "Reindex possible on edit mode only", 5000)
                Exit Sub
            End If

            If MsgBox("Are you sure you want to reindex. once u reindexed numbers , you wont get those back. many other connections will also loose. ", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub

            ' Val reads only the leading number, so "12abc" starts at 12 and "abc" falls back to
            ' 1.
            Dim InvNo As Long = 1
            If Val(txtStartingInvNo.Text) > 0 Then
                InvNo = Val(txtStartingInvNo.Text)
            End If

            Dim ConInvoices As New sqlControl
            Dim ConUpdate As New sqlControl
            ' The parent voucher type picks the table to renumber. A type not listed in any Case
            ' changes nothing and shows no message.
            Select Case Val(cboParentVchType.ItemData(cboParentVchType.SelectedIndex))

                Case 1, 18, 3

                    ' Dates are sent as dd/MMM/yyyy text, and BETWEEN includes both end dates.
                    ConInvoices.Open("SELECT  [InvId]       ,[InvNo]      ,[AutoNum]      ,[Prefix]      ,[InvDate]        FROM [tblSales] where vchtypeID=" & Val(txtVchType.Tag) & " and InvDate between '" & Format(dtpfrom.Value, "dd/MMM/yyyy") & "' and '" & Format(dtpto.Value, "dd/MMM/yyyy") & "' Order by AutoNum")
                    Me.Cursor = Cursors.AppStarting
                    Do While Not ConInvoices.eof

                        ' Single quotes are doubled so the prefix stays inside the SQL string
                        ' literal. The same escaped, trimmed prefix is also stored in the prefix
                        ' column.
                        Dim invno1 As String = txtPrefix.Text.Replace("'", "''").Trim & InvNo

                        ConUpdate.Execute("update tblsales set invno='" & invno1 & "',SortNumber='" & InvNo & "',autonum='" & InvNo & "', prefix='" & txtPrefix.Text.Replace("'", "''").Trim & "' where INvID=" & ConInvoices("InvID"))
                        ' Rows in tblVoucher that refer to this InvID under the same voucher type
                        ' get the same new number, so they keep matching the renumbered sales row.
                        ConUpdate.Execute("update tblVoucher set vchno='" & invno1 & "' where refID=" & ConInvoices("InvID") & " and vchtypeID=" & Val(txtVchType.Tag))
                        ' Each row is logged with its old InvNo and its new number, under the
                        ' REINDEX tag.
                        writeuserlog(UserActivity.UpdateEntry, invno1, "reindexed" & ConInvoices("InvNo") & "--->" & invno1, Val(txtVchType.Tag), Val(cboParentVchType.ItemData(cboParentVchType.SelectedIndex)), invno1, Val(ConInvoices("InvID")), "REINDEX")
                        InvNo = InvNo + 1
                        ConInvoices.MoveNext()
                    Loop
                    Me.Cursor = Cursors.Default
                    MsgBox("Reindexed", MsgBoxStyle.Information)

                Case 5, 6, 17, 1005
                    ' For these types only tblStockJournal is renumbered, and no tblVoucher rows
                    ' are touched.
                    ConInvoices.Open("SELECT  [InvId]       ,[InvNo]      ,[AutoNum]      ,[Prefix]      ,[InvDate]        FROM [tblStockJournal] where vchtypeID=" & Val(txtVchType.Tag) & " and InvDate between '" & Format(dtpfrom.Value, "dd/MMM/yyyy") & "' and '" & Format(dtpto.Value, "dd/MMM/yyyy") & "' Order by AutoNum")
                    Me.Cursor = Cursors.AppStarting
                    Do While Not ConInvoices.eof

                        Dim invno1 As String = txtPrefix.Text.Replace("'", "''").Trim & InvNo

                        ConUpdate.Execute("update tblStockJournal set invno='" & invno1 & "',SortNumber='" & InvNo & "',autonum='" & InvNo & "', prefix='" & txtPrefix.Text.Replace("'", "''").Trim & "' where INvID=" & ConInvoices("InvID"))
                        writeuserlog(UserActivity.UpdateEntry, invno1, "reindexed" & ConInvoices("InvNo") & "--->" & invno1, Val(txtVchType.Tag), Val(cboParentVchType.ItemData(cboParentVchType.SelectedIndex)), invno1, Val(ConInvoices("InvID")), "REINDEX")
                        InvNo = InvNo + 1
                        ConInvoices.MoveNext()
                    Loop
                    Me.Cursor = Cursors.Default
                    MsgBox("Reindexed", MsgBoxStyle.Information)

                Case 14, 15
                    ' Order types renumber tblOrder alone, in the same way.
                    ConInvoices.Open("SELECT  [InvId]       ,[InvNo]      ,[AutoNum]      ,[Prefix]      ,[InvDate]        FROM [tblOrder] where vchtypeID=" & Val(txtVchType.Tag) & " and InvDate between '" & Format(dtpfrom.Value, "dd/MMM/yyyy") & "' and '" & Format(dtpto.Value, "dd/MMM/yyyy") & "' Order by AutoNum")
                    Me.Cursor = Cursors.AppStarting
                    Do While Not ConInvoices.eof

                        Dim invno1 As String = txtPrefix.Text.Replace("'", "''").Trim & InvNo

                        ConUpdate.Execute("update tblOrder set invno='" & invno1 & "',SortNumber='" & InvNo & "',autonum='" & InvNo & "', prefix='" & txtPrefix.Text.Replace("'", "''").Trim & "' where INvID=" & ConInvoices("InvID"))
                        writeuserlog(UserActivity.UpdateEntry, invno1, "reindexed" & ConInvoices("InvNo") & "--->" & invno1, Val(txtVchType.Tag), Val(cboParentVchType.ItemData(cboParentVchType.SelectedIndex)), invno1, Val(ConInvoices("InvID")), "REINDEX")
                        InvNo = InvNo + 1
                        ConInvoices.MoveNext()
                    Loop
                    Me.Cursor = Cursors.Default
                    MsgBox("Reindexed", MsgBoxStyle.Information)


                Case 7, 8, 9, 10

                    ' Account vouchers renumber tblAccVoucher and, like sales, copy the new number
                    ' onto matching tblVoucher rows.
                    ConInvoices.Open("SELECT  [InvId]       ,[InvNo]      ,[AutoNum]      ,[Prefix]      ,[InvDate]        FROM [tblAccVoucher] where vchtypeID=" & Val(txtVchType.Tag) & " and InvDate between '" & Format(dtpfrom.Value, "dd/MMM/yyyy") & "' and '" & Format(dtpto.Value, "dd/MMM/yyyy") & "' Order by AutoNum")
                    Me.Cursor = Cursors.AppStarting

                    Do While Not ConInvoices.eof

                        Dim invno1 As String = txtPrefix.Text.Replace("'", "''").Trim & InvNo

                        ConUpdate.Execute("update tblAccVoucher set invno='" & invno1 & "',SortNumber='" & InvNo & "',autonum='" & InvNo & "', prefix='" & txtPrefix.Text.Replace("'", "''").Trim & "' where INvID=" & ConInvoices("InvID"))
                        ConUpdate.Execute("update tblVoucher set vchno='" & invno1 & "' where refID=" & ConInvoices("InvID") & " and vchtypeID=" & Val(txtVchType.Tag))
                        writeuserlog(UserActivity.UpdateEntry, invno1, "reindexed" & ConInvoices("InvNo") & "--->" & invno1, Val(txtVchType.Tag), Val(cboParentVchType.ItemData(cboParentVchType.SelectedIndex)), invno1, Val(ConInvoices("InvID")), "REINDEX")
                        InvNo = InvNo + 1
                        ConInvoices.MoveNext()
                    Loop
                    Me.Cursor = Cursors.Default
                    MsgBox("Reindexed", MsgBoxStyle.Information)
            End Select


        Catch ex As Exception
        End Try
    End Sub
End Class
