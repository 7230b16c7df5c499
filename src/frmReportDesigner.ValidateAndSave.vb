' Checks a report layout and then saves it. Each of the header, body and footer panels must hold
' at least one visible, named text box of the expected type. Header and footer invoice-number
' barcode boxes are marked as barcodes. No visible box may have a negative position or size. The
' first failing check shows a message and ends the save. After the checks pass, the footer credit
' label is placed, the form is locked, the save routine is awaited and the form is unlocked again.
' On an exception the form is also unlocked.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Microsoft.Reporting.WinForms
Imports System.Web.Script.Serialization
Imports Newtonsoft.Json
Imports System.IO.Compression
Partial Public Class frmReportDesigner
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks run in a fixed order: presence in all three panels first, then barcode marking and
    ''' coordinate checks per panel. If a later check fails, changes already made by earlier steps,
    ''' such as barcode flags and larger fonts, stay on the controls.
    ''' </summary>
    Private Async Function SaveData() As Task
        Try
            ' One flag is reused for the three presence checks. It is reset to False before each
            ' panel so that one panel's match cannot satisfy the next.
            Dim hdr As Boolean = False
            For Each obj In Me.pnlPageHeader.Controls
                If TypeOf (obj) Is ReportTextBoxDCS Then
                    ' obj is typed Object, so name and visible are resolved at run time. And
                    ' evaluates both sides. A box counts only with a non-empty name and Visible
                    ' True, and the loop stops at the first such box.
                    If obj.name <> "" And obj.visible = True Then hdr = True : Exit For
                End If
            Next
            If hdr = False Then MsgBox("Atleast one header tag should be added. Please add a header tag and try again.") : Exit Function

            hdr = False
            For Each obj In Me.pnlBody.Controls
                ' The body panel is searched for ReportItemTextBoxDCS rather than
                ' ReportTextBoxDCS. Boxes of the other type are ignored here.
                If TypeOf (obj) Is ReportItemTextBoxDCS Then
                    If obj.name <> "" And obj.visible = True Then hdr = True : Exit For
                End If
            Next
            If hdr = False Then MsgBox("Atleast one header tag should be added. Please add a header tag and try again.") : Exit Function

            hdr = False
            For Each obj In Me.pnlPageFooter.Controls
                If TypeOf (obj) Is ReportTextBoxDCS Then
                    If obj.name <> "" And obj.visible = True Then hdr = True : Exit For
                End If
            Next
            If hdr = False Then MsgBox("Atleast one header tag should be added. Please add a header tag and try again.") : Exit Function

            For Each obj In Me.pnlPageHeader.Controls
                If TypeOf (obj) Is ReportTextBoxDCS Then
                    Dim txtobj As ReportTextBoxDCS = obj
                    ' A box goes through this branch if it is already flagged as a barcode or has
                    ' one of the two header invoice-number barcode names. Only an unflagged named
                    ' box is changed.
                    If txtobj.IsBarcode = True Or txtobj.Name = "txtHeaderInvNoBarcodeH" Or txtobj.Name = "txtHeaderInvNoBarcodeF" Then
                        If txtobj.IsBarcode = False Then
                            txtobj.IsBarcode = True
                            ' The font is raised to at least 40 and keeps its family, style, unit
                            ' and character set. For example, a 12-point box becomes 40-point,
                            ' while a 48-point box is left alone.
                            If txtobj.Font.Size < 40 Then txtobj.Font = New Font(txtobj.Font.FontFamily, 40, txtobj.Font.Style, txtobj.Font.Unit, txtobj.Font.GdiCharSet)
                        End If
                    End If
                    If obj.name <> "" And obj.visible = True Then
                        If obj.left < 0 Then
                            ' The three Replace calls remove the panel prefixes so the message
                            ' shows a short name; for example, txtHeaderInvNo appears as InvNo.
                            ' Left, top, height and width are checked in that order, and the first
                            ' negative value stops the save.
                            MsgBox("Left property of the control " & Replace(Replace(Replace(obj.name.ToString, "txtHeader", ""), "txtFooter", ""), "txtFields", "") & " is negative. Please correct the value greater than or equal to zero.")
                            Exit Function
                        End If
                        If obj.top < 0 Then
                            MsgBox("Top property of the control " & Replace(Replace(Replace(obj.name.ToString, "txtHeader", ""), "txtFooter", ""), "txtFields", "") & " is negative. Please correct the value greater than or equal to zero.")
                            Exit Function
                        End If
                        If obj.height < 0 Then
                            MsgBox("Height property of the control " & Replace(Replace(Replace(obj.name.ToString, "txtHeader", ""), "txtFooter", ""), "txtFields", "") & " is negative. Please correct the value greater than or equal to zero.")
                            Exit Function
                        End If
                        If obj.width < 0 Then
                            MsgBox("Width property of the control " & Replace(Replace(Replace(obj.name.ToString, "txtHeader", ""), "txtFooter", ""), "txtFields", "") & " is negative. Please correct the value greater than or equal to zero.")
                            Exit Function
                        End If
                    End If
                End If
            Next

            ' Same handling as the header loop, but it matches the footer-prefixed invoice-number
            ' barcode names.
            For Each obj In Me.pnlPageFooter.Controls
                If TypeOf (obj) Is ReportTextBoxDCS Then
                    Dim txtobj As ReportTextBoxDCS = obj
                    If txtobj.IsBarcode = True Or txtobj.Name = "txtFooterInvNoBarcodeH" Or txtobj.Name = "txtFooterInvNoBarcodeF" Then
                        If txtobj.IsBarcode = False Then
                            txtobj.IsBarcode = True
                            If txtobj.Font.Size < 40 Then txtobj.Font = New Font(txtobj.Font.FontFamily, 40, txtobj.Font.Style, txtobj.Font.Unit, txtobj.Font.GdiCharSet)
                        End If
                    End If
                    If obj.name <> "" And obj.visible = True Then
                        If obj.left < 0 Then
                            MsgBox("Left property of the control " & Replace(Replace(Replace(obj.name.ToString, "txtHeader", ""), "txtFooter", ""), "txtFields", "") & " is negative. Please correct the value greater than or equal to zero.")
                            Exit Function
                        End If
                        If obj.top < 0 Then
                            MsgBox("Top property of the control " & Replace(Replace(Replace(obj.name.ToString, "txtHeader", ""), "txtFooter", ""), "txtFields", "") & " is negative. Please correct the value greater than or equal to zero.")
                            Exit Function
                        End If
                        If obj.height < 0 Then
                            MsgBox("Height property of the control " & Replace(Replace(Replace(obj.name.ToString, "txtHeader", ""), "txtFooter", ""), "txtFields", "") & " is negative. Please correct the value greater than or equal to zero.")
                            Exit Function
                        End If
                        If obj.width < 0 Then
                            MsgBox("Width property of the control " & Replace(Replace(Replace(obj.name.ToString, "txtHeader", ""), "txtFooter", ""), "txtFields", "") & " is negative. Please correct the value greater than or equal to zero.")
                            Exit Function
                        End If
                    End If
                End If
            Next

            ' Body boxes are not given barcode handling; only their position and size are checked.
            For Each obj In Me.pnlBody.Controls
                If TypeOf (obj) Is ReportItemTextBoxDCS Then
                    If obj.name <> "" And obj.visible = True Then
                        If obj.left < 0 Then
                            MsgBox("Left property of the control " & Replace(Replace(Replace(obj.name.ToString, "txtHeader", ""), "txtFooter", ""), "txtFields", "") & " is negative. Please correct the value greater than or equal to zero.")
                            Exit Function
                        End If
                        If obj.top < 0 Then
                            MsgBox("Top property of the control " & Replace(Replace(Replace(obj.name.ToString, "txtHeader", ""), "txtFooter", ""), "txtFields", "") & " is negative. Please correct the value greater than or equal to zero.")
                            Exit Function
                        End If
                        If obj.height < 0 Then
                            MsgBox("Height property of the control " & Replace(Replace(Replace(obj.name.ToString, "txtHeader", ""), "txtFooter", ""), "txtFields", "") & " is negative. Please correct the value greater than or equal to zero.")
                            Exit Function
                        End If
                        If obj.width < 0 Then
                            MsgBox("Width property of the control " & Replace(Replace(Replace(obj.name.ToString, "txtHeader", ""), "txtFooter", ""), "txtFields", "") & " is negative. Please correct the value greater than or equal to zero.")
                            Exit Function
                        End If
                    End If
                End If
            Next

            If txtPoweredBy.Visible = False Then txtPoweredBy.Visible = True

            ' The label is moved into the footer at its bottom-left corner, one pixel above the
            ' bottom edge. For a footer 60 high and a label 12 high, Top becomes 47.
            txtPoweredBy.Font = New Font("Tahoma", 6, FontStyle.Italic)
            txtPoweredBy.Top = pnlPageFooter.Height - txtPoweredBy.Height - 1
            txtPoweredBy.Left = 0
            txtPoweredBy.Visible = True
            txtPoweredBy.Text = "Powered by www.ZensaNo.example"
            txtPoweredBy.Parent = pnlPageFooter
            txtPoweredBy.Width = 135
            ' The width of 135 is capped at four less than the footer width, so a 100-wide footer
            ' gives a width of 96.
            If txtPoweredBy.Width > pnlPageFooter.Width - 4 Then txtPoweredBy.Width = pnlPageFooter.Width - 4
            ' The properties panel, the main panel and the menu are disabled so the layout cannot
            ' be edited while the save is awaited.
            pnlProperties.Enabled = False : pnlMain.Enabled = False : MenuStrip1.Enabled = False
            Await SaveUpdateReports()
            ' A second save call runs only when mReportName is non-empty once the first call has
            ' returned.
            If mReportName <> "" Then Await SaveUpdateReports()
            pnlProperties.Enabled = True : pnlMain.Enabled = True : MenuStrip1.Enabled = True

        Catch ex As Exception
            ' The controls disabled before the save are enabled again, and the exception is then
            ' rethrown to the caller.
            MsgBox(ex.Message & " Designer")
            pnlProperties.Enabled = True : pnlMain.Enabled = True : MenuStrip1.Enabled = True
            Throw ex
        End Try
    End Function

End Class
