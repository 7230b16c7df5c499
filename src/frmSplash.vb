' Shows a splash window that picks the application's branding from the executable's file name and
' animates a gradient background. On load, the name decides which product and company texts go
' into the saved settings, the labels are filled from them, command-line arguments are copied to
' the shared application object and the colour theme settings are reset. A timer repaints the
' canvas on each tick, and each paint moves the gradient's middle stop one step, so the background
' sweeps back and forth while the timer runs.
Imports System.IO
Imports DCSCustomControls

Public NotInheritable Class frmSplash

    ''' <summary>
    ''' Position of the white middle stop along the gradient, kept between 0 and 1; m_Delta is its
    ''' step per paint, and its sign sets the direction.
    ''' </summary>
    Dim m_Middle As Single = 0.0F
    Dim m_Delta As Single = 0.1F

    Private Sub picCanvas_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCanvas.Paint

        Try
            Using myBrush As _
                    New System.Drawing.Drawing2D.LinearGradientBrush _
                        (New Point(0, 0), _
                         New Point(Me.ClientSize.Width, 0), _
                         Color.Red, Color.Blue)

            Dim cb As New System.Drawing.Drawing2D.ColorBlend
            cb.Colors = New Color() {Color.FromArgb(2, 152, 153), _
                                     Color.FromArgb(255, 255, 255), _
                                     Color.FromArgb(245, 245, 245)}
            cb.Positions = New Single() {0.0F, m_Middle, 1.0F}
            myBrush.InterpolationColors = cb

            e.Graphics.FillRectangle _
                (myBrush, Me.ClientRectangle)

            End Using


            ' When a step pushes the stop past either end, the direction flips and the step is
            ' undone. Example: at 0.95 a step of 0.1 gives 1.05, which is over 1, so the step
            ' becomes -0.1 and the stop returns to 0.95, then keeps moving down on later paints.
            m_Middle += m_Delta

            If m_Middle > 1.0F OrElse _
               m_Middle < 0.0F Then
                m_Delta = -m_Delta
                m_Middle += m_Delta
            End If
            Using format As New StringFormat
            format.Alignment = StringAlignment.Center
            format.LineAlignment = StringAlignment.Center
            e.Graphics.DrawString("", Font, Brushes.Black, Me.picCanvas.ClientSize.Width \ 2, Me.picCanvas.ClientSize.Height \ 2, format)
            End Using

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each tick only invalidates the canvas; the animation advances inside the Paint handler, so
    ''' its speed follows the timer interval.
    ''' </summary>
    Private Sub tmrRotate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRotate.Tick

        Me.picCanvas.Invalidate()
    End Sub

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' The first match wins, so the order of the checks matters: an exe named
            ' "ZensaNoERP" gets the ZensaNo branding, not the ERP one.
            If InStr(Path.GetFileNameWithoutExtension(Application.ExecutablePath).ToUpper, "INVENT", vbTextCompare) > 0 Then
                My.Settings.ManCompanyName = "Northwind Softworks"
                My.Settings.MainProductName = "ZensaNo"
                My.Settings.SubCodeName = "Accrypt ERP"
                My.Settings.ProductDescription = "Inventory Billing Software"
                DCSApp.StrproductName = "NEXERA"
            ElseIf InStr(Path.GetFileNameWithoutExtension(Application.ExecutablePath).ToUpper, "ELATE", vbTextCompare) > 0 Then

                My.Settings.ManCompanyName = "Fabrikam Trading Co."
                My.Settings.MainProductName = "Elate ERP"
                My.Settings.SubCodeName = ""
                My.Settings.ProductDescription = "Inventory & Billing Software"
                DCSApp.StrproductName = "ElateERP"

            ElseIf InStr(Path.GetFileNameWithoutExtension(Application.ExecutablePath).ToUpper, "ERP", vbTextCompare) > 0 Then
                My.Settings.ManCompanyName = "Northwind Softworks"
                My.Settings.MainProductName = "ZensaNo ERP 3.6"
                My.Settings.SubCodeName = ""
                My.Settings.ProductDescription = "ERP Solutions"
                DCSApp.StrproductName = "ERP36"


            Else
                ' No branding matched, so the user is warned and End stops the whole application
                ' at once.
                MsgBox("Please provide correct exe name. This ")
                End

            End If

            lblProductName.Text = My.Settings.MainProductName
            Copyright.Text = My.Settings.ManCompanyName

            lblProductDescription.Text = My.Settings.ProductDescription
            ' The label's designer text acts as a format template whose first two placeholders
            ' receive the major and minor version numbers.
            Version.Text = System.String.Format(Version.Text, _
                My.Application.Info.Version.Major, _
                                                 My.Application.Info.Version.Minor)
            Copyright.Text = My.Application.Info.Copyright

            Dim sCmd() As String
            sCmd = Environment.GetCommandLineArgs


            ' Index 0 holds the executable path, so the loop starts at 1; each argument overwrites
            ' the one before, leaving only the last, and with no arguments nothing is assigned.
            For j = 1 To UBound(sCmd$)
                DCSApp.commandline = sCmd$(j)
            Next

        Catch ex As Exception
        End Try

        ' The theme colours are written on every start, so earlier saved choices are replaced
        ' before the form takes its background colour.
        Try
            My.Settings.MyBGColor = Color.White
            My.Settings.MyContrastColor = Color.PowderBlue
            My.Settings.MyBGFontColor = Color.Black
            My.Settings.MyContrastFontColor = Color.Black
            My.Settings.MyFocusColor = Color.LightBlue
            My.Settings.MyFocusForeColor = Color.Black
            My.Settings.MyButtonHOverColor = Color.FromArgb(5, 240, 240)
            My.Settings.MyTitlebarColor = Color.LightGray
            Me.BackColor = My.Settings.MyBGColor

        Catch ex As Exception
        End Try
    End Sub


End Class
