' Sizes and places a form as an MDI child of frmMDIParent according to a position keyword, and
' derives a shifted color by moving each RGB channel a fixed step. DockChildForm sets the parent
' first, then docks the form, sizes it from the parent's size with a matching MaximumSize, or
' centers it in the parent's client area. Any exception there is silently swallowed. Both color
' functions apply the same per-channel rule and return the input color if anything throws.
Imports Newtonsoft.Json
Imports System.Security.Cryptography

Partial Module mdlMain

    Public Sub DockChildForm(ByRef Form2Dock As Form, ByVal Position As String)
        Try
            Dim windowSize As Point
            ' Made an MDI child before it is shown: under Mono a shown form made one later gets new windows, and its old ones stay on top taking clicks and keys.
            Form2Dock.MdiParent = frmMDIParent
            ' Manual start position lets the Location values assigned below decide placement.
            Form2Dock.StartPosition = FormStartPosition.Manual
            ' Lowercasing makes "Left" and "LEFT" match, and an unknown keyword falls to Case
            ' Else.
            Select Case Position.ToLower()
                Case "left"
                    Form2Dock.Dock = DockStyle.Left
                Case "top"
                    Form2Dock.Dock = DockStyle.Top
                Case "right"
                    Form2Dock.Dock = DockStyle.Right
                Case "bottom"
                    Form2Dock.Dock = DockStyle.Bottom
                Case "full"
                    ' The parent's size minus fixed margins gives the size, e.g. parent 1280x800
                    ' gives 1243x690, and MaximumSize stops the form growing past it.
                    Form2Dock.Width = frmMDIParent.Width - 37
                    Form2Dock.Height = frmMDIParent.Height - 110
                    Form2Dock.MaximumSize = New Size(frmMDIParent.Width - 37, frmMDIParent.Height - 110)
                Case "small"
                    Form2Dock.Width = frmMDIParent.Width - 420
                    Form2Dock.Height = frmMDIParent.Height - 220
                    Form2Dock.MaximumSize = New Size(frmMDIParent.Width - 420, frmMDIParent.Height - 220)

                    ' Centering in the client area, e.g. client width 1260 and form width 860
                    ' gives X = 200.
                    windowSize.X = (frmMDIParent.ClientSize.Width - Form2Dock.Width) / 2
                    windowSize.Y = (frmMDIParent.ClientSize.Height - Form2Dock.Height - 10) / 2
                    Form2Dock.Location = windowSize
                Case "vertical"
                    ' Parents wider than 1300 get a half-width form, and narrower ones get a fixed
                    ' 690 width.
                    If frmMDIParent.Width > 1300 Then
                        Form2Dock.Width = frmMDIParent.Width / 2
                        Form2Dock.Height = frmMDIParent.Height - 150
                        Form2Dock.MaximumSize = New Size(frmMDIParent.Width / 2, frmMDIParent.Height - 150)
                        windowSize.X = (frmMDIParent.ClientSize.Width - Form2Dock.Width) / 2
                        windowSize.Y = (frmMDIParent.ClientSize.Height - Form2Dock.Height - 10) / 2
                        Form2Dock.Location = windowSize
                    Else
                        Form2Dock.Width = 690
                        Form2Dock.Height = frmMDIParent.Height - 150
                        Form2Dock.MaximumSize = New Size(690, frmMDIParent.Height - 150)

                        ' With width 690 this is (690 - 690) / 2 = 0, so the form sits at the
                        ' parent's left edge.
                        windowSize.X = ((690) - Form2Dock.Width) / 2
                        windowSize.Y = (frmMDIParent.ClientSize.Height - Form2Dock.Height - 10) / 2
                        Form2Dock.Location = windowSize
                    End If

                Case Else
                    windowSize = New Point
                    ' The form keeps its current size, and the extra 10 subtracted before halving
                    ' puts it 5 pixels above exact vertical center.
                    windowSize.X = (frmMDIParent.ClientSize.Width - Form2Dock.Width) / 2
                    windowSize.Y = (frmMDIParent.ClientSize.Height - Form2Dock.Height - 10) / 2
                    Form2Dock.Location = windowSize
            End Select
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each channel rises by 30 unless the sum would reach 255, in which case it falls by 30, e.g.
    ''' 240 becomes 210 and 100 becomes 130. The three-argument FromArgb makes the result fully
    ''' opaque.
    ''' </summary>
    Public Function getLightColor(ByVal rgb As System.Drawing.Color)
        Try
            Dim _color As System.Drawing.Color = rgb
            Dim _A As Integer = _color.A
            Dim _R As Integer = _color.R
            If _R + 30 < 255 Then
                _R = _R + 30
            Else
                _R = _R - 30
            End If
            Dim _G As Integer = _color.G
            If _G + 30 < 255 Then
                _G = _G + 30
            Else
                _G = _G - 30
            End If
            Dim _B As Integer = _color.B
            If _B + 30 < 255 Then
                _B = _B + 30
            Else
                _B = _B - 30
            End If

            Return System.Drawing.Color.FromArgb(_R, _G, _B)
        Catch ex As Exception
            Return rgb
        End Try
    End Function

    ''' <summary>
    ''' This uses the same rule with a step of 15, e.g. 250 becomes 235 and 100 becomes 115.
    ''' </summary>
    Public Function getdarkColor(ByVal rgb As System.Drawing.Color)
        Try
            Dim _color As System.Drawing.Color = rgb
            Dim _A As Integer = _color.A
            Dim _R As Integer = _color.R
            If _R + 15 < 255 Then
                _R = _R + 15
            Else
                _R = _R - 15
            End If
            Dim _G As Integer = _color.G
            If _G + 15 < 255 Then
                _G = _G + 15
            Else
                _G = _G - 15
            End If
            Dim _B As Integer = _color.B
            If _B + 15 < 255 Then
                _B = _B + 15
            Else
                _B = _B - 15
            End If

            Return System.Drawing.Color.FromArgb(_R, _G, _B)
        Catch ex As Exception
            Return rgb
        End Try
    End Function

End Module
