' Warns when two of the four value slabs on the form share the same tax class. One handler serves
' all four tax-class combos and re-checks every slab pair whenever any of them changes. Slabs are
' compared only by their tax class; their start and end values just decide whether a slab counts
' as filled in. The warning leaves the chosen selection in place, so the user must change it.
Partial Public Class frmHsnCode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs for changes on any of the four combos, so it cannot tell which one changed and checks
    ''' all six pairs each time.
    ''' </summary>
    Private Sub cboTaxClass1_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cboTaxClass1.SelectedValueChanged, cboTaxClass2.SelectedValueChanged, cboTaxClass3.SelectedValueChanged, cboTaxClass4.SelectedValueChanged
        ' Until every combo has a selection, ItemData cannot be read for all of them, so the check
        ' waits.
        If cboTaxClass1.SelectedIndex = -1 Then Exit Sub
        If cboTaxClass2.SelectedIndex = -1 Then Exit Sub
        If cboTaxClass3.SelectedIndex = -1 Then Exit Sub
        If cboTaxClass4.SelectedIndex = -1 Then Exit Sub

        Try
            ' A slab counts only if Val of both its start and end is nonzero, so blank or
            ' non-numeric text (Val gives 0) skips the pair. For example, slabs 1–1000 and
            ' 1001–5000 with equal ItemData warn here. Because And does not short-circuit, every
            ' operand is evaluated.
            If Val(txtValueStartSB1.Text) <> 0 And Val(txtValueEndSB1.Text) <> 0 And Val(txtValueStartSB2.Text) <> 0 And Val(txtValueEndSB2.Text) <> 0 And Val(cboTaxClass1.ItemData(cboTaxClass1.SelectedIndex)) = Val(cboTaxClass2.ItemData(cboTaxClass2.SelectedIndex)) Then
                ' Only the first matching pair is reported; later pairs go unchecked until the
                ' next change.
                MessageBox.Show("Taxclass is assigned on another slap range , Please check", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If Val(txtValueStartSB1.Text) <> 0 And Val(txtValueEndSB1.Text) <> 0 And Val(txtValueStartSB3.Text) <> 0 And Val(txtValueEndSB3.Text) <> 0 And Val(cboTaxClass1.ItemData(cboTaxClass1.SelectedIndex)) = Val(cboTaxClass3.ItemData(cboTaxClass3.SelectedIndex)) Then
                MessageBox.Show("Taxclass is assigned on another slap range , Please check", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If Val(txtValueStartSB1.Text) <> 0 And Val(txtValueEndSB1.Text) <> 0 And Val(txtValueStartSB4.Text) <> 0 And Val(txtValueEndSB4.Text) <> 0 And Val(cboTaxClass1.ItemData(cboTaxClass1.SelectedIndex)) = Val(cboTaxClass4.ItemData(cboTaxClass4.SelectedIndex)) Then
                MessageBox.Show("Taxclass is assigned on another slap range , Please check", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If Val(txtValueStartSB2.Text) <> 0 And Val(txtValueEndSB2.Text) <> 0 And Val(txtValueStartSB3.Text) <> 0 And Val(txtValueEndSB3.Text) <> 0 And Val(cboTaxClass2.ItemData(cboTaxClass2.SelectedIndex)) = Val(cboTaxClass3.ItemData(cboTaxClass3.SelectedIndex)) Then
                MessageBox.Show("Taxclass is assigned on another slap range , Please check", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If Val(txtValueStartSB2.Text) <> 0 And Val(txtValueEndSB2.Text) <> 0 And Val(txtValueStartSB4.Text) <> 0 And Val(txtValueEndSB4.Text) <> 0 And Val(cboTaxClass2.ItemData(cboTaxClass2.SelectedIndex)) = Val(cboTaxClass4.ItemData(cboTaxClass4.SelectedIndex)) Then
                MessageBox.Show("Taxclass is assigned on another slap range , Please check", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If Val(txtValueStartSB3.Text) <> 0 And Val(txtValueEndSB3.Text) <> 0 And Val(txtValueStartSB4.Text) <> 0 And Val(txtValueEndSB4.Text) <> 0 And Val(cboTaxClass3.ItemData(cboTaxClass3.SelectedIndex)) = Val(cboTaxClass4.ItemData(cboTaxClass4.SelectedIndex)) Then
                MessageBox.Show("Taxclass is assigned on another slap range , Please check", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

        Catch ex As Exception
            ' Any error raised while reading the controls is shown to the user rather than
            ' propagated.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
