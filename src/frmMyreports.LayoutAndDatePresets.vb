' Handlers for the report form's filter panel layout, the advanced-panel toggle, the date-range
' preset radio buttons and the order-status select-all box. The filter layout pass sizes each row
' of tlpFilters from the visibility and type of the control in its first column. The preset radio
' buttons all defer to setdefaultdates. The toggle swaps width between two tlpmain columns, so
' only one of them is open at a time.
Imports System.Drawing.Text
Imports System.Windows.Forms.Design
Imports BarcodeFree
Imports System.Drawing.Printing
Imports ThoughtWorks.QRCode.Codec
Imports Microsoft.Reporting.WinForms
Imports System.Web.Script.Serialization
Imports System.Drawing.Imaging
Imports DCSCustomControls

Partial Public Class frmMyreports
    Inherits System.Windows.Forms.Form

    Private Sub lstTaxClass_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstTaxClass.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Starts at row 1, so row 0 is never resized, and reads only the control in column 0 of each
    ''' row. The panel is disabled during the pass and re-enabled only if no exception occurs.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        Try
            Dim ctr As Control
            tlpFilters.Enabled = False
            For i As Integer = 1 To tlpFilters.RowCount - 1
                If tlpFilters.GetControlFromPosition(0, i) IsNot Nothing Then
                    ctr = tlpFilters.GetControlFromPosition(0, i)
                    If tlpFilters.GetControlFromPosition(0, i).Visible = False Then
                        ' Only rows taller than 10 are collapsed, so a hidden row already at 10 or
                        ' less keeps its height.
                        If tlpFilters.RowStyles(i).Height > 10 Then
                            tlpFilters.RowStyles(i).Height = 0
                        End If
                    Else
                        If TypeOf ctr Is CheckedListBoxDCS Then
                            ' The SizeType is left unchanged here, unlike the branch for other
                            ' controls, which forces Absolute.
                            If tlpFilters.RowStyles(i).Height <> 100 Then
                                tlpFilters.RowStyles(i).Height = 100
                            End If

                        Else
                            tlpFilters.RowStyles(i).SizeType = SizeType.Absolute
                            If tlpFilters.RowStyles(i).Height <> 30 Then
                                tlpFilters.RowStyles(i).Height = 30
                            End If
                        End If

                    End If
                End If

            Next
            tlpFilters.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Column 3 is 340 wide when open and column 4 is 160. If column 3 is 0, it opens and column 4
    ''' closes. If column 4 is 0, the reverse happens. When both are nonzero, nothing changes.
    ''' </summary>
    Private Sub btnAdvanced_Click(sender As Object, e As EventArgs) Handles btnAdvanced.Click
        If tlpmain.ColumnStyles(3).Width = 0 Then
            tlpmain.ColumnStyles(3).Width = 340
            tlpmain.ColumnStyles(4).Width = 0
        ElseIf tlpmain.ColumnStyles(4).Width = 0 Then
            tlpmain.ColumnStyles(3).Width = 0
            tlpmain.ColumnStyles(4).Width = 160

        End If
    End Sub



    ''' <summary>
    ''' CheckedChanged fires for both the button being cleared and the one being set, so switching
    ''' presets calls setdefaultdates twice.
    ''' </summary>
    Private Sub rdbToday_CheckedChanged(sender As Object, e As EventArgs) Handles rdbToday.CheckedChanged
        setdefaultdates()
    End Sub

    Private Sub rdbWeek_CheckedChanged(sender As Object, e As EventArgs) Handles rdbWeek.CheckedChanged
        setdefaultdates()
    End Sub

    Private Sub RdbMonth_CheckedChanged(sender As Object, e As EventArgs) Handles RdbMonth.CheckedChanged
        setdefaultdates()
    End Sub

    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles rdbLastMonth.CheckedChanged
        setdefaultdates()
    End Sub

    Private Sub rdbYear_CheckedChanged(sender As Object, e As EventArgs) Handles rdbYear.CheckedChanged
        setdefaultdates()
    End Sub

    ''' <summary>
    ''' Sets every item in lstOrderStatus to match the master box, so clearing it unchecks all
    ''' items, including ones picked individually.
    ''' </summary>
    Private Sub chkOrderstatus_CheckedChanged(sender As Object, e As EventArgs) Handles chkOrderstatus.CheckedChanged
        Try
            If chkOrderstatus.Checked = True Then
                For i As Integer = 0 To lstOrderStatus.Items.Count - 1
                    lstOrderStatus.SetItemChecked(i, True)
                Next
            Else
                For i As Integer = 0 To lstOrderStatus.Items.Count - 1
                    lstOrderStatus.SetItemChecked(i, False)
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub


End Class
