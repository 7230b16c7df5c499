' Fills the explorer form's menu grid from a string array and sets up the form's look when it
' loads. FillExplorerMenuArrayToGrid rebuilds the grid as a visible text column plus a hidden tag
' column. It adds one row per non-empty entry, then calls VScrollBarVisible to decide whether the
' text column must narrow. The grid's Tag carries state: the load handler sets it to "Main" and
' each fill replaces it with the translation flag as text. The key handler sends ordinary typing
' to the search box.
Imports System.Data.OleDb
Imports DCSCustomControls
Partial Public Class frmExplorer
    Inherits System.Windows.Forms.Form

#Region "Misc. Function"

    ''' <summary>
    ''' Returns True after a full fill. When the error handler exits, no value has been assigned, so
    ''' the result is False.
    ''' </summary>
    Private Function FillExplorerMenuArrayToGrid(ByVal strMenu() As String,
                                                 Optional ByVal iSelIndex As Integer = 0,
                                                 Optional ByVal blnTransmenu As Boolean = False)
        On Error GoTo L0
        Me.Cursor = Cursors.WaitCursor
        ' Tag becomes "True" or "False", so code reading the grid later can tell a translation
        ' menu from a plain one.
        DGVExplorer.Tag = blnTransmenu.ToString
        DGVExplorer.Refresh()
        DGVExplorer.BackgroundColor = My.Settings.MyBGColor
        DGVExplorer.ForeColor = My.Settings.MyBGFontColor
        DGVExplorer.DefaultCellStyle.BackColor = My.Settings.MyBGColor
        DGVExplorer.DefaultCellStyle.ForeColor = My.Settings.MyBGFontColor
        DGVExplorer.EnableHeadersVisualStyles = False
        DGVExplorer.ColumnHeadersVisible = False
        DGVExplorer.RowHeadersVisible = False
        DGVExplorer.RowHeadersDefaultCellStyle.BackColor = My.Settings.MyContrastColor
        DGVExplorer.ColumnHeadersDefaultCellStyle.BackColor = My.Settings.MyContrastColor
        DGVExplorer.DefaultCellStyle.SelectionBackColor = getdarkColor(My.Settings.MyBGColor)
        DGVExplorer.DefaultCellStyle.SelectionForeColor = Color.Purple
        DGVExplorer.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Bold)

        DGVExplorer.ColumnHeadersDefaultCellStyle.ForeColor = Color.DarkGray
        ' Add Column and set Visibility
        Dim myColumnTextA As New DataGridViewTextBoxColumn()
        DGVExplorer.Columns.Clear()
        Me.DGVExplorer.Columns.Add(myColumnTextA)
        ' Add invisible column for tagging purposes
        Dim dgvc As New DataGridViewButtonColumn
        dgvc.Width = dgvc.MinimumWidth ' the narrowest a column can be (.NET takes 0 as that; Mono refuses 0)
        dgvc.Visible = False
        DGVExplorer.Columns.Add(dgvc)
        DGVExplorer.DataSource = Nothing

        DGVExplorer.Rows.Clear()
        myColumnTextA.HeaderText = "MAIN MENU"
        Dim gRowHeight As Integer = 34
        ' Starts the text column 2 pixels narrower than the grid; it is narrowed again below if a
        ' scrollbar appears.
        DGVExplorer.Columns(0).Width = DGVExplorer.Width - 2

        DGVExplorer.AllowUserToAddRows = True
        Dim iRow As Long
        iRow = 0
        Dim i As Integer
        ' The last element of strMenu is never listed, and empty entries are skipped without
        ' adding a row.
        ' Each row gets one value per column (name and tag); Mono refuses a value past the last column.
        For i = 0 To UBound(strMenu) - 1
            If strMenu(i) <> "" Then
                If blnTransmenu = True Then
                    ' The tag is looked up by array position i, not by row, so gStrTransMenuID
                    ' must stay aligned with strMenu even where entries are skipped. Val then CStr
                    ' turns an ID such as "12x" into "12" and a non-numeric one into "0".
                    DGVExplorer.Rows.Add(New String() {strMenu(i), CStr(Val(gStrTransMenuID(i)))})
                    ' iRow counts only the rows actually added, because skipped entries add none.
                    DGVExplorer.Rows(iRow).MinimumHeight = gRowHeight
                    iRow = iRow + 1
                Else
                    ' For plain menus the hidden tag repeats the display text.
                    DGVExplorer.Rows.Add(New String() {strMenu(i), strMenu(i)})
                    DGVExplorer.Rows(iRow).MinimumHeight = gRowHeight
                    iRow = iRow + 1
                End If
            End If
        Next

        ' Checked only after every row is in, since only then can the rows overflow the grid; 40
        ' pixels are left for the scrollbar.
        If VScrollBarVisible() Then
            DGVExplorer.Columns(0).Width = DGVExplorer.Width - 40
        End If

        DGVExplorer.AllowUserToAddRows = False

        FillExplorerMenuArrayToGrid = True
        Me.Cursor = Cursors.Default
        Exit Function
L0:
        ' Error 381 resumes at the statement after the one that failed, so the fill goes on. Any
        ' other error shows its description, restores the cursor and leaves.
        If Err.Number = 381 Then
            Resume Next
        End If
        MsgBox(Err.Description, vbInformation)
        Me.Cursor = Cursors.Default
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Looks among the grid's child controls for its vertical scrollbar and returns whether it is
    ''' shown. Returns False when there is no such child, and also after an exception, once the
    ''' message has been shown.
    ''' </summary>
    Private Function VScrollBarVisible() As Boolean

        Try
            ' Declare a new Control to walk the controls on the datagrid
            Dim myControl As New Control
            For Each myControl In DGVExplorer.Controls
                ' Try to determine the type of control we are working with
                ' if it is the VScrollbar we want to know if it is visible or not
                If myControl.GetType Is GetType(VScrollBar) Then
                    If myControl.Visible Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            Next

            Return False

        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation)
        End Try

    End Function

#End Region

#Region "Form Event"

    Private Sub frmExplorer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown


        Try
            ' Keys pressed while the search box has focus are left alone.
            If Me.ActiveControl.Name = txtSearch.Name Then Exit Sub

            ' Escape runs the show-translation button handler and returns focus to the grid. Enter
            ' does nothing, and any other key moves focus to the search box so typing starts a
            ' search. Exceptions are swallowed silently.
            If e.KeyCode = Keys.Escape Then
                btnShowtrans_Click(sender, e)

                DGVExplorer.Focus()
            ElseIf e.KeyCode = Keys.Enter Then
                Exit Sub

            Else
                txtSearch.Focus()
            End If

            Exit Sub

        Catch ex As Exception

        End Try

        Exit Sub

    End Sub

    Private Sub frmexplorer_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Try
            Me.Cursor = Cursors.WaitCursor
            Me.Icon = frmMDIParent.Icon

            ' The load styling uses the contrast colour and a regular font; a later fill restyles
            ' the grid with the background colour and a bold font.
            DGVExplorer.BackgroundColor = My.Settings.MyContrastColor
            DGVExplorer.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
            Me.BackColor = My.Settings.MyBGColor

            TableLayoutPanel1.BackColor = BackColor
            With DGVExplorer.DefaultCellStyle
                .ForeColor = Color.Black
                .BackColor = My.Settings.MyContrastColor
                .SelectionForeColor = Color.Black
                .SelectionBackColor = Me.BackColor
            End With
            tlpSearch.BackColor = My.Settings.MyBgColorDark
            DGVExplorer.Tag = ("Main")
            lblName.Tag = ("Main")

            lblName.Text = My.Settings.ManCompanyName & " " & My.Settings.MainProductName & " " & My.Settings.SubCodeName
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)

        End Try

    End Sub

#End Region
End Class
