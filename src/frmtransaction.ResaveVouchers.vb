' Rebuilds the voucher rows for invoices of one voucher type. It deletes the voucher rows of
' cancelled invoices. It then loads each live, non-held invoice into this form, recalculates it,
' stores its tax amount and posts it again through AccountsPosting. Optional filters limit the run
' by invoice date, to ledgers above 101, or to rows with no SystemName.
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports BarcodeFree
Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form

    Public Sub ResaveVouchers(ByVal VchtypeID As Long, ByVal ParentVchTypeID As Long, _
                              Optional ByVal blnMObileSynch As Boolean = False, _
                              Optional fromdate As Date = #12:00:00 AM#, _
                              Optional todate As Date = #12:00:00 AM#, Optional blnResaveSalesWithCustomerOfferOnly As Boolean = False)

        Dim cn As New sqlControl
        Dim cn2 As New sqlControl
        Dim calcCn As New sqlControl
        SetWindow(ParentVchTypeID)

        Dim frm As New frmProgress

        Dim str As String
        ' A default Date equals Nothing, so the date range applies only when both dates are given;
        ' otherwise str is a single space.
        If fromdate = Nothing Or todate = Nothing Then
            str = " "
        Else
            str = " and invdate between '" & Format(fromdate, "dd-MMM-yyyy") & "' and '" & Format(todate, "dd-MMM-yyyy") & "'  "
        End If

        If blnResaveSalesWithCustomerOfferOnly = True Then
            str = str & " and ledgerid> 101 "
        End If
        ' The same filter string is reused by the live-invoice query below.
        cn.Open("Select *  from " & StrMastertableName & " where CANCeLLED =1 AND BLNHOLD=0 AND VchTypeID=" & VchtypeID & str)

        frm.Show()

        While Not cn.eof

            ' Cancelled invoices only lose their voucher rows and are never posted again.
            calcCn.Execute("Delete from tblvoucher where refid=" & Val(cn("INvID")) & " and vchtypeID=" & VchtypeID)

            cn.MoveNext()
        End While

        Dim strSyn As String = ""
        If blnMObileSynch = True Then
            strSyn = " and SystemName IS NULL "
        End If
        cn.Open("Select * from " & StrMastertableName & " where CANCeLLED =0 AND BLNHOLD=0 AND VchTypeID=" & VchtypeID & strSyn & str)
        frm.Show()
        Dim OriginalText As String = frmMDIParent.Text
        While Not cn.eof

            LoadWindow("", True, CLng(cn("INvID")), "", True, VchtypeID, ParentVchTypeID, -1, False)

            CALCTOTAL(False)

            Me.Focus()

            ' Old rows for this invoice are removed before AccountsPosting runs.
            cn2.Execute("Delete from tblvoucher where refid=" & Val(cn("INvID")) & " and vchtypeID=" & VchtypeID)

            ' The tax comes from dgv value 12 after CALCTOTAL has refreshed the totals.
            cn2.Execute("update " & StrMastertableName & " set TaxAmt=" & Val(dgv.GetValue(12).ToString) & "  where InvID=" & Val(txtVchNo.Tag.ToString))

            AccountsPosting()

            frm.lblStatus.Text = cn("inVnO")
            frm.changeprgValue(0)
            cn.MoveNext()
            ' OriginalText is kept so the title can be restored after the loop.
            frmMDIParent.Text = OriginalText & "    " & cn.CurrentRow & " Of " & cn.RecordCount

        End While
        frm.Close()


        MsgBox("Finished. ")
        frmMDIParent.Text = OriginalText
    End Sub
End Class
