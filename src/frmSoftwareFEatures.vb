''' <summary>
''' Shows a grid comparing which features each software version offers (free, basic, standard,
''' premium) and lets the user pick and save a version. On load the form is styled, the grid is
''' filled from the feature matrix of clsfeaturecontrol, and the radio button matching the stored
''' SoftwareType setting is checked. Each version radio button narrows the grid to that version's
''' column and hides the features marked "N" there. The compare button shows all version columns
''' again. Saving writes the chosen version back to SoftwareType and ends the application, so the
''' new setting takes effect only on the next start.
''' </summary>
Public Class frmSoftwareFEatures
    ''' <summary>
    ''' Any exception during setup is swallowed, which can leave the form partly prepared. Setting
    ''' Checked from code raises CheckedChanged, not Click, so the version filters are not applied
    ''' here and the grid opens with every version column shown.
    ''' </summary>
    Private Sub frmSoftwareFEatures_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Dim w As New WindowStyles
            w.changewindowColor(Me)
            Label.Font = New Font(My.Settings.FontName, CInt(14), FontStyle.Regular)
            Label1.Font = New Font(My.Settings.FontName, CInt(10), FontStyle.Italic)
            ' This must run before any filter handler, because those handlers index columns 1 to
            ' 4, which exist only once comparison has added them.
            comparison()
            Dim ctg As String = GetSettings("SoftwareType")
            ' A missing setting counts as the free version. A value outside the four names leaves
            ' no button checked.
            If ctg = "" Then ctg = "FREE"
            If ctg = "FREE" Then
                RBTFReeVersion.Checked = True
            ElseIf ctg = "BASIC" Then
                RBTBaseVersion.Checked = True
            ElseIf ctg = "STANDARD" Then
                RBTSTDVersion.Checked = True
            ElseIf ctg = "PREMIUM" Then
                RBTFPremiumVersion.Checked = True
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Builds five text columns, then turns each row of f.features into a grid row, cell by cell in
    ''' column order. Column 0 holds the feature name and columns 1 to 4 hold the Free, Base,
    ''' Standard and Premium entries, in that order. The filter handlers rely on that order by
    ''' index.
    ''' </summary>
    Sub comparison()
        Try
            Dim f As New clsfeaturecontrol

            ' The return value is not used; only f.features is read afterwards.
            f.CheckFeatureAvailable("Item Master")

            For i As Integer = 0 To 4
                dgvfeatures.Columns.Add(New DataGridViewTextBoxColumn())
            Next
            For i = 0 To f.features.GetLength(0) - 1

                Dim RB As New DataGridViewRow
                ' The matrix must be at most five columns wide. A wider row would have more cells
                ' than the grid has columns, Rows.Add would reject it, and the catch below would
                ' show the message.
                For j As Integer = 0 To f.features.GetLength(1) - 1
                    RB.Cells.Add(New DataGridViewTextBoxCell)

                    RB.Cells(j).Value = f.features(i, j)
                    RB.DefaultCellStyle.Font = New Font("Tahoma", 11, FontStyle.Regular)
                Next
                ' Matrix rows with an empty name are skipped, so blank entries never appear as
                ' features.
                If f.features(i, 0) <> "" Then
                    dgvfeatures.Rows.Add(RB)
                End If

            Next
            dgvfeatures.RowHeadersVisible = False
            dgvfeatures.Columns.Item(0).HeaderText = "Features"
            dgvfeatures.Columns.Item(1).HeaderText = "FreeVersion"
            dgvfeatures.Columns.Item(2).HeaderText = "Base"
            dgvfeatures.Columns.Item(3).HeaderText = "Standard"
            dgvfeatures.Columns.Item(4).HeaderText = "Premium"
            dgvfeatures.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            dgvfeatures.Columns.Item(0).Width = 200

            lblTotalFeatures.Text = "Total Number Of Features Available : " & dgvfeatures.Rows.Count - 1
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' The user must confirm with OK, and Cancel leaves the setting unchanged. If no radio button
    ''' is checked, nothing is saved, but the application still ends.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If ShowMessage("Features", "Be careful in choosing version. Once you have Selected the Software Version . You Can’t downgrade it after dataentry . Each version has its own features. Price Vary from Version to Version. ", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
            Exit Sub
        End If
        If RBTFReeVersion.Checked Then
            SaveSettings("SoftwareType", "FREE")
        ElseIf RBTBaseVersion.Checked Then
            SaveSettings("SoftwareType", "BASIC")
        ElseIf RBTSTDVersion.Checked Then
            SaveSettings("SoftwareType", "STANDARD")
        ElseIf RBTFPremiumVersion.Checked Then
            SaveSettings("SoftwareType", "PREMIUM")
        End If
        NotifyIcon("Features", "Please restart the Software. ", 5000)
        ' End terminates the whole process immediately after this box closes, so no further form
        ' code runs.
        MsgBox("Settings Saved. Please Restart the Software to continue...", MsgBoxStyle.Information)
        End
    End Sub

    ''' <summary>
    ''' Closing this form ends the whole application, not just the form.
    ''' </summary>
    Private Sub CmdClose_Click(sender As Object, e As EventArgs) Handles CmdClose.Click
        End
    End Sub

    ''' <summary>
    ''' Shows only the free column and hides every feature whose free entry is "N". Any other value,
    ''' including an empty one, keeps the row visible. The next three handlers do the same for
    ''' columns 2, 3 and 4.
    ''' </summary>
    Private Sub RBTFReeVersion_Click(sender As Object, e As EventArgs) Handles RBTFReeVersion.Click
        Try
            dgvfeatures.Columns.Item(2).Visible = False
            dgvfeatures.Columns.Item(3).Visible = False
            dgvfeatures.Columns.Item(4).Visible = False
            dgvfeatures.Columns.Item(1).Visible = True

            For i = 0 To dgvfeatures.Rows.Count - 1
                If dgvfeatures.Rows.Item(i).Cells(1).Value = "N" Then
                    dgvfeatures.Rows(i).Visible = False

                Else
                    dgvfeatures.Rows(i).Visible = True
                End If

            Next
        Catch ex As Exception

        End Try

    End Sub

    Private Sub RBTBaseVersion_Click(sender As Object, e As EventArgs) Handles RBTBaseVersion.Click
        Try

            dgvfeatures.Columns.Item(1).Visible = False
            dgvfeatures.Columns.Item(3).Visible = False
            dgvfeatures.Columns.Item(4).Visible = False
            dgvfeatures.Columns.Item(2).Visible = True

            For i = 0 To dgvfeatures.Rows.Count - 1
                If dgvfeatures.Rows.Item(i).Cells(2).Value = "N" Then
                    dgvfeatures.Rows(i).Visible = False
                Else
                    dgvfeatures.Rows(i).Visible = True
                End If

            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub RBTSTDVersion_Click(sender As Object, e As EventArgs) Handles RBTSTDVersion.Click
        Try

            dgvfeatures.Columns.Item(1).Visible = False
            dgvfeatures.Columns.Item(2).Visible = False
            dgvfeatures.Columns.Item(4).Visible = False
            dgvfeatures.Columns.Item(3).Visible = True

            For i = 0 To dgvfeatures.Rows.Count - 1
                If dgvfeatures.Rows.Item(i).Cells(3).Value = "N" Then
                    dgvfeatures.Rows(i).Visible = False
                Else
                    dgvfeatures.Rows(i).Visible = True
                End If

            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub RBTFPremiumVersion_Click(sender As Object, e As EventArgs) Handles RBTFPremiumVersion.Click
        Try

            dgvfeatures.Columns.Item(1).Visible = False
            dgvfeatures.Columns.Item(2).Visible = False
            dgvfeatures.Columns.Item(3).Visible = False
            dgvfeatures.Columns.Item(4).Visible = True

            For i = 0 To dgvfeatures.Rows.Count - 1
                If dgvfeatures.Rows.Item(i).Cells(4).Value = "N" Then
                    dgvfeatures.Rows(i).Visible = False
                Else
                    dgvfeatures.Rows(i).Visible = True
                End If

            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only columns are restored. Rows hidden by the last version filter stay hidden, so the
    ''' comparison covers only that version's features.
    ''' </summary>
    Private Sub btnCompare_Click(sender As Object, e As EventArgs) Handles btnCompare.Click
        dgvfeatures.Columns.Item(1).Visible = True
        dgvfeatures.Columns.Item(2).Visible = True
        dgvfeatures.Columns.Item(3).Visible = True
        dgvfeatures.Columns.Item(4).Visible = True


    End Sub

    ''' <summary>
    ''' Marks in red and selects every row whose feature name contains the search text, ignoring
    ''' case. count ends as the index of the last visible match, or 0 when nothing matches. For
    ''' example, matches at rows 3 and 7 with row 7 hidden leave count at 3, so row 3's name cell
    ''' becomes current.
    ''' </summary>
    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged
        Dim count As Integer
        Try
            For iRow = 0 To dgvfeatures.Rows.Count - 1

                If CStr(UCase(dgvfeatures.Rows.Item(iRow).Cells(0).Value)).Contains(UCase(txtSearch.Text)) And txtSearch.Text <> "" Then
                    dgvfeatures.Rows(iRow).DefaultCellStyle.BackColor = Color.Red
                    dgvfeatures.Rows(iRow).Selected = True
                    If dgvfeatures.Rows(iRow).Visible Then count = iRow
                ElseIf txtSearch.Text = "" Then
                    ' Clearing the box resets every row to the base colour and restores the
                    ' alternating colour. The non-matching branch below resets only the row
                    ' colour.
                    dgvfeatures.Rows(iRow).DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(180, Byte), Integer))

                    dgvfeatures.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(208, Byte), Integer))
                    dgvfeatures.Rows(iRow).Selected = False
                Else
                    dgvfeatures.Rows(iRow).DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(180, Byte), Integer))
                    dgvfeatures.Rows(iRow).Selected = False
                End If
            Next
            ' Setting CurrentCell also scrolls the grid to that row. The visibility check is
            ' needed because a hidden row's cell cannot become current.
            If dgvfeatures.Rows(count).Visible Then dgvfeatures.CurrentCell = dgvfeatures.Rows(count).Cells(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub RBTFReeVersion_CheckedChanged(sender As Object, e As EventArgs) Handles RBTFReeVersion.CheckedChanged

    End Sub

    Private Sub dgvfeatures_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvfeatures.CellContentClick

    End Sub

    ''' <summary>
    ''' Double-clicking any cell exports the whole grid to CSV.
    ''' </summary>
    Private Sub dgvfeatures_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvfeatures.CellDoubleClick
        exportGridToCSV(dgvfeatures, "Software FEatures", "Valnorio Solbedex", "")
    End Sub
End Class
