' Pulls a stored report layout for the current voucher type and the scheme picked in
' cmbPrintScheme1, then sends it to PrintBill. The layout is written to a local report file whose
' path is passed on. PrintBill runs once, or once per copy the user confirms. Any exception is
' shown in a message box rather than raised.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports Tulpep.NotificationWindow
Partial Public Class frmtransaction
    Inherits Form

    Private Async Function ShowWindowsPrint(BlnTestPrint As Boolean) As Task
        Try
            Dim BlnNoData As Boolean
            Dim StrReportPath As String = frmBackupManager.LocalPath("C:\DCSData\Report1.rdlc")
            Dim Printschemename As String = Me.cmbPrintScheme1.Text
            ' Single quotes in the scheme name are doubled so the name stays inside its SQL string
            ' literal.
            rs.Open("Select ReportData from tblreportxml where vchtypeid =" & mytrans.MVchTypeID & " and reportname='" & Printschemename.Replace("'", "''") & "'")
            If rs.eof Then
                BlnNoData = True
            Else
                Dim Rowdt As DataRow
                Rowdt = rs.sqlDT.Rows(0)
                ' A null ReportData becomes an empty string, so a null layout and an empty layout
                ' both set BlnNoData.
                Dim StrReportData As String = IIf(IsDBNull(Rowdt.Item("ReportData")) = True, "", Rowdt.Item("ReportData"))
                If StrReportData = "" Then
                    BlnNoData = True
                Else
                    ' The report file is overwritten on each call; when BlnNoData is set, the file
                    ' is left untouched and the flag tells PrintBill instead.
                    Using fs As New System.IO.StreamWriter(StrReportPath)
                        Await fs.WriteLineAsync(StrReportData)
                    End Using
                End If
            End If

            ' With print confirmation on, printing goes ahead whatever the immediate, test and
            ' preview flags say.
            If mytrans.BLNPRINTCONFIRMATION = True Then
                ' Any copy count below two, zero or negative included, prints copy 1 without
                ' asking; for example, a count of 3 asks three times and passes copy numbers 1, 2
                ' and 3.
                If mytrans.IntPrintCopies < 2 Then
                    Await PrintBill(BlnNoData, StrReportPath, Printschemename, BlnTestPrint, "Printer", "", 1)
                Else
                    For PrintCount As Long = 1 To mytrans.IntPrintCopies
                        If MsgBox("Do you want to print Copy [" & PrintCount & "]", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            Await PrintBill(BlnNoData, StrReportPath, Printschemename, BlnTestPrint, "Printer", "", PrintCount)
                        End If
                    Next
                End If
            Else
                ' Any one of these flags being true starts printing; if none is true, nothing is
                ' printed.
                If mytrans.BLNPRINTIMMEDIATELY = True Or BlnTestPrint = True Or mytrans.BLNSHOWPREVIEW = True Then
                    If mytrans.IntPrintCopies < 2 Then
                        Await PrintBill(BlnNoData, StrReportPath, Printschemename, BlnTestPrint, "Printer", "", 1)
                    Else
                        For PrintCount As Long = 1 To mytrans.IntPrintCopies
                            If MsgBox("Do you want to print Copy [" & PrintCount & "]", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                Await PrintBill(BlnNoData, StrReportPath, Printschemename, BlnTestPrint, "Printer", "", PrintCount)
                            End If
                        Next
                    End If
                Else
                End If
            End If

        Catch Ex As Exception
            MsgBox(Ex.Message)
        End Try
    End Function
End Class
