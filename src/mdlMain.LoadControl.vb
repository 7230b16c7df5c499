' Fills a Windows Forms control with the rows a SQL query returns, choosing what to do from the
' control's runtime type name. A sqlControl runs the query, and the target is cleared unless
' appending was asked for. The rows then become list view columns and items, text box
' auto-complete entries, grid rows or a bound view, or list and combo items wrapped in MyList.
' Every control member is reached late-bound, so a member the control lacks fails only at run time
' and lands in the error handler.
Imports DCSCustomControls

Partial Module mdlMain


#Region "Functions"

    Public Sub loadcontrol(ByVal ctl As Object, _
                  ByVal Query As String, _
                  Optional ByVal blnProgress As Boolean = False, _
                  Optional ByVal BlnAppendToCurrent As Boolean = False, _
                  Optional ByVal BlnAutoComplete As Boolean = True, _
                  Optional ByVal BlnFastFill As Boolean = False)

        ' Any runtime error below, including a late-bound call the control cannot answer, jumps to
        ' the handler, which shows a message box; the caller never receives the error.
        On Error GoTo errHandler
        ' -- supports for combo,list,grid,textbox (auto-complete) only for condition data >0
        ' -- from '  and doesn't support tran

        Dim c As New sqlControl

        c.Open(Query)

        ' Clearing happens before the row count check, so a query with no rows still empties the
        ' control unless appending was requested.
        If Not BlnAppendToCurrent Then

            If TypeName(ctl) = "ComboBox" Then
                ctl.datasource = Nothing
                ctl.items.Clear()
            End If
            If TypeName(ctl) = "ComboBoxDCS" Then
                ctl.datasource = Nothing
                ctl.items.Clear()
            End If

            If TypeName(ctl) = "ListView" Then
                ctl.Items.Clear()
            End If

            If TypeName(ctl) = "ListBox" Then
                ctl.Items.Clear()
            End If

            If TypeName(ctl) = "ListBoxCust" Then
                ctl.Items.Clear()
            End If


            If TypeName(ctl) = "DataGridView" Then ctl.DataSource = Nothing : ctl.Refresh()

        End If


        If Not c.RecordCount > 0 Then Exit Sub

        If blnProgress Then
        End If

        If c.RecordCount > 0 Then
            Dim intCtr As Integer

            If TypeName(ctl) = "ListView" Then
                ctl.Columns.Clear()
                ' One list view column per query field, each 100 pixels wide, using the field name
                ' as both key and header.
                For intCtr = 0 To c.FieldCount - 1
                    ctl.Columns.Add(c.FieldName(intCtr).ToString, c.FieldName(intCtr).ToString, 100)
                Next 'intCTR

                ctl.Items.Clear()
                Do While Not c.eof
                    ' The first field becomes the item key and the second its text, so the query
                    ' needs at least two columns; fields from index 2 on are added as subitems of
                    ' the item just added.
                    ctl.Items.Add(c.fields(0).ToString, c.fields(1).ToString, "")
                    For intCtr = 2 To c.sqlDT.Columns.Count - 1
                        ctl.Items((ctl.Items.Count) - 1).SubItems.Add(c.fields(intCtr).ToString)
                    Next 'intCtr
                    c.MoveNext()
                Loop
            ElseIf TypeName(ctl) = "TextBox" Or TypeName(ctl) = "TextBoxDCS" Then

                ctl.AutoCompleteMode = Windows.Forms.AutoCompleteMode.SuggestAppend
                ctl.AutoCompleteSource = Windows.Forms.AutoCompleteSource.CustomSource
                ' TextBoxDCS only gets its auto-complete mode set here; its custom source is left
                ' unfilled.
                If TypeName(ctl) = "TextBoxDCS" Then Exit Sub


                For Each rw In c.sqlDT.Rows
                    ' Suggestions come from the second column of each row.
                    ctl.AutoCompleteCustomSource.Add(rw.Item(1).ToString)
                Next


            ElseIf TypeName(ctl) = "DataGridView" Then
                Dim lngGridWidth As Double = ctl.Width
                ctl.columns.clear()
                If BlnAppendToCurrent = False Then
                    ctl.DataSource = Nothing
                End If

                If BlnFastFill = False Then

                    ' The grid width is shared evenly between fields, e.g. a 600-pixel grid with 4
                    ' fields gives 150 per column.
                    lngGridWidth = Val(lngGridWidth / c.FieldCount)

                    ctl.Columns.Add("SlNo", "SlNo")

                    For intCtr = 0 To c.sqlDT.Columns.Count - 1
                        ctl.Columns.Add(c.sqlDT.Columns(intCtr).Caption, c.sqlDT.Columns(intCtr).Caption)
                        ctl.Columns(intCtr).Width = lngGridWidth

                        ctl.Columns(intCtr).ReadOnly = True

                        Select Case c.sqlDT.Columns(intCtr).DataType.Name
                            Case "Decimal", "Boolean", "Int32", "Double"
                        End Select

                    Next

                    ' The array has Columns.Count + 1 slots because VB bounds are inclusive: slot
                    ' 0 holds the row number and the data is shifted up one, e.g. 3 columns give
                    ' Row(0) to Row(3).
                    Dim Row(c.sqlDT.Columns.Count) As String
                    ctl.Columns(0).Width = 30

                    For Each rw In c.sqlDT.Rows
                        For intCtr = 0 To c.sqlDT.Columns.Count - 1
                            Row(intCtr + 1) = rw.Item(intCtr).ToString
                            ' The row number is the grid's row count before this row is added.
                            Row(0) = ctl.rows.count
                        Next
                        ctl.Rows.Add(Row)
                    Next

                    ctl.Columns(intCtr).Width = lngGridWidth
                Else
                    ' Fast fill binds the table's default view instead of copying rows, and hides
                    ' the first column when there is more than one.
                    ctl.DataSource = c.sqlDT.DefaultView
                    If ctl.columns.count > 1 Then
                        ctl.columns(0).visible = False
                    End If
                End If

            ElseIf TypeName(ctl) = "ListBoxDCS" Or TypeName(ctl) = "ListBox" Or TypeName(ctl) = "CheckedListBox" Or TypeName(ctl) = "CheckedListBoxDCS" Then
                ctl.Items.Clear()
                For Each rw In c.sqlDT.Rows
                    ' Each item wraps column 1, then column 0, of its row in a MyList.
                    ctl.items.Add(New MyList(rw.Item(1).ToString, rw.Item(0).ToString))
                Next
                ctl.Selectedindex = 0
            Else
                ' Auto-complete is reset first so that only editable ComboBox or ComboBoxDCS
                ' targets get it switched back on.
                ctl.AutoCompleteMode = Windows.Forms.AutoCompleteMode.None
                ctl.AutoCompleteSource = Windows.Forms.AutoCompleteSource.None

                If BlnAutoComplete Then

                    If ctl.DropDownStyle <> Windows.Forms.ComboBoxStyle.DropDownList Then
                        If TypeName(ctl) = "ComboBox" Or TypeName(ctl) = "ComboBoxDCS" Then
                            ctl.AutoCompleteMode = Windows.Forms.AutoCompleteMode.SuggestAppend
                            ctl.AutoCompleteSource = Windows.Forms.AutoCompleteSource.ListItems
                        End If

                    End If
                End If

                If TypeName(ctl) = "ComboBox" Then
                    For Each rw In c.sqlDT.Rows
                        ctl.items.Add(New MyList(rw.Item(1).ToString, rw.Item(0).ToString))
                    Next
                ElseIf TypeName(ctl) = "ComboBoxDCS" Then
                    For Each rw As DataRow In c.sqlDT.Rows
                        ' The MyList arguments depend on the column count. For a two-column row
                        ' ("5", "Red") the item is MyList("Red", 5), since Val turns column 0 into
                        ' a number. With one column, that column is used for both. With three or
                        ' more, column 2 is passed as a third argument.
                        If c.sqlDT.Columns.Count = 1 Then
                            ctl.items.Add(New MyList(rw.Item(0).ToString, Val(rw.Item(0).ToString)))
                        ElseIf c.sqlDT.Columns.Count = 2 Then
                            ctl.items.Add(New MyList(rw.Item(1).ToString, Val(rw.Item(0).ToString)))
                        ElseIf c.sqlDT.Columns.Count >= 3 Then
                            ctl.items.Add(New MyList(rw.Item(1).ToString, Val(rw.Item(0).ToString), rw.Item(2).ToString))
                        End If
                    Next
                End If


                ' Selects the first item; the earlier row count check ensures at least one row was
                ' read.
                ctl.Selectedindex = 0
            End If

        End If

Exit Sub
errHandler:

        ' The error text is shown as a critical message and the sub then ends quietly.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        Exit Sub

    End Sub


#End Region



End Module
