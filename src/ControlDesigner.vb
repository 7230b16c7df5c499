''' <summary>
''' Design mode of the report designer: every control of the form except the listed ones (and tab
''' pages) can be moved by dragging it and resized by dragging its bottom-right corner, snapping to
''' a grid. A click selects a control, outlines it in the selection colour and shows its properties
''' in a property window of the given size.
''' </summary>
Public Class ControlDesigner
    Private ReadOnly frm As Form
    Private ReadOnly ignore As List(Of Control)
    Private ReadOnly selColor As Color
    Private ReadOnly grid As Integer
    Private ReadOnly props As Form
    Private ReadOnly grd As New PropertyGrid With {.Dock = DockStyle.Fill}
    ''' <summary>
    ''' Attach checks this set, so a control reached through both ControlAdded and the child walk
    ''' gets its handlers only once.
    ''' </summary>
    Private ReadOnly attached As New HashSet(Of Control)
    Private selected As Control
    ''' <summary>
    ''' These are the mouse's screen position and the control's bounds when the press began. Each
    ''' move is measured from them, so snapping does not add up over many moves.
    ''' </summary>
    Private start As Point
    Private startBounds As Rectangle
    Private dragging, sizing As Boolean

    Public Sub New(ByVal frm As Form, ByVal Ignore As List(Of Control), ByVal SelectionColor As Color, ByVal PropertiesWidth As Integer, ByVal PropertiesHeight As Integer, ByVal GridSize As Integer)
        ' The grid is at least 1, so Snap never divides by zero.
        Me.frm = frm : Me.ignore = Ignore : selColor = SelectionColor : grid = Math.Max(1, GridSize)
        props = New Form With {.Text = "Properties", .Width = PropertiesWidth, .Height = PropertiesHeight, .FormBorderStyle = FormBorderStyle.SizableToolWindow, .ShowInTaskbar = False}
        props.Controls.Add(grd)
        AddHandler props.FormClosing, Sub(s, e)
                                          ' A close by the user only hides the window, so the next
                                          ' click can show it again. Other close reasons, such as
                                          ' the owner closing, go through.
                                          e.Cancel = e.CloseReason = CloseReason.UserClosing
                                          props.Hide()
                                      End Sub
        Attach(frm)
    End Sub

    Private Sub Attach(ByVal c As Control)
        If Not attached.Add(c) Then Exit Sub
        AddHandler c.ControlAdded, Sub(s, e) Attach(e.Control)
        ' Every control paints the outline, the form included, because the frame is drawn on the
        ' selected control's parent.
        AddHandler c.Paint, AddressOf Outline
        ' The form, ignored controls and tab pages cannot be selected, but their children still
        ' can.
        If c IsNot frm AndAlso Not ignore.Contains(c) AndAlso Not TypeOf c Is TabPage Then
            AddHandler c.MouseDown, AddressOf Down
            AddHandler c.MouseMove, AddressOf Move
            AddHandler c.MouseUp, Sub(s, e) dragging = False
        End If
        For Each child As Control In c.Controls
            Attach(child)
        Next
    End Sub

    Private Function NearCorner(ByVal c As Control, ByVal p As Point) As Boolean
        ' For a 100 by 40 control, this holds from point (94,34) onward.
        Return p.X >= c.Width - 6 AndAlso p.Y >= c.Height - 6
    End Function

    Private Function Snap(ByVal v As Integer) As Integer
        ' This rounds to the nearest grid multiple, with midpoints going to even: with grid 8, 13
        ' gives 16, 11 gives 8 and 20 gives 16.
        Return CInt(Math.Round(v / grid)) * grid
    End Function

    Private Sub Down(ByVal sender As Object, ByVal e As MouseEventArgs)
        If e.Button <> MouseButtons.Left Then Exit Sub
        Dim old As Control = selected
        selected = CType(sender, Control)
        ' Screen coordinates are used because the control moves under the mouse and its own
        ' coordinates would shift.
        start = Control.MousePosition : startBounds = selected.Bounds
        sizing = NearCorner(selected, e.Location) : dragging = True
        grd.SelectedObject = selected
        If Not props.Visible Then props.Show(frm)
        ' Both parents are redrawn, so the old frame is erased and the new one drawn.
        old?.Parent?.Invalidate()
        selected.Parent?.Invalidate()
    End Sub

    Private Sub Move(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim c As Control = CType(sender, Control)
        If Not dragging OrElse c IsNot selected Then
            ' When this control is not being dragged, only the cursor changes to show the resize
            ' corner.
            c.Cursor = If(NearCorner(c, e.Location), Cursors.SizeNWSE, Cursors.Default)
            Exit Sub
        End If
        Dim dx As Integer = Control.MousePosition.X - start.X, dy As Integer = Control.MousePosition.Y - start.Y
        If sizing Then
            ' With grid 8, a start width of 50 and dx of -60, Snap(-10) is -8, so the width is
            ' held at 8.
            c.Size = New Size(Math.Max(grid, Snap(startBounds.Width + dx)), Math.Max(grid, Snap(startBounds.Height + dy)))
        Else
            c.Location = New Point(Snap(startBounds.X + dx), Snap(startBounds.Y + dy))
        End If
        ' The parent is redrawn so the frame follows the control, and the grid is refreshed to
        ' show its new Location or Size.
        c.Parent?.Invalidate()
        grd.Refresh()
    End Sub

    ''' <summary>Frames the selected control on its parent.</summary>
    Private Sub Outline(ByVal sender As Object, ByVal e As PaintEventArgs)
        If selected Is Nothing OrElse selected.Parent IsNot sender OrElse Not selected.Visible Then Exit Sub
        Using p As New Pen(selColor, 2)
            ' The frame is widened by 2 pixels so it sits just outside the control on the parent.
            e.Graphics.DrawRectangle(p, Rectangle.Inflate(selected.Bounds, 2, 2))
        End Using
    End Sub
End Class
