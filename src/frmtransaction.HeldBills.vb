' Runs the held-bills panel of the transaction form, where a grid of vouchers (DGVBillSearch) lets
' the user tick rows in its Processed column and confirm with the OK button. The mode button that
' is checked decides what confirming does. In held or cancelled view it reopens one voucher
' through LoadWindow. In the other modes it passes the ticked voucher ids, as a comma-separated
' list, to ProcessConversion and shows their invoice numbers and dates in a details box. The
' cancelled-view button narrows the voucher type combo to the current type before reloading the
' grid through LOADCONVERTVOUCHERS.
Imports System.Data.SqlTypes
Imports Google.Apis.Drive.v3.Data
Imports Newtonsoft.Json
Imports System.IO.Compression
Imports ThoughtWorks.QRCode.Codec
Imports Newtonsoft.Json.Linq
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports DGVPrinterHelper
Imports ZensaNo.mdlMain
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports ZensaNo.mdlVouchertype
Imports System.Net.Mail
Imports ZensaNo.clsTotalCalc
Imports ZensaNo.clgs
Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form

    Private Sub btnOKHold_Click(sender As Object, e As EventArgs) Handles btnOKHold.Click
        Try

            ' Without a current cell there is no row to work from, so nothing happens and the
            ' panel stays open.
            If DGVBillSearch.CurrentCell Is Nothing Then
                Return
            End If
            Dim MRowIndex As Integer = Convert.ToInt64(DGVBillSearch.CurrentCell.RowIndex)
            ' A current cell on the grid's final row exits without action; with 4 rows, row index
            ' 3 returns here.
            If MRowIndex >= DGVBillSearch.Rows.Count - 1 Then
                Return
            End If
            ' The current row's id in column 0 is only a default: the loop replaces it with the id
            ' of the last ticked row, so ticks on rows holding ids 12 and 15 give 15.
            Dim mVchId As Integer = Val(DGVBillSearch.Rows(MRowIndex).Cells(0).Value)
            For Each row As Object In DGVBillSearch.Rows
                If row.Cells(DGVBillSearch.Columns("Processed").Index).Value = True Then
                    mVchId = Val(row.Cells(0).Value.ToString)
                End If
            Next

            ' Held and cancelled views reopen a single voucher by its id for editing instead of
            ' converting anything.
            If btnholdshow.Checked Or btnCancelledShow.Checked Then
                LoadWindow(mytrans.MVchType, True, mVchId, "", False, mytrans.MParentVchTypeID, 1, -1, False)
            Else
                Dim MVchNos As String
                Dim dr As DataGridViewRow = New DataGridViewRow
                lblSelectedVChIDS.Text = ""
                ' Every ticked row adds its id to the label and an "InvNo-date" entry to MVchNos,
                ' each preceded by a comma.
                For Each dr In DGVBillSearch.Rows
                    If dr.Cells(DGVBillSearch.Columns("Processed").Index).Value = True Then
                        lblSelectedVChIDS.Text = lblSelectedVChIDS.Text & "," & dr.Cells(0).Value.ToString
                        MVchNos = MVchNos & "," & dr.Cells(DGVBillSearch.Columns("InvNo").Index).Value & "-" & Format(CDate(dr.Cells(DGVBillSearch.Columns("InvDate").Index).Value), "dd/MMM/yy")
                    End If
                Next

                ' The loop leaves a leading comma, so ids 12 and 15 give ",12,15", trimmed here to
                ' "12,15"; MVchNos keeps its leading comma.
                If myleft(lblSelectedVChIDS.Text, 1) = "," Then
                    lblSelectedVChIDS.Text = Mid(lblSelectedVChIDS.Text, 2, lblSelectedVChIDS.Text.Length - 1)
                End If
                If myright(lblSelectedVChIDS.Text, 1) = "," Then
                    lblSelectedVChIDS.Text = Mid(lblSelectedVChIDS.Text, 1, lblSelectedVChIDS.Text.Length - 1)
                End If

                If btnCancelledShow.Checked Or btnholdshow.Checked Then
                    LoadWindow(mytrans.MVchType, True, mVchId, "", False, mytrans.MParentVchTypeID, 1, -1, False)
                ElseIf btnNotesProcessing.Checked Then
                    ProcessConversion("NOTES", lblSelectedVChIDS.Text)
                    txtDeliveryNoteDetails.Text = MVchNos
                ElseIf btnOrder.Checked Then
                    ProcessConversion("ORDER", lblSelectedVChIDS.Text)
                    txtOrderDetails.Text = MVchNos
                ElseIf btnQuotation.Checked = True Then
                    ' Parent voucher type 15 converts from purchase requests rather than
                    ' quotations.
                    If mytrans.MParentVchTypeID = 15 Then
                        ProcessConversion("PURCHASEREQUEST", lblSelectedVChIDS.Text)
                    Else
                        ProcessConversion("QUOTATION", lblSelectedVChIDS.Text)
                    End If
                    txtOrderDetails.Text = MVchNos
                ElseIf btntransform.Checked Then
                    ' The type comes from the selected combo item's data string: 0, 1, 3 and 18
                    ' convert quotations, 2 and 4 purchases, and 5, 6 and 16 notes. Any other
                    ' value converts nothing, and the purchase branch leaves the details box
                    ' unchanged.
                    Dim MVoucherType As Double = Val(cmbVchtype.ItemDataString(cmbVchtype.SelectedIndex))
                    If MVoucherType = 1 Or MVoucherType = 3 Or MVoucherType = 0 Or MVoucherType = 18 Then
                        ProcessConversion("QUOTATION", lblSelectedVChIDS.Text)
                        txtOrderDetails.Text = MVchNos
                    ElseIf MVoucherType = 2 Or MVoucherType = 4 Then
                        ProcessConversion("PURCHASE", lblSelectedVChIDS.Text)
                    ElseIf MVoucherType = 5 Or MVoucherType = 6 Or MVoucherType = 16 Then
                        ProcessConversion("NOTES", lblSelectedVChIDS.Text)
                        txtOrderDetails.Text = MVchNos
                    End If
                End If
            End If
            ' Hidden only when the steps above finish; the early returns and any exception leave
            ' the panel open.
            panelHold.Visible = False

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, )
        End Try
    End Sub


    Private Sub BtnCloseHold_Click(sender As Object, e As EventArgs) Handles BtnCloseHold.Click
        panelHold.Visible = False
    End Sub
    Private Sub BtnAllShow_Click(sender As Object, e As EventArgs) Handles BtnAllShow.Click
        Try
            ' Reloads the grid filtered by the typed voucher number.
            LOADCONVERTVOUCHERS(txtSearchVchNo.Text, "")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub btnCancelledShow_Click(sender As Object, e As EventArgs) Handles btnCancelledShow.Click, _
        btnCancelledShow.CheckedChanged

        ' Errors in this handler are ignored, and it acts only while this button has focus, so
        ' Checked changes made from code do nothing.
        On Error Resume Next
        If ActiveControl.Name <> btnCancelledShow.Name Then Exit Sub


        ' The combo is cut to one entry, the current voucher type, so the reloaded list covers
        ' only that type.
        cmbVchtype.Items.Clear()
        cmbVchtype.AddItem(mytrans.MVchType, mytrans.MVchTypeID, mytrans.MVchType, -1)
        cmbVchtype.SelectedIndex = 0

        LOADCONVERTVOUCHERS("", "")

    End Sub

    Private Sub btnholdshow_CheckedChanged(sender As Object, e As EventArgs) Handles btnholdshow.CheckedChanged

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnCloseprintSettings.Click
        panelPrintSettings.Visible = False
    End Sub

    Private Sub cmbBillType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBillType.SelectedIndexChanged


    End Sub

End Class
