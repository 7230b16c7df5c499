' A Windows form for entering an HSN code with its description, its goods-or-service kind and a
' grid of tax classes, each with optional slab ranges and an effective date. The Load handler
' fills the tax-class combo boxes and calls SetDgvAccounts, which appends a delete button and
' hidden slab columns to dgvTaxDetails. Loadwindow then either fills the form from the database
' for an existing code or clears it for a new one. Loadwindow writes into those hidden columns by
' name, so it depends on the Load handler having run first. F5 is routed to the save handler, and
' CheckDuplicateHSNTAXCLASS tests tblhsncode for a clashing code and description.
Partial Public Class frmHsnCode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mode passed to Loadwindow, kept for the rest of the form's life.
    ''' </summary>
    Dim MblnEditMode As Boolean
    ''' <summary>
    ''' Form-level query objects used by Loadwindow; CheckDuplicateHSNTAXCLASS declares its own
    ''' locals with the same names, which hide these.
    ''' </summary>
    Dim rs As New sqlControl
    Dim rs1 As New sqlControl

    ''' <summary>
    ''' blnEditMode is only read here, so passing it ByRef changes nothing for the caller. RefId is
    ''' the HSNID to load and is ignored when not in edit mode.
    ''' </summary>
    Public Sub Loadwindow(ByRef blnEditMode As Boolean, Optional ByVal RefId As Integer = 0)
        MblnEditMode = blnEditMode
        ' Resets the slab combo first so that a new entry, or a code with no header row, starts
        ' from the first item.
        cboSlabCheck.SelectedIndex = 0
        Try
            If MblnEditMode Then
                ' The RIGHT OUTER JOIN keeps the header row even when the code has no detail rows,
                ' and the isnull defaults then fill zeros and an empty tax name. For example, a
                ' code with no details produces one grid row with a blank tax class and every slab
                ' value at 0. Detail rows whose TaxClassID has no match in tblTaxClass drop out
                ' through the inner join.
                rs1.Open("select StockOrService,H.HSNID,HsnCode,HsnDecription,isnull(D.TaxClassID,0) as TaxclassId ,isnull(t.TaxName,'') as TaxClass ,isnull(D.ValueStartSB1,0) as ValueStartSB1 ," _
                            & "isnull(D.ValueStartSB2,0) as ValueStartSB2 , isnull(D.ValueStartSB3,0) as ValueStartSB3 , isnull(D.ValueStartSB4,0) as ValueStartSB4 ,isnull(D.ValueEndSB1,0) as ValueEndSB1 ," _
                            & "isnull(D.ValueEndSB2,0) as ValueEndSB2,isnull(D.ValueEndSB3,0) as ValueEndSB3,isnull(D.ValueEndSB4,0) as ValueEndSB4,isnull(D.TaxClassID1,0) as TaxClassID1,isnull(D.TaxClassID2,0) as TaxClassID2,isnull(D.TaxClassID3,0) as TaxClassID3,isnull(D.TaxClassID4,0) as TaxClassID4 ," _
                            & "isnull(D.blnslabsystem,0) as blnslabsystem, isnull(D.EffectiveDate,'') as EffectiveDate , Isnull(D.BlnEffectiveDate,0) as BlnEffectiveDate  " _
                            & " from  tblTaxClass T INNER JOIN  tblHSNCodeDetail D ON T.TaxClassID = D.TaxClassID RIGHT OUTER JOIN  tblHSNCode H ON D.HSNID = H.HSNID where H.hsnid =" & RefId)
                If Not rs1.eof Then
                    txtHSNCode.Tag = rs1.fields("HSNID")
                    txtHSNCode.Text = rs1.fields("HsnCode")
                    txtHSNDescription.Text = rs1.fields("HsnDecription")
                    ' Uses the slab flag of the first detail row as the combo index, so 0 selects
                    ' the first item and 1 the second.
                    cboSlabCheck.SelectedIndex = rs1.fields("blnslabsystem")
                    cboGoodsService.SelectedItem = rs1.Item("StockOrService").ToString
                    ' A separate parameterised query reads the demo flag from the header table.
                    rs.AddParam("@HSNID", RefId)
                    rs.Open("Select DEMOHSNID From tblHsnCode Where HSNID=@HSNID")
                    ' A null DEMOHSNID becomes "" after concatenation, and Val gives 0, so the box
                    ' stays unticked; only the value 1 ticks it.
                    chkDemo.Checked = IIf(Val(rs!DEMOHSNID & "") = 1, True, False)
                    ' i is both the record count and the grid row index. This holds only while the
                    ' grid starts empty, because Rows.Add appends and Rows(i) counts from 0.
                    Dim i As Integer = 0
                    While Not rs1.eof
                        dgvTaxDetails.Columns("TaxClass").Visible = True
                        dgvTaxDetails.Rows.Add()
                        ' Only the first tax row has its effective-date cells locked; every later
                        ' row can take a date.
                        If i = 0 Then
                            dgvTaxDetails.Rows(i).Cells("WithEffectFrom").ReadOnly = True
                            dgvTaxDetails.Rows(i).Cells("effectiveDate").ReadOnly = True
                        End If
                        dgvTaxDetails.Rows(i).Cells("TaxClass").Value = rs1.fields("TaxClass").ToString
                        ' The display name goes into Value and the numeric TaxClassID into the
                        ' cell's Tag.
                        dgvTaxDetails.Rows(i).Cells("TaxClass").Tag = rs1.fields("TaxClassID").ToString

                        If Val(rs1.fields("blnSlabSystem").ToString) = 1 Then
                            dgvTaxDetails.Rows(i).Cells("SlabSystem").Value = 1
                        Else
                            dgvTaxDetails.Rows(i).Cells("SlabSystem").Value = 0
                        End If

                        ' The date is parsed and shown in short format only when the flag is 1;
                        ' otherwise the tick is cleared and the date cell is left blank.
                        If Val(rs1.fields("blneffectiveDate").ToString) = 1 Then
                            dgvTaxDetails.Rows(i).Cells("WithEffectFrom").Value = 1
                            dgvTaxDetails.Rows(i).Cells("effectiveDate").Value = FormatDateTime(CDate(rs1.fields("effectiveDate").ToString), DateFormat.ShortDate)
                        Else
                            dgvTaxDetails.Rows(i).Cells("WithEffectFrom").Value = 0
                            dgvTaxDetails.Rows(i).Cells("effectiveDate").Value = ""
                        End If

                        ' Slab start and end values and their per-slab tax class IDs are copied as
                        ' text into the hidden columns created by SetDgvAccounts.
                        dgvTaxDetails.Rows(i).Cells("StartSB1").Value = rs1.fields("ValueStartSB1").ToString
                        dgvTaxDetails.Rows(i).Cells("StartSB2").Value = rs1.fields("ValueStartSB2").ToString
                        dgvTaxDetails.Rows(i).Cells("StartSB3").Value = rs1.fields("ValueStartSB3").ToString
                        dgvTaxDetails.Rows(i).Cells("StartSB4").Value = rs1.fields("ValueStartSB4").ToString

                        dgvTaxDetails.Rows(i).Cells("ENDSB1").Value = rs1.fields("ValueENDSB1").ToString
                        dgvTaxDetails.Rows(i).Cells("ENDSB2").Value = rs1.fields("ValueENDSB2").ToString
                        dgvTaxDetails.Rows(i).Cells("ENDSB3").Value = rs1.fields("ValueENDSB3").ToString
                        dgvTaxDetails.Rows(i).Cells("ENDSB4").Value = rs1.fields("ValueENDSB4").ToString

                        dgvTaxDetails.Rows(i).Cells("TaxClassID1").Value = rs1.fields("TaxClassID1").ToString
                        dgvTaxDetails.Rows(i).Cells("TaxClassID2").Value = rs1.fields("TaxClassID2").ToString
                        dgvTaxDetails.Rows(i).Cells("TaxClassID3").Value = rs1.fields("TaxClassID3").ToString
                        dgvTaxDetails.Rows(i).Cells("TaxClassID4").Value = rs1.fields("TaxClassID4").ToString
                        rs1.MoveNext()
                        i += 1
                    End While
                End If
            Else
                ' New entry: nothing is read from the database, and the inputs are reset instead.
                ClearControl()
            End If
            lblDcs.BackColor = Color.DarkBlue
            lblDcs.ForeColor = Color.WhiteSmoke
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The form sees F5 while a child control has focus only when KeyPreview is on.
    ''' </summary>
    Private Sub frmHsnCode_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.F5 Then
                cmdSave_Click(Me, e)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Sets the language, fills the combos and adds the extra grid columns. Loadwindow needs those
    ''' columns to exist before it runs.
    ''' </summary>
    Private Sub frmHsnCode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim objLanguage As New mylanguage
        Try
            objLanguage.SetLanguageinForm(Me)
            cboGoodsService.SelectedIndex = 0
            ' The four slab combos each get the full active tax-class rows, ordered by id; the
            ' single combo below gets only id and name.
            loadcontrol(cboTaxClass1, "Select distinct * from tbltaxclass where activestatus=1 order by TaxclassId", False, False, True, False)
            loadcontrol(cboTaxClass2, "Select distinct * from tbltaxclass where activestatus=1 order by TaxclassId", False, False, True, False)
            loadcontrol(cboTaxClass3, "Select distinct * from tbltaxclass where activestatus=1 order by TaxclassId", False, False, True, False)
            loadcontrol(cboTaxClass4, "Select distinct * from tbltaxclass where activestatus=1 order by TaxclassId", False, False, True, False)

            loadcontrol(cboTaxClass, "Select distinct  TaxclassId , Taxname from tbltaxclass where activestatus=1 order by TaxclassId", False, False, True, False)
            ' Defaults the effective date to the application's working date rather than the system
            ' clock.
            dtpEffectiveDate.Value = FormatDateTime(DCSApp.AppDate, DateFormat.ShortDate)
            SetDgvAccounts()
        Catch ex As Exception
            MsgBox(ex.Message)
            ' On any error, the styling below is skipped as well.
            Exit Sub
        End Try
        Dim changeStyle As New WindowStyles
        changeStyle.changewindowColor(Me)
        tlpGrid.BackColor = My.Settings.MyContrastColor
    End Sub
    ''' <summary>
    ''' Adds the delete button and twelve hidden read-only columns holding slab bounds and slab tax
    ''' classes.
    ''' </summary>
    Private Sub SetDgvAccounts()
        Try
            ' Runs only while the grid has its five designer columns; afterwards it has 18 (5 + 1
            ' button + 12 text), so later calls add nothing.
            If dgvTaxDetails.Columns.Count = 5 Then  'Where 5 is Number of Columns in datagridview
                Dim Del As New System.Windows.Forms.DataGridViewButtonColumn
                Del.Width = 10
                Del.UseColumnTextForButtonValue = True
                Del.FlatStyle = FlatStyle.Standard
                Del.CellTemplate.Style.BackColor = Color.Red
                Del.Text = "Delete"
                ' Inserting at ColumnCount appends, so the button lands at index 5, right after
                ' the designer columns.
                dgvTaxDetails.Columns.Insert(dgvTaxDetails.ColumnCount, Del)
                ' Set once the column is in: Mono sizes a DisplayedCells column on insert before the
                ' existing rows have its cell, and throws.
                Del.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                Dim D As New DataGridViewTextBoxColumn

                ' Loadwindow looks these cells up by Name, so the Name of each column is what must
                ' match those keys, not HeaderText or DataPropertyName.
                D.HeaderText = "StartSB1"
                D.DataPropertyName = "StartSB1"
                D.HeaderText = "StartSB1"
                D.Name = "StartSB1"
                D.ReadOnly = True
                D.Visible = False
                dgvTaxDetails.Columns.Add(D)
                Dim D1 As New DataGridViewTextBoxColumn
                D1.HeaderText = "StartSB2"
                D1.DataPropertyName = "StartSB2"
                D1.HeaderText = "StartSB2"
                D1.Name = "StartSB2"
                D1.ReadOnly = True
                D1.Visible = False
                dgvTaxDetails.Columns.Add(D1)
                Dim D2 As New DataGridViewTextBoxColumn
                D2.HeaderText = "StartSB4"
                D2.DataPropertyName = "StartSB4"
                D2.HeaderText = "StartSB4"
                D2.Name = "StartSB3"
                D2.ReadOnly = True
                D2.Visible = False
                dgvTaxDetails.Columns.Add(D2)
                Dim D3 As New DataGridViewTextBoxColumn
                D3.HeaderText = "StartSB4"
                D3.DataPropertyName = "StartSB4"
                D3.HeaderText = "StartSB4"
                D3.Name = "StartSB4"
                D3.ReadOnly = True
                D3.Visible = False
                dgvTaxDetails.Columns.Add(D3)

                Dim D4 As New DataGridViewTextBoxColumn
                D4.HeaderText = "ENDSB1"
                D4.DataPropertyName = "ENDSB1"
                D4.HeaderText = "ENDSB1"
                D4.Name = "ENDSB1"
                D4.ReadOnly = True
                D4.Visible = False
                dgvTaxDetails.Columns.Add(D4)
                Dim D5 As New DataGridViewTextBoxColumn
                D5.HeaderText = "ENDSB2"
                D5.DataPropertyName = "ENDSB2"
                D5.HeaderText = "ENDSB2"
                D5.Name = "ENDSB2"
                D5.ReadOnly = True
                D5.Visible = False
                dgvTaxDetails.Columns.Add(D5)
                Dim D6 As New DataGridViewTextBoxColumn
                D6.HeaderText = "ENDSB4"
                D6.DataPropertyName = "ENDSB4"
                D6.HeaderText = "ENDSB4"
                D6.Name = "ENDSB3"
                D6.ReadOnly = True
                D6.Visible = False
                dgvTaxDetails.Columns.Add(D6)
                Dim D7 As New DataGridViewTextBoxColumn
                D7.HeaderText = "ENDSB4"
                D7.DataPropertyName = "ENDSB4"
                D7.HeaderText = "ENDSB4"
                D7.Name = "ENDSB4"
                D7.ReadOnly = True
                D7.Visible = False
                dgvTaxDetails.Columns.Add(D7)

                Dim D8 As New DataGridViewTextBoxColumn
                D8.HeaderText = "TaxClassID1"
                D8.DataPropertyName = "TaxClassID1"
                D8.HeaderText = "TaxClassID1"
                D8.Name = "TaxClassID1"
                D8.ReadOnly = True
                D8.Visible = False
                dgvTaxDetails.Columns.Add(D8)

                Dim D9 As New DataGridViewTextBoxColumn
                D9.HeaderText = "TaxClassID2"
                D9.DataPropertyName = "TaxClassID2"
                D9.HeaderText = "TaxClassID2"
                D9.Name = "TaxClassID2"
                D9.ReadOnly = True
                D9.Visible = False
                dgvTaxDetails.Columns.Add(D9)

                Dim D10 As New DataGridViewTextBoxColumn
                D10.HeaderText = "TaxClassID4"
                D10.DataPropertyName = "TaxClassID4"
                D10.HeaderText = "TaxClassID4"
                D10.Name = "TaxClassID3"
                D10.ReadOnly = True
                D10.Visible = False
                dgvTaxDetails.Columns.Add(D10)

                Dim D11 As New DataGridViewTextBoxColumn
                D11.HeaderText = "TaxClassID4"
                D11.DataPropertyName = "TaxClassID4"
                D11.HeaderText = "TaxClassID4"
                D11.Name = "TaxClassID4"
                D11.ReadOnly = True
                D11.Visible = False
                dgvTaxDetails.Columns.Add(D11)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Returns every input to its empty state for a new entry and puts the cursor in the code box.
    ''' </summary>
    Private Sub ClearControl()
        Try
            txtHSNCode.Tag = 0
            txtHSNCode.Text = ""
            txtHSNDescription.Text = ""
            ' Setting SelectedIndex to 0 on an empty combo throws, so each combo reset is guarded
            ' by its item count.
            If cboGoodsService.Items.Count > 0 Then cboGoodsService.SelectedIndex = 0
            If cboSlabCheck.Items.Count > 0 Then cboSlabCheck.SelectedIndex = 0
            lblSlabSystem.Visible = False
            btnSlab.Visible = False
            txtValueEndSB1.Text = ""
            txtValueEndSB2.Text = ""
            txtValueEndSB3.Text = ""
            txtValueEndSB4.Text = ""
            txtValueStartSB1.Text = ""
            txtValueStartSB2.Text = ""
            txtValueStartSB3.Text = ""
            txtValueStartSB4.Text = ""
            If cboTaxClass1.Items.Count > 0 Then cboTaxClass1.SelectedIndex = 0
            If cboTaxClass2.Items.Count > 0 Then cboTaxClass2.SelectedIndex = 0
            If cboTaxClass3.Items.Count > 0 Then cboTaxClass3.SelectedIndex = 0
            If cboTaxClass4.Items.Count > 0 Then cboTaxClass4.SelectedIndex = 0
            ' Rows.Clear keeps the new-row placeholder when user row-adding is on, so the count
            ' below can still be 1.
            dgvTaxDetails.Rows.Clear()
            ' Locks the cells at positions 3 and 4 of the first row by index, much as Loadwindow
            ' locks the first row's effective-date cells by name.
            If dgvTaxDetails.Rows.Count > 0 Then
                dgvTaxDetails.Rows(0).Cells(3).ReadOnly = True
                dgvTaxDetails.Rows(0).Cells(4).ReadOnly = True
            End If
            txtHSNCode.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Closes straight away when no code has been typed. Otherwise it asks for confirmation and, on
    ''' No, returns focus to the code box.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Try
            If txtHSNCode.Text = "" Then
                Me.Close()
                Exit Sub
            End If
            ' The DialogResult is held as an Integer and compared back against the enum values.
            Dim intResult As Integer = MessageBox.Show("You are in the middle of an entry.Are you sure to close?",
                                                       My.Settings.MainProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If intResult = DialogResult.Yes Then
                Me.Close()
            ElseIf intResult = DialogResult.No Then
                txtHSNCode.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when tblhsncode already holds a row whose code and description, joined, equal
    ''' StrHSNCODE with the same TaxClassID. For example, code 1001 and description Wheat match only
    ''' when the caller passes "1001Wheat". In edit mode the record's own HSNID is excluded, so
    ''' saving an unchanged record is not counted as a duplicate.
    ''' </summary>
    Private Function CheckDuplicateHSNTAXCLASS(ByRef IntHSNId As Integer, ByRef StrHSNCODE As String, ByRef IntTaxClassID As Integer, ByRef blnEditMode As Boolean) As Boolean
        Dim rs As New sqlControl
        Dim rs1 As New sqlControl
        Dim retValue As Boolean
        Try
            retValue = False
            If blnEditMode = True Then
                ' Single quotes are doubled so that a quote inside the code or description stays
                ' inside the SQL string literal.
                rs.Open("Select * from tblhsncode where HSNCODE+HsnDecription = '" & Replace(StrHSNCODE, "'", "''") & "' And TaxClassID =  " & IntTaxClassID & " and  HSNID <> " & IntHSNId)
                If rs.RecordCount > 0 Then  'if duplicat row occurs
                    retValue = True
                    rs1.Open("Select * from tblHSNCodeDetail where  HSNID = " & IntHSNId)
                    If rs1.RecordCount = 0 Then
                    End If

                End If
            Else
                ' In new mode there is no id to exclude, so any match counts as a duplicate.
                rs.Open("Select * from tblhsncode where HSNCODE+HsnDecription = '" & Replace(StrHSNCODE, "'", "''") & "'  And TaxClassID =  " & IntTaxClassID)
                If rs.RecordCount > 0 Then retValue = True
            End If
        Catch ex As Exception
            ' After an error the message is shown and retValue is still False, so the caller sees
            ' "no duplicate".
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Return retValue
    End Function
End Class
