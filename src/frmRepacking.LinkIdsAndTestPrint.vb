' Handles the repacking voucher's test-print and Word-export buttons, and defines numeric IDs for
' its summary totals. The test-print handler routes on the selected print scheme's item data. A
' value of 2 fills the print details and then opens the print designer. A value of 1 opens a
' docked barcode window for the current voucher. Any other value goes to Windows printing. The
' export handler passes the scheme name and a local report path to PrintBill.
Imports ZensaNo.DAL
Imports System.Data.SqlClient
Imports PjlSqlHelper
Imports System.Web.Script.Serialization
Imports ZensaNo.XMLEntity
Imports ZensaNo.BusinessLayer
Imports ZensaNo.BusinessObjects
Partial Public Class frmRepacking
    Inherits System.Windows.Forms.Form

#Region "Enum"

    ''' <summary>
    ''' Values run in threes from 1 to 33: a combined total, then its Raw part, then its Scrap part,
    ''' for example GST=19, GSTRaw=20 and GSTScrap=21.
    ''' </summary>
    Public Enum LinkIDs As Integer
        QtyTotal = 1
        QtyTotalRaw = 2
        QtyTotalScrap = 3
        Coolie = 4
        CoolieRaw = 5
        CoolieScrap = 6
        GrossAmt = 7
        GrossAmtRaw = 8
        GrossAmtScrap = 9
        TaxableAmount = 10
        TaxableAmountRaw = 11
        TaxableAmountScrap = 12
        NonTaxableAmount = 13
        NonTaxableAmountRaw = 14
        NonTaxableAmountScrap = 15
        TaxAmount = 16
        TaxAmountRaw = 17
        TaxAmountScrap = 18
        GST = 19
        GSTRaw = 20
        GSTScrap = 21
        VatTotal = 22
        VatTotalRaw = 23
        VatTotalScrap = 24
        CessAmount = 25
        CessAmountRaw = 26
        CessAmountScrap = 27
        QtyCompCessAmount = 28
        QtyCompCessAmountRaw = 29
        QtyCompCessAmountScrap = 30
        NetAmount = 31
        NetAmountRaw = 32
        NetAmountScrap = 33
    End Enum

#End Region

#Region "Private Methods"


#End Region

    Private Async Sub btnTestPrint1_Click(sender As Object, e As EventArgs) Handles btnTestPrint1.Click
        Try
            If cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex) = 2 Then
                FillPrintDetails(False)
                Dim FRMDesign As New frmPrintDesigner
                FRMDesign.SetformType(mytrans.MParentVchTypeID, Val(cmbPrintScheme1.ItemData(cmbPrintScheme1.SelectedIndex)), mytrans.MVchTypeID, cmbPrintScheme1.Text, True, False)
                FRMDesign.Show()
                FRMDesign.Focus()
            ElseIf cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex) = 1 Then
                Dim ReportName = cmbPrintScheme1.Text
                Dim frm As New frmBarCode
                frm.MdiParent = frmMDIParent
                DockChildForm(frm, "")
                frm.Show()

                ' Val drops leading zeros, so the prefix "RP" with the number "0012" gives "RP12".
                ' The voucher ID comes from the number box's Tag.
                frm.loadwindow(mytrans.MVchTypeID, Val(txtVchNo.Tag), txtvchnoPrefix.Text & Val(txtVchNo.Text), ReportName)
                frm.Focus()
            Else
                Await ShowWindowsPrint(True)
            End If
        Catch ex As Exception
            ' Errors, including those from the awaited Windows print, are shown in an information
            ' box rather than escaping the Async Sub.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Async Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click

        Dim ReportName As String = ""
        Dim Rptcollection As String


        ReportName = frmBackupManager.LocalPath("C:\RALNEZOData\Report1.rdlc")
        Rptcollection = cmbPrintScheme1.Text

        ' Unlike the barcode path, the file name uses the number box's raw text, so "RP" and
        ' "0012" give C:\RALNEZOData\invRP0012.doc.
        Await PrintBill(False, ReportName, Rptcollection, False, "Word", frmBackupManager.LocalPath("C:\RALNEZOData\inv") + txtvchnoPrefix.Text + txtVchNo.Text + ".doc")
    End Sub

End Class
