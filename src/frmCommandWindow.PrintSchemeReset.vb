' Resets print schemes by copying three template rows of tblReportXML, with ReportID 6, 5 and 2,
' once for each of ten voucher type IDs, after the user confirms. Each template is read through
' one sqlControl and written out through another. The loop value goes into the vchtypeID column,
' and every other column is copied from the template. The inserts add rows and remove none. A
' separate helper adds a voucher-type general setting only when no row with that voucher type and
' setting name exists yet.
Imports System.IO.Ports
Imports System.Net.Mail
Imports System.Net.Mime
Partial Public Class frmCommandWindow
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' When all three templates exist, one click adds 30 rows (three templates times ten IDs). A
    ''' missing template is skipped without any message.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Try
            ' Sql only runs the inserts while rs holds the current template, so the record being
            ' read is not replaced by the writes.
            Dim Sql As New sqlControl
            Me.Cursor = Cursors.WaitCursor
            ' Answering No skips every insert, and the cursor is still returned to default below.
            Dim Msg As MsgBoxResult = MsgBox("Do you want to reset print schemes to default", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            If Msg = MsgBoxResult.Yes Then

                Dim rs As New sqlControl
                ' The fields are read through rs.Item right after Open with no explicit move, so
                ' the values come from the record rs is positioned on after the query.
                rs.Open("Select * from tblReportXML where REportID=6 ")
                ' End of file here means the template ID has no row, so that template adds nothing
                ' and the next query still runs.
                If Not rs.eof Then
                    ' Only ten values of the range pass the Select Case: 2 through 6 (five
                    ' values), then 14, 15, 44, 1005 and 1006. Every other x does nothing.
                    For x As Integer = 2 To 1008
                        Select Case x
                            Case 2 To 6, 14, 15, 44, 1005, 1006
                                ' The three text columns have single quotes doubled, so a
                                ' ReportName of Bill's is written as 'Bill''s'. The four blnItem
                                ' flags become 1 only when the field reads "True", otherwise 0.
                                ' DesignerHeight and NoOfItems are concatenated without quotes, so
                                ' they must hold numeric text. For x = 44 the new row gets
                                ' vchtypeID 44.
                                Sql.Execute(" INSERT INTO [tblReportXML]            ([ReportName]           ,[ReportData]           ,[DesignData]           ,[ItemCaptionSize]           ,[ItemCaptionBold]           ,[PaperWidth]           ,[PaperHeight]           ,[TopMargin]           ,[BottomMargin]           ,[LeftMargin]           ,[RightMargin]           ,[TopBorder]           ,[BottomBorder]           ,[LeftBorder]           ,[RightBorder]           ,[blnItemLeftBorder]           ,[blnItemRightBorder]           ,[blnItemTopBorder]           ,[blnItemBottomBorder]           ,[vchtypeID]           ,[DesignerHeight]           ,[NoOfItems])                    VALUES ('" & Replace(rs.Item("ReportName"), "'", "''") & "','" & Replace(rs.Item("ReportData"), "'", "''") & "','" & Replace(rs.Item("DesignData"), "'", "''") & "','" & rs.Item("ItemCaptionSize") & "','" & rs.Item("ItemCaptionBold") & "','" & rs.Item("PaperWidth") & "','" & rs.Item("PaperHeight") & "','" & rs.Item("TopMargin") & "','" & rs.Item("BottomMargin") & "','" & rs.Item("LeftMargin") & "','" & rs.Item("RightMargin") & "','" & rs.Item("TopBorder") & "','" & rs.Item("BottomBorder") & "','" & rs.Item("LeftBorder") & "','" & rs.Item("RightBorder") & "'," & IIf(rs.Item("blnItemLeftBorder") = "True", 1, 0) & "," & IIf(rs.Item("blnItemRightBorder") = "True", 1, 0) & "," & IIf(rs.Item("blnItemTopBorder") = "True", 1, 0) & "," & IIf(rs.Item("blnItemBottomBorder") = "True", 1, 0) & "," & x & "," & rs.Item("DesignerHeight") & "," & rs.Item("NoOfItems") & ")")
                        End Select
                    Next
                End If
                ' The same rs is opened again for the next template and goes through the same ten
                ' IDs and insert.
                rs.Open("Select * from tblReportXML where REportID=5 ")
                If Not rs.eof Then
                    For x As Integer = 2 To 1008
                        Select Case x
                            Case 2 To 6, 14, 15, 44, 1005, 1006
                                Sql.Execute(" INSERT INTO [tblReportXML]            ([ReportName]           ,[ReportData]           ,[DesignData]           ,[ItemCaptionSize]           ,[ItemCaptionBold]           ,[PaperWidth]           ,[PaperHeight]           ,[TopMargin]           ,[BottomMargin]           ,[LeftMargin]           ,[RightMargin]           ,[TopBorder]           ,[BottomBorder]           ,[LeftBorder]           ,[RightBorder]           ,[blnItemLeftBorder]           ,[blnItemRightBorder]           ,[blnItemTopBorder]           ,[blnItemBottomBorder]           ,[vchtypeID]           ,[DesignerHeight]           ,[NoOfItems])                    VALUES ('" & Replace(rs.Item("ReportName"), "'", "''") & "','" & Replace(rs.Item("ReportData"), "'", "''") & "','" & Replace(rs.Item("DesignData"), "'", "''") & "','" & rs.Item("ItemCaptionSize") & "','" & rs.Item("ItemCaptionBold") & "','" & rs.Item("PaperWidth") & "','" & rs.Item("PaperHeight") & "','" & rs.Item("TopMargin") & "','" & rs.Item("BottomMargin") & "','" & rs.Item("LeftMargin") & "','" & rs.Item("RightMargin") & "','" & rs.Item("TopBorder") & "','" & rs.Item("BottomBorder") & "','" & rs.Item("LeftBorder") & "','" & rs.Item("RightBorder") & "'," & IIf(rs.Item("blnItemLeftBorder") = "True", 1, 0) & "," & IIf(rs.Item("blnItemRightBorder") = "True", 1, 0) & "," & IIf(rs.Item("blnItemTopBorder") = "True", 1, 0) & "," & IIf(rs.Item("blnItemBottomBorder") = "True", 1, 0) & "," & x & "," & rs.Item("DesignerHeight") & "," & rs.Item("NoOfItems") & ")")
                        End Select
                    Next
                End If
                ' The last template, ReportID 2, is cloned the same way.
                rs.Open("Select * from tblReportXML where REportID=2 ")
                If Not rs.eof Then
                    For x As Integer = 2 To 1008
                        Select Case x
                            Case 2 To 6, 14, 15, 44, 1005, 1006
                                Sql.Execute(" INSERT INTO [tblReportXML]            ([ReportName]           ,[ReportData]           ,[DesignData]           ,[ItemCaptionSize]           ,[ItemCaptionBold]           ,[PaperWidth]           ,[PaperHeight]           ,[TopMargin]           ,[BottomMargin]           ,[LeftMargin]           ,[RightMargin]           ,[TopBorder]           ,[BottomBorder]           ,[LeftBorder]           ,[RightBorder]           ,[blnItemLeftBorder]           ,[blnItemRightBorder]           ,[blnItemTopBorder]           ,[blnItemBottomBorder]           ,[vchtypeID]           ,[DesignerHeight]           ,[NoOfItems])                    VALUES ('" & Replace(rs.Item("ReportName"), "'", "''") & "','" & Replace(rs.Item("ReportData"), "'", "''") & "','" & Replace(rs.Item("DesignData"), "'", "''") & "','" & rs.Item("ItemCaptionSize") & "','" & rs.Item("ItemCaptionBold") & "','" & rs.Item("PaperWidth") & "','" & rs.Item("PaperHeight") & "','" & rs.Item("TopMargin") & "','" & rs.Item("BottomMargin") & "','" & rs.Item("LeftMargin") & "','" & rs.Item("RightMargin") & "','" & rs.Item("TopBorder") & "','" & rs.Item("BottomBorder") & "','" & rs.Item("LeftBorder") & "','" & rs.Item("RightBorder") & "'," & IIf(rs.Item("blnItemLeftBorder") = "True", 1, 0) & "," & IIf(rs.Item("blnItemRightBorder") = "True", 1, 0) & "," & IIf(rs.Item("blnItemTopBorder") = "True", 1, 0) & "," & IIf(rs.Item("blnItemBottomBorder") = "True", 1, 0) & "," & x & "," & rs.Item("DesignerHeight") & "," & rs.Item("NoOfItems") & ")")
                        End Select
                    Next
                End If

            End If
            ' This line runs only on the normal path; the Catch restores the cursor after an
            ' error.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' An error stops the remaining inserts, restores the cursor and shows the error. Rows inserted
            ' before the error stay in place.
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' If a row with the same VchTypeID and SettingsName already exists, it keeps its BlnEnabled,
    ''' so blnEnabled applies only to newly inserted rows.
    ''' </summary>
    Private Sub updatevchtypeGenSettings(vchtypeID As Long, SettingsName As String, SettingsDescription As String, Optional ByVal blnEnabled As Boolean = False)
        Dim sql As New sqlControl
        ' Any error from either statement is caught and dropped, so the caller gets no sign that
        ' the setting was not saved.
        Try
            ' Setting BlnEnabled to itself changes no data. The statement runs only so that
            ' RecordCount shows whether a matching row exists. For vchtypeID 7 and the name A'B,
            ' the condition becomes VchTypeID=7 and SettingsName='A''B'.
            sql.Execute("update tblvchtypeGenSettings set BlnEnabled=BlnEnabled where VchTypeID=" & Val(vchtypeID) & " and SettingsName='" & Replace(SettingsName, "'", "''") & "'")
            ' A count of zero is taken to mean the setting is absent, so it is inserted. Any other
            ' count leaves the table as it was.
            If sql.RecordCount = 0 Then
                ' The new row stores BlnEnabled as 1 or 0 from blnEnabled, and UserID is always 1.
                sql.Execute("INSERT INTO [dbo].[tblvchtypeGenSettings] ([VchTypeID],[SettingsName],[SettingsDescription],[BlnEnabled],[UserID]) VALUES( " & Val(vchtypeID) & ",'" & Replace(SettingsName, "'", "''") & "', '" & Replace(SettingsDescription, "'", "''") & "', " & Val(IIf(blnEnabled = True, 1, 0)) & ",1)")
            End If
        Catch ex As Exception

        End Try

    End Sub


End Class
