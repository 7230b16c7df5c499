' Builds and toggles the designer's report textboxes from checked lists. PlaceItemControls turns a
' query's columns into hidden body textboxes laid side by side, and into hidden footer totals for
' numeric columns; PlaceControls does the same for the header or footer list entries. Checking or
' unchecking an entry in chkFields, chkTotalFields, chkHeader or chkFooter then shows or hides the
' textbox whose name is a prefix plus that entry, and attaches or detaches its key and focus
' handlers (plus size and mouse handlers for body fields). A list's Tag set to "PlacingControls"
' is the shared flag that makes its ItemCheck handler return at once while placement fills the
' lists, so placement has to run before entries are toggled. ReorderItemList returns the visible
' body textboxes ordered by their Left edge.
Partial Public Class frmReportDesigner
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets the Handles clauses below bind each list's ItemCheck, and checking entries
    ''' in these lists is what shows or hides the matching textboxes on the design panels.
    ''' </summary>
    Friend WithEvents chkHeader As DCSCustomControls.CheckedListBoxDCS
    Friend WithEvents chkFields As DCSCustomControls.CheckedListBoxDCS
    Friend WithEvents chkTotalFields As DCSCustomControls.CheckedListBoxDCS

    ''' <summary>
    ''' Query helper reused by PlaceItemControls; after Open it supplies the end-of-data flag,
    ''' column count, column names and the result DataTable that placement reads.
    ''' </summary>
    Dim mrs As New sqlControl

    ''' <summary>
    ''' Shows or hides the body textbox named "txtFields" plus the entry's name; e.NewValue is read
    ''' because ItemCheck reports the state about to be applied, before the list's own check state
    ''' changes.
    ''' </summary>
    Private Sub chkFields_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles chkFields.ItemCheck

        Try
            'Do not run unless it is Active, otherwise it would override other codes
            If chkFields.Tag = "PlacingControls" Then Exit Sub

            ' A checked entry gets keyboard, resize, mouse and focus handlers so the shown box can
            ' be edited and moved; unchecking detaches the same handlers so the hidden box stops
            ' reacting.
            If e.NewValue = CheckState.Checked Then
                pnlBody.Controls("txtFields" & chkFields.ItemName(e.Index)).Visible = True

                With pnlBody.Controls("txtFields" & chkFields.ItemName(e.Index))
                    AddHandler .KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf Me.ReportItemTextBox_KeyDown)
                    AddHandler .SizeChanged, New System.EventHandler(AddressOf Me.ReportItemTextBox_SizeChanged)
                    AddHandler .MouseUp, New System.Windows.Forms.MouseEventHandler(AddressOf Me.ReportItemTextBox_MouseUp)
                    AddHandler .GotFocus, AddressOf Me.txtGotFocus
                    AddHandler .LostFocus, AddressOf Me.txtLostFocus
                End With
            Else
                pnlBody.Controls("txtFields" & chkFields.ItemName(e.Index)).Visible = False

                With pnlBody.Controls("txtFields" & chkFields.ItemName(e.Index))
                    RemoveHandler .KeyDown, AddressOf ReportItemTextBox_KeyDown
                    RemoveHandler .SizeChanged, AddressOf ReportItemTextBox_SizeChanged
                    RemoveHandler .MouseUp, AddressOf ReportItemTextBox_MouseUp
                    RemoveHandler .GotFocus, AddressOf Me.txtGotFocus
                    RemoveHandler .LostFocus, AddressOf Me.txtLostFocus
                End With
            End If

            ' Both branches end by re-laying out the body textboxes after the visibility change.
            AlignItemTextBox()

        Catch ex As Exception
            ' A failure, such as no textbox with the expected name so the lookup yields Nothing,
            ' is shown as a message and the toggle stops there.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the visible ReportItemTextBoxDCS controls of pnlBody in ascending Left order, adding
    ''' one per pass: starting from the control at index i, the inner scan moves the pick to any
    ''' unlisted visible item whose Left is less than or equal to the current pick, so it ends on
    ''' the leftmost unlisted item (on equal Left, the later one in collection order).
    ''' </summary>
    Private Function ReorderItemList() As List(Of ReportItemTextBoxDCS)
        Try
            Dim ctrl As Integer = pnlBody.Controls.Count
            Dim ctrlName As String = ""
            Dim ob As New ReportItemTextBoxDCS
            Dim fx As New ReportItemTextBoxDCS
            Dim fxs As New List(Of ReportItemTextBoxDCS)
            Dim x As Double = 0
            Dim fnd As Boolean = False
            Dim i As Integer = 0
            Dim nxtLoop As Boolean = False

            If ctrl > 0 Then
                x = 0
                ' The upper bound is fixed when the loop starts, and VB lets the body change i,
                ' which the revisit step relies on.
                For i = 0 To pnlBody.Controls.Count - 1
                    ' When the previous pass picked a control other than the one at index i, the
                    ' same index is visited again so that control still gets its turn. Example: A
                    ' (Left 200), B (5), C (100) in that order; index 0 adds B, is revisited to
                    ' add C, then again to add A, and indexes 1 and 2 are already listed, giving
                    ' B, C, A.
                    If nxtLoop Then i -= 1

                    If TypeOf pnlBody.Controls(i) Is ReportItemTextBoxDCS Then
                        nxtLoop = False
                        ob = pnlBody.Controls(i)
                        fnd = False

                        If ob.Visible Then
                            fx = Nothing

                            ' Controls already in the result are skipped, so each appears once.
                            If Not fxs Is Nothing Then fx = fxs.Find(Function(a) a.Name = ob.Name)

                            If fx Is Nothing Then
                                'Check Left of other Items to See which one is less than current and order by
                                For Each fx2 As Control In pnlBody.Controls
                                    If TypeOf fx2 Is ReportItemTextBoxDCS Then
                                        If fx2.Visible Then
                                            ' Because of >= the start control is compared with
                                            ' itself too, so fnd becomes True for any visible
                                            ' unlisted start control, and ties move the pick to
                                            ' the later control.
                                            If ob.Left >= fx2.Left Then
                                                fx = Nothing
                                                If Not fxs Is Nothing Then fx = fxs.Find(Function(a) a.Name = fx2.Name)

                                                If fx Is Nothing Then
                                                    ' nxtLoop is set whenever the pick moves to a
                                                    ' different control, which triggers the revisit of
                                                    ' index i at the top of the loop.
                                                    If Not ob Is fx2 Then nxtLoop = True

                                                    ob = fx2
                                                    fnd = True
                                                End If
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    End If
                    If fnd Then
                        If fxs Is Nothing Then fxs = New List(Of ReportItemTextBoxDCS)

                        fxs.Add(ob)
                    End If
                Next
            End If

            Return fxs
        Catch ex As Exception
            ' On an exception the message is shown and the function ends without a Return, so the
            ' caller gets Nothing.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try


    End Function

    ''' <summary>
    ''' Rebuilds chkFields and chkTotalFields from the columns returned by sql, creating one hidden
    ''' body textbox per column and one hidden footer total per numeric column.
    ''' </summary>
    Private Sub PlaceItemControls(ByVal section As clsReportControls.Sections, ByVal sql As String)
        Try

            'Do not run unless it is Active, otherwise it would override other codes
            chkFields.Tag = "PlacingControls"
            ' Both lists are flagged first so ItemCheck events raised while they are refilled
            ' return without touching the panels.
            chkTotalFields.Tag = "PlacingControls"

            mrs.Open(sql)
            'Exit if No Fields Returned
            If mrs.eof Then Exit Sub
            ' With no rows or no columns, the lists and textboxes are not rebuilt.
            If mrs.FieldCount <= 0 Then Exit Sub

            'Checklist Box for Fields
            Dim txtField As New ReportItemTextBoxDCS
            Dim txtTotal As New ReportTextBoxDCS

            'Draw Controls
            Dim w As Double = (pnlBody.Width - 10) / mrs.FieldCount
            ' Columns share the body width less 10 evenly, starting at 5; for example an 810-wide
            ' panel with 4 columns gives width 200 and Left values 5, 205, 405 and 605.
            Dim l As Double = 5
            chkFields.Items.Clear()
            chkTotalFields.Items.Clear()

            For i = 0 To mrs.FieldCount - 1

                'Checklist Box for Fields
                chkFields.AddItem(mrs.FieldName(i), i, mrs.FieldName(i))

                txtField = New ReportItemTextBoxDCS
                txtField.Parent = pnlBody
                ' The "txtFields" prefix plus the entry name is how chkFields_ItemCheck finds this
                ' box later, so the two must stay in step.
                txtField.Name = "txtFields" & chkFields.ItemName(i).ToString
                txtField.Text = chkFields.ItemDataString(i).ToString
                txtField.Tag = chkFields.ItemDataString(i).ToString
                txtField.Top = 0
                txtField.Height = pnlBody.Height - 10
                txtField.Width = w
                txtField.Left = l
                txtField.BringToFront()
                txtField.ReadOnly = False
                txtField.BorderStyle = BorderStyle.None
                txtField.AutoSize = False
                ' Setting Parent already placed the box in pnlBody, so it is removed and added
                ' again and ends up in the collection once.
                If pnlBody.Contains(txtField) Then pnlBody.Controls.Remove(txtField)
                pnlBody.Controls.Add(txtField)

                'Keep Hidden
                txtField.Visible = False

                'Total Field Placement
                If mrs.sqlDT.AsEnumerable.ElementAtOrDefault(0).Table.Columns.Item(i).DataType.ToString Is Nothing = False Then
                    ' Only columns of these types get a total; the type comes from column i of the
                    ' result table, reached through the table of its first row.
                    If mrs.sqlDT.AsEnumerable.ElementAtOrDefault(0).Table.Columns.Item(i).DataType.ToString = "System.Double" Or
                        mrs.sqlDT.AsEnumerable.ElementAtOrDefault(0).Table.Columns.Item(i).DataType.ToString = "System.Decimal" Or
                        mrs.sqlDT.AsEnumerable.ElementAtOrDefault(0).Table.Columns.Item(i).DataType.ToString = "System.integer" Or
                        mrs.sqlDT.AsEnumerable.ElementAtOrDefault(0).Table.Columns.Item(i).DataType.ToString = "System.Int32" Or
                        mrs.sqlDT.AsEnumerable.ElementAtOrDefault(0).Table.Columns.Item(i).DataType.ToString = "System.Int64" Then
                        ' chkTotalFields holds only numeric columns, so its entry positions differ
                        ' from the column index i; its ItemCheck handler therefore builds the box
                        ' name from the entry itself.
                        chkTotalFields.AddItem(mrs.FieldName(i), i, mrs.FieldName(i))

                        txtTotal = New ReportTextBoxDCS
                        txtTotal.Parent = pnlPageFooter
                        txtTotal.Name = "txtTotal" & chkFields.ItemName(i)
                        ' The text is a report expression summing this column over the DSSales
                        ' dataset; Tag keeps the same expression.
                        txtTotal.Text = "=Sum(Fields!" & chkFields.ItemDataString(i) & ".Value,""DSSales"")"
                        txtTotal.Tag = "=Sum(Fields!" & chkFields.ItemDataString(i) & ".Value,""DSSales"")"
                        txtTotal.Top = 0
                        txtTotal.Height = pnlPageFooter.Height - 10
                        ' Sharing w and l with the body box puts each total directly under its
                        ' column.
                        txtTotal.Width = w
                        txtTotal.Left = l
                        txtTotal.BringToFront()
                        txtTotal.ReadOnly = False
                        txtTotal.BorderStyle = BorderStyle.None
                        txtTotal.AutoSize = False
                        If pnlPageFooter.Contains(txtTotal) Then pnlPageFooter.Controls.Remove(txtTotal)
                        pnlPageFooter.Controls.Add(txtTotal)

                        'Keep Hidden
                        txtTotal.Visible = False
                    End If
                End If

                ' Advancing for every column, numeric or not, keeps body boxes and totals aligned
                ' in column order.
                l += w
            Next

            'Do not run unless it is Active, otherwise it would override other codes
            chkFields.Tag = ""
            chkTotalFields.Tag = ""

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Creates one hidden textbox per entry of the header or footer list on the matching panel,
    ''' named "txtHeader" or "txtFooter" plus the entry name; any other section leaves chkX Nothing
    ''' and exits.
    ''' </summary>
    Private Sub PlaceControls(ByVal section As clsReportControls.Sections)
        Try
            'Get Header/Footer Text
            Dim chkX As DCSCustomControls.CheckedListBoxDCS = Nothing
            Dim pnl As ReportPanelDCS = Nothing
            Dim tName As String = "txtHeader"

            'Do not run unless it is Active, otherwise it would override other codes
            chkHeader.Tag = "PlacingControls"
            ' Both the header and footer lists are flagged, since either one may be the list being
            ' filled.
            chkFooter.Tag = "PlacingControls"


            If section = clsReportControls.Sections.PageHeader Then
                chkX = chkHeader
                pnl = pnlPageHeader
                tName = "txtHeader"
            ElseIf section = clsReportControls.Sections.PageFooter Then
                chkX = chkFooter
                pnl = pnlPageFooter
                tName = "txtFooter"
            End If

            If chkX Is Nothing Then Exit Sub

            Dim txtHeader As New ReportTextBoxDCS

            'Draw Items
            For i = 0 To chkX.Items.Count - 1
                ' A fresh box is made for every entry, so each gets its own name and position.
                txtHeader = New ReportTextBoxDCS
                txtHeader.Parent = pnl
                txtHeader.Name = tName & chkX.ItemName(i).ToString
                txtHeader.Text = chkX.ItemDataString(i).ToString
                txtHeader.Tag = chkX.ItemDataString(i).ToString
                txtHeader.Top = 0
                txtHeader.BringToFront()
                txtHeader.ReadOnly = False
                txtHeader.BorderStyle = BorderStyle.None
                txtHeader.AutoSize = False
                If pnl.Contains(txtHeader) Then pnl.Controls.Remove(txtHeader)
                pnl.Controls.Add(txtHeader)

                'Keep Hidden
                txtHeader.Visible = False

            Next

            'Do not run unless it is Active, otherwise it would override other codes
            chkX.Tag = ""
            chkTotalFields.Tag = ""

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Total boxes get only key and focus handlers, unlike body fields. A box lying past the
    ''' footer's edge on an axis is pulled back to 0 on that axis; for example Left 900 in a
    ''' 600-wide footer becomes 0.
    ''' </summary>
    Private Sub chkTotalFields_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles chkTotalFields.ItemCheck

        Try
            'Do not run unless it is Active, otherwise it would override other codes
            If chkTotalFields.Tag = "PlacingControls" Then Exit Sub

            If e.NewValue = CheckState.Checked Then
                ' The name is built from the entry's data string, matching the "txtTotal" names
                ' given in PlaceItemControls.
                pnlPageFooter.Controls("txtTotal" & chkTotalFields.ItemDataString(e.Index)).Visible = True

                With pnlPageFooter.Controls("txtTotal" & chkTotalFields.ItemDataString(e.Index))
                    'Adjust Position if out of panel
                    If .Left > pnlPageFooter.Width Then .Left = 0
                    If .Top > pnlPageFooter.Height Then .Top = 0
                    .BringToFront()
                    .BackColor = Color.Gray

                    AddHandler .KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf Me.ReportItemTextBox_KeyDown)
                    AddHandler .GotFocus, AddressOf Me.txtGotFocus
                    AddHandler .LostFocus, AddressOf Me.txtLostFocus

                End With
            Else
                pnlPageFooter.Controls("txtTotal" & chkTotalFields.ItemDataString(e.Index)).Visible = False

                With pnlPageFooter.Controls("txtTotal" & chkTotalFields.ItemDataString(e.Index))
                    RemoveHandler .KeyDown, AddressOf ReportItemTextBox_KeyDown
                    RemoveHandler .GotFocus, AddressOf Me.txtGotFocus
                    RemoveHandler .LostFocus, AddressOf Me.txtLostFocus
                End With
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub chkHeader_ControlRemoved(sender As Object, e As ControlEventArgs) Handles chkHeader.ControlRemoved

    End Sub

    ''' <summary>
    ''' Finds the textbox for the toggled header entry, or creates one at 0,0 in pnlPageHeader, then
    ''' applies the new check state: shown, gray and wired when checked; hidden, white and unwired
    ''' otherwise. Returns that control, or a fresh unattached textbox when the list is being filled
    ''' or an error occurs.
    ''' </summary>
    Private Function AddHeaderControl(sender As Object, e As ItemCheckEventArgs) As ReportTextBoxDCS
        Dim ret As New ReportTextBoxDCS

        Try
            'Do not run unless it is Active, otherwise it would override other codes
            If chkHeader.Tag = "PlacingControls" Then Return ret

            Dim cOK As Control = Nothing
            ' Find also searches nested controls; only a control whose Name equals the key is
            ' kept, and if several match, the last one is used.
            Dim cS() As Control = pnlPageHeader.Controls.Find("txtHeader" & chkHeader.ItemName(e.Index), True)
            For i = 0 To UBound(cS)
                If cS(i).Name = "txtHeader" & chkHeader.ItemName(e.Index) Then
                    cOK = cS(i) : With cOK

                        'Adjust Position if out of panel
                        If .Left > pnlPageHeader.Width Then .Left = 0
                        If .Top > pnlPageHeader.Height Then .Top = 0
                        .BringToFront()
                        .BackColor = Color.Gray

                    End With
                End If
            Next

            Dim txtHeader As New ReportTextBoxDCS

            ' Unchecking an entry that has no box yet still creates one, which the branch below
            ' then hides.
            If cOK Is Nothing Then
                'Draw Header
                With txtHeader
                    .Parent = pnlPageHeader
                    .Name = "txtHeader" & chkHeader.ItemName(e.Index)
                    .Text = chkHeader.ItemDataString(e.Index)
                    .Tag = chkHeader.ItemDataString(e.Index)
                    .Top = 0
                    .Left = 0
                    .BringToFront()
                    .ReadOnly = False
                    .BorderStyle = BorderStyle.None
                    .AutoSize = False
                    .BackColor = Color.Gray
                    pnlPageHeader.Controls.Add(txtHeader)
                    .Visible = True
                End With

                cOK = txtHeader
            End If

            ' The state branch runs for found and new boxes alike, so a found box's gray color is
            ' reset to white when it is unchecked.
            If e.NewValue = CheckState.Checked Then
                cOK.Visible = True
                cOK.BackColor = Color.Gray

                AddHandler cOK.KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf Me.ReportItemTextBox_KeyDown)
                AddHandler cOK.GotFocus, AddressOf Me.txtGotFocus
                AddHandler cOK.LostFocus, AddressOf Me.txtLostFocus
            Else
                cOK.Visible = False
                cOK.BackColor = Color.White

                RemoveHandler cOK.KeyDown, AddressOf ReportItemTextBox_KeyDown
                RemoveHandler cOK.GotFocus, AddressOf Me.txtGotFocus
                RemoveHandler cOK.LostFocus, AddressOf Me.txtLostFocus
            End If
            ret = cOK
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
            Return ret
        End Try
        Return ret
    End Function


    Private Sub chkHeader_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles chkHeader.ItemCheck

        ' The returned textbox is not needed here.
        AddHeaderControl(sender, e)
    End Sub

    ''' <summary>
    ''' Follows the same find-or-create flow as AddHeaderControl, but for pnlPageFooter and without
    ''' returning a value. Only a box that already exists is turned gray; toggling then changes
    ''' visibility and handlers but not color.
    ''' </summary>
    Private Sub chkFooter_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles chkFooter.ItemCheck

        Try
            'Do not run unless it is Active, otherwise it would override other codes
            If chkFooter.Tag = "PlacingControls" Then Exit Sub

            Dim cOK As Control = Nothing
            Dim cS() As Control = pnlPageFooter.Controls.Find("txtFooter" & chkFooter.ItemName(e.Index), True)
            For i = 0 To UBound(cS)
                If cS(i).Name = "txtFooter" & chkFooter.ItemName(e.Index) Then
                    cOK = cS(i) : With cOK

                        'Adjust Position if out of panel
                        If .Left > pnlPageFooter.Width Then .Left = 0
                        If .Top > pnlPageFooter.Height Then .Top = 0
                        .BringToFront()
                        .BackColor = Color.Gray

                    End With
                End If
            Next

            Dim txtFooter As New ReportTextBoxDCS

            ' A newly drawn footer box keeps its default background, unlike a new header box.
            If cOK Is Nothing Then
                'Draw Footer
                With txtFooter
                    .Parent = pnlPageFooter
                    .Name = "txtFooter" & chkFooter.ItemName(e.Index)
                    .Text = chkFooter.ItemDataString(e.Index)
                    .Tag = chkFooter.ItemDataString(e.Index)
                    .Top = 0
                    .Left = 0
                    .BringToFront()
                    .ReadOnly = False
                    .BorderStyle = BorderStyle.None
                    .AutoSize = False
                    .BringToFront()
                    pnlPageFooter.Controls.Add(txtFooter)
                    .Visible = True
                End With

                cOK = txtFooter
            End If

            If e.NewValue = CheckState.Checked Then
                cOK.Visible = True

                AddHandler cOK.KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf Me.ReportItemTextBox_KeyDown)
                AddHandler cOK.GotFocus, AddressOf Me.txtGotFocus
                AddHandler cOK.LostFocus, AddressOf Me.txtLostFocus
            Else
                cOK.Visible = False

                RemoveHandler cOK.KeyDown, AddressOf ReportItemTextBox_KeyDown
                RemoveHandler cOK.GotFocus, AddressOf Me.txtGotFocus
                RemoveHandler cOK.LostFocus, AddressOf Me.txtLostFocus
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try


    End Sub

End Class
