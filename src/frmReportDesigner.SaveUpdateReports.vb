' Saves the report currently open in the designer to the tblReportXML table, and its logo images
' through ImageSave. SaveUpdateReports reads the generated report file and the design file, turns
' the settings grid into extra column assignments, tries an UPDATE and falls back to an INSERT
' when no row changed. It then looks up the ReportID and stores grid rows 21 to 32 as images. The
' two helpers read and write whole text files, showing any error in a message box.
Imports System.Collections.Generic
Imports System.IO
Imports System.Text

Partial Public Class frmReportDesigner
    Inherits System.Windows.Forms.Form


    Private Async Function SaveUpdateReports() As Task
        Try


            ' A blank name gets one prompt; if the user cancels or enters nothing again, the save
            ' below is skipped.
            If mReportName = "" Then
                MsgBox("Cannot save with blank report name. Please enter a report name to continue.", MsgBoxStyle.Critical)

                mReportName = InputBox("Please enter a report name.", "Report Name")
                SetMyCaption()
            End If

            If mReportName <> "" Then
                ' Focus moves to the tab control before the formats are saved.
                tab.Focus()
                SaveReportFormats()
                Dim vReportData As String = GenerateReport()
                ' The string returned by GenerateReport is used as a file path, and the file's
                ' contents become the ReportData value.
                Dim vFileData As String = Await ReadFileAsync(vReportData)


                ''Get the text from file
                Dim vDesignXMLFileData As String = Await ReadFileAsync(FileNameDesign)

                Dim vSQL As String
                Dim vControl As New sqlControl
                Dim vFieldNames As String = ""
                Dim vFieldValues As String = ""
                Dim vFieldSQL As String = ""
                Dim vFieldPart1 As String = ""
                Dim vFieldPart2 As String = ""
                Dim vFieldPart3 As String = ""
                Dim vFieldParams As New List(Of KeyValuePair(Of String, String))

                ' Each grid row with a column name in cell 2 adds one column. For example, row 3
                ' named "Title" adds ",[Title]" to the names, ",@Field3" to the values, and
                ' ",[Title]=@Field3" to the SET list. The cell 1 value is bound as a parameter.
                For i As Integer = 0 To dgvSettings.RowCount - 1
                    If dgvSettings.Item(2, i).Value IsNot Nothing Then
                        ''If is not a logo field (21 - 32) then add else dont.
                        If (i >= 21 And i <= 32) Then
                            vFieldPart1 = ""
                            vFieldPart2 = ""
                            vFieldPart3 = ""
                        Else
                            ' Any "]" in the name is doubled, so "a]b" becomes "[a]]b]".
                            Dim vColumn As String = "[" & dgvSettings.Item(2, i).Value.ToString.Replace("]", "]]") & "]"
                            Dim vParamName As String = "@Field" & i
                            Dim vParamValue As String = Convert.ToString(dgvSettings.Item(1, i).Value)
                            vFieldPart1 = "," & vColumn
                            vFieldPart2 = "," & vParamName
                            vFieldPart3 = "," & vColumn & "=" & vParamName
                            vFieldParams.Add(New KeyValuePair(Of String, String)(vParamName, vParamValue))
                        End If

                        vFieldNames = vFieldNames & vFieldPart1
                        vFieldValues = vFieldValues & vFieldPart2
                        vFieldSQL = vFieldSQL & vFieldPart3
                    End If
                Next
                ' The SET fragments already begin with a comma, so they follow DesignData
                ' directly. mVchtypeID is placed into the text rather than bound.
                vSQL = "Update tblReportXML set isBarcode=0,ReportData=@ReportData, DesignData=@DesignData" & vFieldSQL & " Where reportname=@ReportName and VchtypeID=" & mVchtypeID & ""

                vControl.AddParam("@ReportData", vFileData)
                vControl.AddParam("@DesignData", vDesignXMLFileData)
                vControl.AddParam("@ReportName", mReportName)
                For Each vParam As KeyValuePair(Of String, String) In vFieldParams
                    vControl.AddParam(vParam.Key, vParam.Value)
                Next
                vControl.Execute(vSQL)

                ' If the UPDATE matched no row, the report is new. A fresh sqlControl is used so
                ' the INSERT starts with an empty parameter list.
                If vControl.RecordCount <= 0 Then
                    vControl = New sqlControl
                    vSQL = "Insert into tblReportXML(ReportName,VchtypeID,isBarcode,ReportData,DesignData" & vFieldNames & ") Values (@ReportName," & mVchtypeID & ",0,@ReportData,@DesignData" & vFieldValues & ")"

                    vControl.AddParam("@ReportData", vFileData)
                    vControl.AddParam("@DesignData", vDesignXMLFileData)
                    vControl.AddParam("@ReportName", mReportName)
                    For Each vParam As KeyValuePair(Of String, String) In vFieldParams
                        vControl.AddParam(vParam.Key, vParam.Value)
                    Next
                    vControl.Execute(vSQL)
                End If

                Dim vQ As New sqlControl
                ' Single quotes in the name are doubled because this lookup builds its SQL text
                ' directly.
                vQ.Open("Select ReportID From tblReportXML Where ReportName='" & mReportName.Replace("'", "''") & "' and VchtypeID=" & mVchtypeID)
                If Not vQ.eof Then
                    ''Save all the images.
                    For vI As Integer = 21 To 32
                        picTemp.Image = Nothing
                        ' An empty image cell is filled with the blank background resource, and
                        ' that image is written back into the grid.
                        If dgvSettings.Item(1, vI).Value Is Nothing Then
                            dgvSettings.Item(1, vI).Value = My.Resources.ReportBlankBGImage
                        End If
                        picTemp.Image = dgvSettings.Item(1, vI).Value
                        ' The image key joins the report name, the voucher type and the row's
                        ' name, e.g. "Sales" & 5 & "_" & "Logo" gives "Sales5_Logo". An update
                        ' result of zero or less causes an insert.
                        Dim vResult As Integer = ImageSave.UpdateImageBinary(vQ("ReportID"), mReportName & mVchtypeID & "_" & dgvSettings.Item(2, vI).Value, "ReportDesigner", picTemp)
                        If vResult <= 0 Then
                            ImageSave.SaveImageBinary(vQ("ReportID"), mReportName & mVchtypeID & "_" & dgvSettings.Item(2, vI).Value, "ReportDesigner", picTemp)
                        End If
                    Next
                End If

                vReportData = Nothing
                vFileData = Nothing
                vDesignXMLFileData = Nothing

            End If
        Catch ex As Exception
            MsgBox(ex.Message & " Designer")
            ' The message is shown first, then the exception goes to the caller.
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Overwrites the file with text plus a line terminator. Errors are shown in a message box and
    ''' not passed on.
    ''' </summary>
    Private Async Function WriteTextAsync(filePath As String, text As String) As Task
        Try
            Using sourceWriter As New StreamWriter(filePath)
                Await sourceWriter.WriteLineAsync(text)
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Function
    ''' <summary>
    ''' Returns all lines joined with no line breaks between them. Errors are shown and then
    ''' rethrown.
    ''' </summary>
    Private Async Function ReadFileAsync(filePath As String) As Task(Of String)
        Dim vStringBuilder As New StringBuilder
        Try


            Dim reader As StreamReader = New StreamReader(filePath)

            Dim fileText As String = Await reader.ReadLineAsync
            If fileText IsNot Nothing Then
                vStringBuilder.Append(fileText)
            End If
            While fileText IsNot Nothing

                fileText = Await reader.ReadLineAsync
                ' The last read returns Nothing, and appending it adds nothing.
                vStringBuilder.Append(fileText)
            End While

            reader.Close()
            Return vStringBuilder.ToString
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
            Throw
        End Try
    End Function


End Class
