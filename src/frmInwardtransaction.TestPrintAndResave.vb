' Handles test printing, Word export, bulk re-saving of flagged vouchers and reading a JSON status
' reply for the inward transaction form. Test print chooses its path from the selected print
' scheme's string item data: two codes open a designer form after FillPrintDetails(False), one
' opens the barcode form inside the MDI parent, and any other goes to ShowWindowsPrint.
' ResaveIntegrity works through stored vouchers of one type whose IntegrityStatus is set,
' reloading each into this form, recalculating totals and saving it again. getresponse fetches a
' URL and reports the outcome from the reply's "success" value.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Reporting.WinForms
Imports BarcodeFree
Imports System.Net
Imports System.Web.Script.Serialization
Partial Public Class frmInwardtransaction
Inherits System.Windows.Forms.Form

    Private Async Sub btnTestPrint1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTestPrint1.Click
        Try
            ' The scheme code comes from ItemDataString, while the numeric ItemData of the same
            ' entry is what the designers receive.
            If cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex) = 2 Then
                FillPrintDetails(False)
                Dim frmMM As New frmPrintDesigner
                frmMM.SetformType(mytrans.MParentVchTypeID, Val(cmbPrintScheme1.ItemData(cmbPrintScheme1.SelectedIndex)), mytrans.MVchTypeID, cmbPrintScheme1.Text, True, False)
                frmMM.Show()
                frmMM.Focus()

            ElseIf Val(cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex)) = 3 Then
                FillPrintDetails(False)
                Dim frmMM As New frmWindowsPrintDesigner
                frmMM.SetformType(mytrans.MParentVchTypeID, Val(cmbPrintScheme1.ItemData(cmbPrintScheme1.SelectedIndex)), mytrans.MVchTypeID, cmbPrintScheme1.Text, True, False)
                frmMM.Show()
                frmMM.Focus()
            ElseIf cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex) = 1 Then
                Dim HSID As String
                HSID = cmbPrintScheme1.Text


                Dim frm As New frmBarCode
                Dim objform As Form
                frm.MdiParent = frmMDIParent
                objform = frm
                ' The form is handed over as a Form and read back into frm, so the calls that
                ' follow use whatever objform holds after docking.
                DockChildForm(objform, "")
                frm = objform
                frm.Show()
                ' The voucher number passed on is the prefix joined to the numeric value of the
                ' number box, so prefix "IN" and text "0042" give "IN42"; the scheme's display
                ' text goes in as HSID.
                frm.loadwindow(mytrans.MVchTypeID, Val(txtVchNo.Tag), txtvchnoPrefix.Text & Val(txtVchNo.Text), HSID)
                frm.Focus()
            Else
                ' Every scheme code not matched above ends up here.
                Await Me.ShowWindowsPrint(True)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Async Sub ResaveIntegrity(ByVal VchtypeID As Long, ByVal ParentVchTypeID As Long, Optional ByVal blnMObileSynch As Boolean = False)
        Try
            Dim sqlOld As New sqlControl
            Dim sqlUpdate As New sqlControl
            Dim sqlPay As New sqlControl


            SetWindow(ParentVchTypeID)
            frmProgress.Show()
            Dim strwhere As String = ""
            ' For mobile sync, only rows whose SystemName is null are picked up.
            If blnMObileSynch Then
                strwhere = " and SystemName IS NULL "
            End If
            ' TOP 10 with Order by Invdate means one call handles at most the ten earliest
            ' matching vouchers.
            sqlOld.Open("Select top 10 *  from " & StrMastertableName & " where isnull(IntegrityStatus,'')<>'' and  CANCeLLED =0 AND BLNHOLD=0 AND VchTypeID=" & VchtypeID & strwhere & " Order by Invdate")
            frmProgress.Show()
            Do While Not sqlOld.eof
                ' The stored invoice is loaded into this form, and CALCTOTAL recomputes its totals
                ' from what was loaded before it is saved again.
                LoadWindow("", True, sqlOld("INvID"), "", True, VchtypeID, ParentVchTypeID, -1, False)
                CALCTOTAL()
                Me.Focus()
                ' The invoice's tblvoucher rows for this type are deleted first, and the save is
                ' awaited before the next record is read.
                sqlUpdate.Execute("Delete from tblvoucher where refid=" & Val(sqlOld("INvID")) & " and vchtypeID=" & VchtypeID)
                Await SaveToDatabase("", True)
                frmProgress.lblStatus.Text = sqlOld("inVnO")
                frmProgress.changeprgValue(0)
                ' Sleep blocks the calling thread for four seconds per voucher, so a full batch of
                ' ten adds forty seconds.
                System.Threading.Thread.Sleep(4000)
                sqlOld.MoveNext()
            Loop
            frmProgress.Close()
            MsgBox("Finished. ")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Async Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The export file name uses the raw text of the number box, so prefix "IN" and number
            ' "0042" give the mapped inv path followed by "IN0042.doc".
            Dim reportPath As String = frmBackupManager.LocalPath("C:\DCSData\Report1.rdlc")
            Dim reportPrinter As String = cmbPrintScheme1.Text
            Await PrintBill(False, reportPath, reportPrinter, False, "Word", frmBackupManager.LocalPath("C:\DCSData\inv") & txtvchnoPrefix.Text & txtVchNo.Text & ".doc", 1)
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub


    Private Async Sub btnEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try


        Catch ex As Exception

        End Try
    End Sub
    Private Async Sub btnSMS_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Reads the whole body synchronously and expects a JSON object whose values are all strings.
    ''' Only the exact string "True" under "success" counts as sent.
    ''' </summary>
    Async Function getresponse(ByVal url As String) As Task
        Try
            Dim response As System.Net.HttpWebResponse = Nothing
            Dim request As System.Net.HttpWebRequest = System.Net.HttpWebRequest.Create(url)
            response = request.GetResponse()
            Dim sr As StreamReader = New StreamReader(response.GetResponseStream())
            Dim newstream As String = sr.ReadToEnd()
            sr.Close()
            response.Close()
            Dim serializer As JavaScriptSerializer = New JavaScriptSerializer()
            Dim data As Dictionary(Of String, String) = serializer.Deserialize(Of Dictionary(Of String, String))(newstream)
            ' A reply without a "success" key makes the dictionary lookup throw, and the Catch
            ' shows that error message instead.
            Dim result As String = data("success")
            If result = "True" Then
                MessageBox.Show("Message Sent", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Else
                MessageBox.Show("Cant sent message now.Please check your whats app connection", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Function
    Private Async Sub btnWhatsApp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try


        Catch ex As Exception

        End Try
    End Sub
End Class
