Partial Public Class frmVouchertype
    Inherits System.Windows.Forms.Form

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ShowSearch(Me, "", "VOUCHERTYPE", 0, "", "", Date.MinValue, Date.MinValue)
    End Sub

    Private Sub btnSecondScreen_Click(sender As Object, e As EventArgs) Handles btnSecondScreen.Click
        tabVchTYpe.SelectedIndex = 11
    End Sub

    ''' <summary>
    ''' The device buttons open the device settings of this voucher type on the matching tab
    ''' (frmDeviceIntegration.loadwindow: WMB weighing scale barcode, WM weighing machine, P pole).
    ''' </summary>
    Private Sub ShowDeviceIntegration(ByVal StrType As String)
        Dim frmDevice As New frmDeviceIntegration
        frmDevice.MdiParent = frmMDIParent
        Call DockChildForm(frmDevice, "")
        frmDevice.Show()
        frmDevice.loadwindow(Val(txtVchType.Tag), StrType)
        frmDevice.Focus()
    End Sub

    Private Sub btnTErminalDevice_Click(sender As Object, e As EventArgs) Handles btnTErminalDevice.Click
        ShowDeviceIntegration("WMB")
    End Sub

    Private Sub btnWeighingMachine_Click(sender As Object, e As EventArgs) Handles btnWeighingMachine.Click
        ShowDeviceIntegration("WM")
    End Sub

    Private Sub btnPOleDisplay_Click(sender As Object, e As EventArgs) Handles btnPOleDisplay.Click
        ShowDeviceIntegration("P")
    End Sub

    ''' <summary>
    ''' Touch-only settings and the MMRP sort order are shown only while touch mode is ticked.
    ''' </summary>
    Private Sub chkTouchMode_CheckedChanged(sender As Object, e As EventArgs) Handles chkTouchMode.CheckedChanged
        lblTouchSettings.Visible = chkTouchMode.Checked
        chkLstTochSettings.Visible = chkTouchMode.Checked
        lblMMRPSubwindow.Visible = chkTouchMode.Checked
        cmbMMRPSortOrder.Visible = chkTouchMode.Checked
    End Sub

    ''' <summary>
    ''' Previews the custom or the fixed grid colours; a label text that is no colour name is passed over.
    ''' </summary>
    Private Sub tgsEnableCustColor_CheckedChanged(sender As Object, e As EventArgs) Handles tgsEnableCustColor.CheckedChanged
        Try
            changeGRidColorScheme()
        Catch ex As Exception
        End Try
    End Sub

    ' Colour slots 4, 8, 9 and 10 of CmbColor_SelectedIndexChanged.
    Private Sub lblHeaderfontColor_Click(sender As Object, e As EventArgs) Handles lblHeaderfontColor.Click
        Try
            gblCount = 4
            ShowColorPicker(lblHeaderfontColor.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub lblFontColor_Click(sender As Object, e As EventArgs) Handles lblFontColor.Click
        Try
            gblCount = 8
            ShowColorPicker(lblFontColor.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub lblWindowBackColor_Click(sender As Object, e As EventArgs) Handles lblWindowBackColor.Click
        Try
            gblCount = 9
            ShowColorPicker(lblWindowBackColor.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub lblContrastBackColor_Click(sender As Object, e As EventArgs) Handles lblContrastBackColor.Click
        Try
            gblCount = 10
            ShowColorPicker(lblContrastBackColor.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        ToolTip1.SetToolTip(btnSave, "Click here to save this voucher type.F5 is the keyboard shortcut")
    End Sub

    Private Sub BtnClose_MouseHover(sender As Object, e As EventArgs) Handles BtnClose.MouseHover
        ToolTip1.SetToolTip(BtnClose, "Click here to close the window")
    End Sub

    Private Sub btnSearch_MouseHover(sender As Object, e As EventArgs) Handles btnSearch.MouseHover
        ToolTip1.SetToolTip(btnSearch, "Click here to open search window of available voucher types")
    End Sub

    Private Sub btnReset_MouseHover(sender As Object, e As EventArgs) Handles btnReset.MouseHover
        ToolTip1.SetToolTip(btnReset, "Click here to reset the grid column widths")
    End Sub

    Private Sub btnTErminalDevice_MouseHover(sender As Object, e As EventArgs) Handles btnTErminalDevice.MouseHover
        ToolTip1.SetToolTip(btnTErminalDevice, "Click here to set the weighing machine barcode of this voucher type")
    End Sub

    Private Sub btnWeighingMachine_MouseHover(sender As Object, e As EventArgs) Handles btnWeighingMachine.MouseHover
        ToolTip1.SetToolTip(btnWeighingMachine, "Click here to set the weighing machine of this voucher type")
    End Sub

    Private Sub btnPOleDisplay_MouseHover(sender As Object, e As EventArgs) Handles btnPOleDisplay.MouseHover
        ToolTip1.SetToolTip(btnPOleDisplay, "Click here to set the pole display of this voucher type")
    End Sub

    ''' <summary>The discount source is chosen only while item-wise percentage discount is on, as Loadwindow shows it.</summary>
    Private Sub TgsItemWisePercentageDiscount_CheckedChanged(sender As Object, e As EventArgs) Handles TgsItemWisePercentageDiscount.CheckedChanged
        LblItemDiscountFrom.Visible = TgsItemWisePercentageDiscount.Checked
        cmbItemDiscountFrom.Visible = TgsItemWisePercentageDiscount.Checked
    End Sub

    ''' <summary>The bill discount source is chosen only while bill-wise discount is on, as the item discount source follows item-wise percentage discount.</summary>
    Private Sub TGSBillWiseDiscount_CheckedChanged(sender As Object, e As EventArgs) Handles TGSBillWiseDiscount.CheckedChanged
        LabelDCS2.Visible = TGSBillWiseDiscount.Checked
        cboBillDiscAutoFill.Visible = TGSBillWiseDiscount.Checked
    End Sub

    ' The amount discount has no further choice on this page; the toggle is read at save.
    Private Sub TgsItemWiseAmountDiscount_CheckedChanged(sender As Object, e As EventArgs) Handles TgsItemWiseAmountDiscount.CheckedChanged
    End Sub

    ''' <summary>The block rounds to Normal, Upward or Downward only (RoundOffAmount); None and Manual take none.</summary>
    Private Sub cboRoundoff_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboRoundoff.SelectedIndexChanged
        txtRoundOffBlock.Enabled = cboRoundoff.SelectedIndex > 0 And cboRoundoff.SelectedIndex < 4
    End Sub

    ''' <summary>The custom colour swatches are shown only while custom colours are enabled.</summary>
    Private Sub tgsEnableCustColor_Click(sender As Object, e As EventArgs) Handles tgsEnableCustColor.Click
        PanelColorSetting.Visible = tgsEnableCustColor.Checked
    End Sub

    ''' <summary>Resets the voucher numbers of the range to the starting number, as Start Reindex does.</summary>
    Private Sub btnresetVchNo_Click(sender As Object, e As EventArgs) Handles btnresetVchNo.Click
        Button1_Click(sender, e)
    End Sub

    ' A ticked box is committed at once, so the value saved is the one shown.
    Private Sub DGVConfig_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVConfig.CellContentClick
        DGVConfig.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub DvgGeneralSetting_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DvgGeneralSetting.CellContentClick
        DvgGeneralSetting.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    ''' <summary>Shows only the general settings whose description holds the typed text.</summary>
    Private Sub txtProperty_TextChanged(sender As Object, e As EventArgs) Handles txtProperty.TextChanged
        DvgGeneralSetting.CurrentCell = Nothing
        For Each r As DataGridViewRow In DvgGeneralSetting.Rows
            If Not r.IsNewRow Then r.Visible = InStr(r.Cells(1).Value & "", txtProperty.Text, CompareMethod.Text) > 0
        Next
    End Sub

    ' The parent list is a drop-down list: its text changes only with the selection, which
    ' cboParentVchType_SelectedIndexChanged handles.
    Private Sub cboParentVchType_TextChanged(sender As Object, e As EventArgs) Handles cboParentVchType.TextChanged
    End Sub

    Private Sub cboParentVchType_Validated(sender As Object, e As EventArgs) Handles cboParentVchType.Validated
    End Sub

    ' The colour is taken on CmbColor_SelectedIndexChanged; focus alone changes nothing.
    Private Sub CmbColor_GotFocus(sender As Object, e As EventArgs) Handles CmbColor.GotFocus
    End Sub

    ' The linked voucher types are read with GetCheckedItemdata at save.
    Private Sub LstOrderVoucherType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LstOrderVoucherType.SelectedIndexChanged
    End Sub

    ' These texts are read at save.
    Private Sub txtCounterBilling_TextChanged(sender As Object, e As EventArgs) Handles txtCounterBilling.TextChanged
    End Sub

    Private Sub txtRoundOffBlock_TextChanged(sender As Object, e As EventArgs) Handles txtRoundOffBlock.TextChanged
    End Sub

    Private Sub txtSortOrder_TextChanged(sender As Object, e As EventArgs) Handles txtSortOrder.TextChanged
    End Sub

    ' Enter moves on in the box itself and F5 saves through the form's KeyDown.
    Private Sub txtVchType_KeyDown(sender As Object, e As KeyEventArgs) Handles txtVchType.KeyDown
    End Sub

End Class
