' Back-end handlers for the inward transaction form: deleting an open voucher, laying out the
' search panel, re-applying tax rates when the tax mode changes, and small formatting helpers.
' Deletion first releases the source vouchers this one was converted from, then removes the master
' transaction, then its tblvoucher rows, logs the action and reloads the form. A tax mode change
' rereads each grid item's tax fields from vwstockqty, writes them into the DGVItem columns and
' ends with CALCTOTAL. The members share form state such as mytrans, DGVItem, the txtVchNo id held
' in its Tag, and the DCSApp.Gdecimal precision.
Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The checks run in order: disabled button, permission, open voucher, then user confirmation,
    ''' and each one can stop the delete before any SQL runs.
    ''' </summary>
    Public Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Try
            If btnDelete.Enabled = False Then
                MsgBox("Unable to delete", MsgBoxStyle.Critical)
                Exit Sub
            End If
            ' The permission key is the voucher type ID with "Key" appended, and the handler
            ' returns when the check gives False.
            If CheckUserPermission(UserActivity.Delete_Entry, MVchTypeID & "Key", False, "") = False Then Exit Sub
            Try

                rs = New sqlControl

                ' Only a voucher opened for editing can be deleted, and a new unsaved entry only
                ' gets a notification.
                If mytrans.BlnEditMode = True Then
                    If MsgBox("Are you sure you want to delete this Voucher", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        If mConvertionTYpe = "NOTES" Then
                            ' lblSelectedVChIDS is placed as it stands inside IN (...), so an
                            ' empty label is skipped rather than producing "in()".
                            If Len(lblSelectedVChIDS.Text) > 0 Then
                                ' Clears blnconverted on the source stock journal rows and records
                                ' this voucher's parent type, type, number and id against them.
                                ' Single quotes are doubled, so prefix "PR/" and number "12" give
                                ' ConvertedVchNo='PR/12'.
                                rs.Execute(" update tblstockjournal set blnconverted=0,ConvertedParentVchTypeID=" & mytrans.MParentVchTypeID & ",ConvertedVchTypeID=" & mytrans.MVchTypeID & ",ConvertedVchNo='" & Replace(txtvchnoPrefix.Text & txtVchNo.Text, "'", "''") & "',ConvertedVchID=" & Val(txtVchNo.Tag) & " where invid in(" & lblSelectedVChIDS.Text & ")")
                            End If

                        ElseIf mConvertionTYpe = "QUOTATION" Then
                            If Len(lblSelectedVChIDS.Text) > 0 Then
                                ' Same release as for notes, applied to the quotation rows in
                                ' tblSales.
                                rs.Execute(" update tblSales set blnconverted=0,ConvertedParentVchTypeID=" & mytrans.MParentVchTypeID & ",ConvertedVchTypeID=" & mytrans.MVchTypeID & ",ConvertedVchNo='" & Replace(txtvchnoPrefix.Text & txtVchNo.Text, "'", "''") & "',ConvertedVchID=" & Val(txtVchNo.Tag) & " where invid in(" & lblSelectedVChIDS.Text & ")")
                            End If

                        ElseIf mConvertionTYpe = "ORDER" Then
                            ' Orders are released through three stored procedures, each given the
                            ' voucher id from txtVchNo.Tag and the voucher type ID. Val turns a
                            ' non-numeric tag into 0.
                            rs.Execute("exec Sp_ResetOrderQty " & Val(txtVchNo.Tag.ToString) & " , " & mytrans.MVchTypeID)
                            rs.Execute("exec Sp_ResetOrderQtyDeliveryNote " & Val(txtVchNo.Tag.ToString) & " , " & mytrans.MVchTypeID)
                            rs.Execute("exec Sp_ResetOrderQtyPurchase " & Val(txtVchNo.Tag.ToString) & " , " & mytrans.MVchTypeID)
                        End If

                        ' The tblvoucher rows, user log, reload and notification happen only when
                        ' DeletemasterTrans returns True.
                        If DeletemasterTrans(mytrans.MVchType, Val(txtVchNo.Tag), mytrans.MVchTypeID, mytrans.MParentVchTypeID, -1, False) = True Then
                            rs.Execute("Delete from tblvoucher where refid=" & Val(txtVchNo.Tag) & " and vchtypeID=" & mytrans.MVchTypeID)
                            writeuserlog(UserActivity.Delete_Entry, "DELETED", txtVchNo.Text & "Deleted manually", mytrans.MVchTypeID, mytrans.MParentVchTypeID, txtVchNo.Text, Val(txtVchNo.Tag), mytrans.MVchType)
                            LoadWindow(mytrans.MVchType, False, 0, "", False, mytrans.MVchTypeID, mytrans.MParentVchTypeID, -1, False)
                            NotifyIcon("Voucher Delete", "Transaction Deleted ", 5000)
                        End If
                    End If
                Else
                    NotifyIcon("Voucher Delete", "Please open a voucher to delete", 5000)
                End If
            Catch ex As Exception
                ' Errors raised during the database work show with an exclamation icon, while
                ' errors from the guard checks reach the outer handler.
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub frmtransaction_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            ' Places the search panel 90 pixels below the first row of tlpmaintable. With a
            ' 100-pixel row and an 800-pixel form, Top is 190 and Height is 800*0.7-100+69 = 529.
            panelsearch.Top = Val(tlpmaintable.RowStyles(0).Height) + 90
            ' The width is the form width less ctax.
            panelsearch.Width = Me.Width - ctax
            panelsearch.Height = Me.Height * 0.7 - Val(tlpmaintable.RowStyles(0).Height) + 69
            panelsearch.Left = 10
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub dgvSubMenu_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSubMenu.CellDoubleClick
        Try
            Try
                ' Takes the first cell of the row holding the first selected cell as an item stock
                ' id. A null cell value throws at ToString and the empty Catch swallows it.
                Dim vID As Integer = Val(dgvSubMenu.Rows(dgvSubMenu.SelectedCells(0).RowIndex).Cells(0).Value.ToString)
                ' The batch's batchunique value is put into the search box as if the user had
                ' typed it.
                txtSearch.Text = GetTableValue("tblItemStock", "batchunique", "where itemstockid=" & vID)
                txtSearch.Focus()

                ' Focus must be set first so that the simulated Enter goes to txtSearch and runs
                ' its normal Enter handling.
                SendKeys.Send("{ENTER}")
            Catch ex As Exception

            End Try
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds a SQL CASE expression that maps an empty string to 0 and converts anything else to
    ''' decimal(20, Gdecimal). For "Qty" with Gdecimal 2 it yields " case Qty when '' then 0 else
    ''' convert(decimal(20,2), Qty) end". No return type is declared, so the result is an Object,
    ''' and it is Nothing if an exception occurs.
    ''' </summary>
    Public Function FormatSQL(ByVal StrField As String)
        Try

            Dim mDecimalPlaces As Integer = 0
            mDecimalPlaces = DCSApp.Gdecimal

            FormatSQL = " case " + StrField + " when '' then 0 else  convert(decimal(20," & mDecimalPlaces & "), " & StrField & ") end"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Function
    Function ReportParameter(ByVal Name As String, ByVal Value As String) As Microsoft.Reporting.WinForms.ReportParameter
        Try
            ' An empty name or value is replaced by a single space before the report parameter is
            ' built.
            If Value = "" Then
                Value = " "
            End If
            If Name = "" Then
                Name = " "
            End If
            ReportParameter = New Microsoft.Reporting.WinForms.ReportParameter(Name, Value)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Function

    Function FormatAmt(ByVal myValue As Double, ByVal MyFormat As String) As String
        Try
            ' MyFormat is ignored, and the precision comes from Gdecimal through the "f"
            ' fixed-point format. With Gdecimal 3, 12.5 becomes "12.500". On failure the raw value
            ' is returned as text.
            FormatAmt = Format(Val(myValue), "f" & DCSApp.Gdecimal.ToString & "")
        Catch ex As Exception
            FormatAmt = myValue
        End Try
    End Function


    Private Sub txtItemDiscAmount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItemDiscAmount.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Only enter-key behaviour mode 8 treats Enter here as "add the row": navigation
                ' is suppressed, btnFill_Click fills the item, and focus goes back to the search
                ' box.
                If mytrans.intEnterKeyBehavourMode = 8 Then
                    txtItemDiscAmount.SuppressNavigation = True
                    btnFill_Click(sender, e)
                    txtSearch.Focus()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub txtItemDiscAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemDiscAmount.TextChanged
        On Error Resume Next
        ' Recalculates only while the user is in this field, so text set by code does not trigger
        ' calcItemAmount. Any error is ignored because of On Error Resume Next.
        If Me.ActiveControl Is Nothing Then Exit Sub
        If Me.ActiveControl.Name <> txtItemDiscAmount.Name Then Exit Sub
        calcItemAmount()
    End Sub


    Private Sub DtpEffectiveDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpEffectiveDate.KeyDown
        ' Key handling for the date picker goes through the shared KeyDownCode routine.
        KeyDownCode(e)
    End Sub

    Private Sub DtpEffectiveDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtpEffectiveDate.ValueChanged

    End Sub

    Private Sub cmbTaxMode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbTaxMode.KeyDown

    End Sub

    Private Sub cmbTaxMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTaxMode.SelectedIndexChanged
        On Error Resume Next
        If Me.ActiveControl Is Nothing Then Exit Sub
        ' The same active-control guard keeps selections made by code from re-taxing the grid.
        If Me.ActiveControl.Name <> cmbTaxMode.Name Then Exit Sub


        ' Once the voucher has a net amount above zero, rows are not re-taxed. Only the item being
        ' entered is cleared and the user is notified, while the new combo selection stays.
        If Val(txtNetAmount.Text) > 0 Then
            txtSearch.Text = ""
            txtSearch.Tag = ""
            txtItemName.Text = ""
            txtItemName.Tag = ""
            NotifyIcon("Tax Change ", "You are in the middle of a transaction. Clearing the item and changing tax percentage ", 5000)
            Exit Sub
        End If
        Dim rs As New sqlControl
        Dim slabStr As String
        ' Each grid row with an item ID above zero is looked up in vwstockqty, and rows without an
        ' item are left as they are.
        For i = 0 To DGVItem.RowCount - 1
            If Val(DGVItem.Item(cItemID, i).Value) > 0 Then

                rs.Open("Select VAT,IGSTTaxPer,CessPEr,CompCessQty,NoofTaxClass,ItemID,slabtaxString,blnSlabSystem,FloodCessPer from vwstockqty where ItemID=" & Val(DGVItem.Item(cItemID, i).Value) & "")

                Do While rs.eof = False

                    ' The selected entry's ItemDataString picks the mode. 0 zeroes tax, cess,
                    ' compound cess and flood cess, 1 uses VAT alone, 2 uses IGST with cess, and
                    ' any other value zeroes only the tax percentage.
                    If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 0 Then
                        DGVItem.Item(ctaxPer, i).Value = 0
                        DGVItem.Item(cCCessPer, i).Value = 0
                        DGVItem.Item(cCCompCessQty, i).Value = 0
                        DGVItem.Item(ctaxPer, i).Value = 0
                        DGVItem.Item(cFloodCessPer, i).Value = 0
                    ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 1 Then
                        DGVItem.Item(ctaxPer, i).Value = FormatAmt(Val(rs.fields("VAT")), DCSApp.Gdecimal)
                        DGVItem.Item(cCCessPer, i).Value = 0
                        DGVItem.Item(cCCompCessQty, i).Value = 0
                        DGVItem.Item(cFloodCessPer, i).Value = 0
                    ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then
                        DGVItem.Item(ctaxPer, i).Value = FormatAmt(Val(rs.fields("IGSTTaxPer")), DCSApp.Gdecimal)
                        DGVItem.Item(cCCessPer, i).Value = FormatAmt(Val(rs.fields("CessPEr")), DCSApp.Gdecimal)
                        DGVItem.Item(cCCompCessQty, i).Value = FormatAmt(Val(rs.fields("CompCessQty")), DCSApp.Gdecimal)
                        ' Flood cess is written only when the box is checked, and otherwise the
                        ' row keeps its previous flood cess value.
                        If chkApplyFloodCess.CheckState = CheckState.Checked Then
                            DGVItem.Item(cFloodCessPer, i).Value = FormatAmt(Val(rs.fields("FloodCessPer")), DCSApp.Gdecimal)
                        End If
                        ' Items with more than one tax class take a date-dependent rate from
                        ' dbo.GetTaxPer. If that query returns no row, the view's IGSTTaxPer is
                        ' used instead.
                        If Val(rs.fields("NoofTaxClass")) > 1 Then

                            Dim rsTemp As New sqlControl
                            ' The voucher date is sent as "dd/MMM/yyy", so 5 March 2024 becomes
                            ' '05/Mar/2024'. The month abbreviation follows the current culture.
                            rsTemp.Open("Select itemID ,dbo.GetTaxPer(" & Val(rs.fields("ItemID")) & ",'" & Format(dtpVchDate.Value, "dd/MMM/yyy") & "') as IGSTTaxPer from tblitemmaster where ItemID=" & rs.fields("ItemID"))
                            If rsTemp.eof = False Then


                                DGVItem.Item(ctaxPer, i).Value = FormatAmt(Val(Val(rsTemp.fields("IGSTTaxPer"))), DCSApp.Gdecimal)
                            Else
                                DGVItem.Item(ctaxPer, i).Value = FormatAmt(Val(Val(rs.fields("IGSTTaxPer"))), DCSApp.Gdecimal)
                            End If
                        Else

                            DGVItem.Item(ctaxPer, i).Value = FormatAmt(Val(Val(rs.fields("IGSTTaxPer"))), DCSApp.Gdecimal)

                        End If

                        ' Under the slab system, the rate from getSlabbasedTaxRate for the row's
                        ' rate overrides the percentage set above.
                        If Val(rs.fields("blnSlabSystem")) > 0 Then
                            slabStr = rs.fields("slabtaxString")
                            If Val(rs.fields("NoofTaxClass")) > 1 Then

                                Dim rsTemp As New sqlControl
                                rsTemp.Open("Select itemID ,dbo.GetTaxPerSlab(" & Val(rs.fields("ItemID")) & ",'" & Format(dtpVchDate.Value, "dd/MMM/yyy") & "') as slabtaxString from tblitemmaster where ItemID=" & rs.fields("ItemID"))
                                If rsTemp.eof = False Then
                                    slabStr = rsTemp.fields("slabtaxString")
                                    ' If GetTaxPerSlab returns no row, the row keeps the
                                    ' percentage that was set before this block.
                                    DGVItem.Item(ctaxPer, i).Value = Val(getSlabbasedTaxRate(rsTemp.fields("slabtaxString"), Val(DGVItem.Item(cRate, i).Value)))
                                End If
                            Else
                                slabStr = rs.fields("slabtaxString")
                                DGVItem.Item(ctaxPer, i).Value = Val(getSlabbasedTaxRate(rs.fields("slabtaxString"), Val(DGVItem.Item(cRate, i).Value)))

                            End If

                        End If
                    Else
                        DGVItem.Item(ctaxPer, i).Value = 0

                    End If


                    ' When the view returns several rows for an item, each pass overwrites the
                    ' same grid cells, so the last row wins.
                    rs.MoveNext()
                Loop


            End If
        Next

        ' Totals are recalculated once, after every row has been updated.
        CALCTOTAL()


    End Sub

    Private Sub btngrid_Click(sender As Object, e As EventArgs) Handles btngrid.Click
        Try
            frmGrid.Show()
            ' The default frmGrid instance is shown and given DGVItem to display.
            frmGrid.showgrid(DGVItem)
            frmGrid.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnVersion_Click(sender As Object, e As EventArgs)
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Toggles the print settings panel and centres it on the form. A 1000-pixel form with
            ' a 400-pixel panel gives Left = 300.
            panelPrintSettings.Visible = Not panelPrintSettings.Visible
            panelPrintSettings.Left = (Me.Width - (panelPrintSettings.Width)) / 2
            panelPrintSettings.Top = (Me.Height - (panelPrintSettings.Height)) / 2
            panelPrintSettings.BringToFront()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            ' Resets the cursor here too, so a failure does not leave the wait cursor showing.
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub


    Private Sub TableLayoutPanelDCS1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TableLayoutPanelDCS1.MouseClick
        ' Clicking the layout panel hides the hold panel.
        panelHold.Visible = False
    End Sub
End Class
