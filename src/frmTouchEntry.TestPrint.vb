' Handles the first test-print button by choosing a print path from the selected scheme's string
' data: 2 opens the print designer, 1 opens a docked barcode form, 3 opens the Windows print
' designer, and any other value awaits the Windows print routine. Branches 2 and 3 call
' FillPrintDetails before the designer receives the transaction's voucher type IDs and the
' scheme's ItemData value.
Partial Public Class frmTouchEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Errors from every branch, including the awaited print, are shown in a message; the cursor is
    ''' reset on both paths.
    ''' </summary>
    Private Async Sub btnTestPrint1_Click(sender As Object, e As EventArgs) Handles btnTestPrint1.Click
        Dim f As frmPrintDesigner
        Try
            Me.Cursor = Cursors.WaitCursor

            If cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex) = 2 Then
                Me.FillPrintDetails(False, False, 1)
                f = New frmPrintDesigner
                'CHECK FOR FORMAT VCH / NON VCH
                f.SetformType(mytrans.MParentVchTypeID, Val(cmbPrintScheme1.ItemData(cmbPrintScheme1.SelectedIndex)), mytrans.MVchTypeID, cmbPrintScheme1.Text, True, False)
                f.Show()
                f.Focus()
            ElseIf cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex) = 1 Then
                Dim sPrintScheme As String = cmbPrintScheme1.Text

                Dim f1 As frmBarCode
                f1 = New frmBarCode
                f1.MdiParent = My.Forms.frmMDIParent

                DockChildForm(f1, "")
                f1.Show()
                ' The voucher number is the prefix text plus Val of the number text, so prefix "S"
                ' and "0042" give "S42".
                f1.loadwindow(mytrans.MVchTypeID, Val(txtVchNo.Tag), txtvchnoPrefix.Text & Val(txtVchNo.Text), sPrintScheme)
                f1.Focus()
            ElseIf Val(cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex)) = 3 Then
                Me.FillPrintDetails(False, False, 1)
                Dim f1 As frmWindowsPrintDesigner
                f1 = New frmWindowsPrintDesigner
                'CHECK FOR FORMAT VCH / NON VCH
                f1.SetformType(mytrans.MParentVchTypeID, Val(cmbPrintScheme1.ItemData(cmbPrintScheme1.SelectedIndex)), mytrans.MVchTypeID, cmbPrintScheme1.Text, True, False)
                f1.Show()
                f1.Focus()
            Else
                ' Awaiting here delays the cursor reset below until the print routine completes.
                Await ShowWindowsPrint(True)
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

End Class
