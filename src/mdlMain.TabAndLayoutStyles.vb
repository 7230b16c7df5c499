Imports System.Data.SqlClient
Imports BarcodeFree
Imports DCSCustomControls
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Reflection
Imports ZensaNo.mdlGeneral
Imports ThoughtWorks.QRCode.Codec
Imports System.Net.Sockets
Imports System.Net.Mail
Imports System.Web
Imports System.ComponentModel
Imports System.IO.Compression
Imports System.Security.Cryptography
Imports ZensaNo.G_Drive
Imports Microsoft.VisualBasic.FileIO
Imports Newtonsoft.Json.Linq
Imports System.Web.Script.Serialization
Imports Tulpep.NotificationWindow
Imports ZensaNo.IntegratorWrapper

Partial Module mdlMain

    Partial Public Class WindowStyles

        ''' <summary>
        ''' Styles every page of a tab control and the controls placed directly on each page. Deeper
        ''' controls are reached only through the panel routines, or through the split routine when
        ''' it is the caller. There is no error handler here, so a failure, such as a FontSize
        ''' setting that Convert.ToSingle cannot read, goes up to the caller.
        ''' </summary>
        Private Sub Managetab(ByVal tab As TabControl)
            Dim ctl As Control
            ' TabPages holds TabPage objects, and the loop reads them through the Control base
            ' type so that BackColor and Controls are available.
            For Each ctl In tab.TabPages
                ' Each page gets the plain background, while its children are coloured below
                ' according to their type.
                ctl.BackColor = My.Settings.MyBGColor
                For Each CTLTAB As Control In ctl.Controls
                    ' The check for the custom panel sits inside the TableLayoutPanel check, so a
                    ' TableLayoutPanelDCS reaches ManagetableLayOutPanel from here only if it
                    ' derives from TableLayoutPanel.
                    If TypeOf CTLTAB Is TableLayoutPanel Then
                        If TypeOf CTLTAB Is DCSCustomControls.TableLayoutPanelDCS Then
                            Dim TLP As DCSCustomControls.TableLayoutPanelDCS = CTLTAB
                            ManagetableLayOutPanel(TLP)
                        Else
                            ' A standard table layout panel goes to the Windows variant, which
                            ' styles its children the same way but is typed for the base class.
                            Dim winTLP As TableLayoutPanel = CTLTAB
                            ManagetableLayOutPanelWindows(winTLP)
                        End If
                    ElseIf TypeOf CTLTAB Is FlowLayoutPanel Then
                        Dim TLP As FlowLayoutPanel = CTLTAB
                        ManageFlowtableLayOutPanel(TLP)
                    ElseIf TypeOf CTLTAB Is LabelDCS Then
                        Dim lbl As LabelDCS = CTLTAB
                        ' Every branch builds a new regular Font from the settings. For example, a
                        ' FontSize setting of 9 becomes 9.0F points in the font named by FontName.
                        lbl.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                        ' Only LabelDCS has DisableRightButtonSwap, so the custom label is tested
                        ' before the plain Label branches below.
                        lbl.DisableRightButtonSwap = True
                    ElseIf TypeOf CTLTAB Is System.Windows.Forms.Label Then
                        Dim lbl As System.Windows.Forms.Label = CTLTAB
                        lbl.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                    ElseIf TypeOf CTLTAB Is Button Then
                        Dim btn As Button = CTLTAB
                        ' Buttons are flattened with no border. Their pressed and hover colours
                        ' come from the button settings, and their resting background is the dark
                        ' background colour, unlike the plain background used elsewhere.
                        btn.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                        btn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
                        btn.FlatAppearance.BorderSize = 0
                        btn.FlatAppearance.MouseDownBackColor = My.Settings.MyButtonColor
                        btn.FlatAppearance.MouseOverBackColor = My.Settings.MyButtonHOverColor
                        btn.BackColor = My.Settings.MyBgColorDark

                    ElseIf TypeOf CTLTAB Is Label Then
                        CTLTAB.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                    ElseIf TypeOf CTLTAB Is DCSCustomControls.ComboBoxDCS Then

                        ' In this routine a ComboBoxDCS reaching this branch gets only the font,
                        ' and its colours are left as they were.
                        CTLTAB.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)

                    ElseIf TypeOf CTLTAB Is DataGridView Then
                        ' GridDefaults runs first, and the colour and font lines after it are
                        ' assigned later. These lines therefore decide those three properties
                        ' whatever the helper set for them.
                        GridDefaults(CTLTAB)
                        CTLTAB.BackColor = My.Settings.MyBGColor
                        CTLTAB.ForeColor = My.Settings.MyContrastFontColor
                        CTLTAB.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                    ElseIf TypeOf CTLTAB Is JCS.ToggleSwitch Then
                        Dim tgl As JCS.ToggleSwitch = CTLTAB
                        ' GrayWhenDisabled is turned off so that a disabled switch keeps the
                        ' themed look. The on and off captions each get their own copy of the
                        ' settings font.
                        tgl.GrayWhenDisabled = False
                        tgl.OnFont = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                        tgl.OffFont = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                    ElseIf TypeOf CTLTAB Is Button Then
                        Dim btn As Button = CTLTAB
                        btn.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                        btn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
                        btn.FlatAppearance.BorderSize = 0
                        btn.FlatAppearance.MouseDownBackColor = My.Settings.MyButtonColor
                        btn.FlatAppearance.MouseOverBackColor = My.Settings.MyButtonHOverColor
                        btn.BackColor = My.Settings.MyBgColorDark
                    ElseIf TypeOf CTLTAB Is LabelDCS Then
                        Dim lbl As LabelDCS = CTLTAB
                        lbl.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                        lbl.DisableRightButtonSwap = True
                    ElseIf TypeOf CTLTAB Is System.Windows.Forms.Label Then
                        CTLTAB.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)

                    ElseIf TypeOf CTLTAB Is TabControl Then
                        ' A nested tab control only has its font changed here, and its pages are
                        ' not walked by this routine.
                        CTLTAB.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                    ElseIf TypeOf CTLTAB Is DCSCustomControls.ComboBoxDCS Then
                        CTLTAB.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                        CTLTAB.BackColor = My.Settings.MyBGColor
                        CTLTAB.ForeColor = My.Settings.MyContrastFontColor
                    ElseIf TypeOf CTLTAB Is DCSCustomControls.TextBoxDCS Then
                        Dim textobj As DCSCustomControls.TextBoxDCS = CTLTAB
                        ' textFormat runs before the colour and font assignments, so those
                        ' assignments decide the final values. MyFont and Font are both set, each
                        ' to a separate Font instance.
                        textFormat(textobj)
                        textobj.ForeColor = My.Settings.MyContrastFontColor
                        textobj.FocusBackColor = My.Settings.MyFocusColor
                        textobj.FocusForeColor = My.Settings.MyFocusForeColor
                        textobj.MyFont = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                        textobj.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                    Else
                        ' Any other control type gets the plain background, the contrast text
                        ' colour and the settings font. This also covers a plain TableLayoutPanel
                        ' found deeper down, whose own children are not visited.
                        CTLTAB.BackColor = My.Settings.MyBGColor
                        CTLTAB.ForeColor = My.Settings.MyContrastFontColor
                        CTLTAB.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                    End If
                Next

            Next

        End Sub
        ''' <summary>
        ''' Styles the children of a split container. For a SplitContainer, Controls holds its two
        ''' SplitterPanel objects, and these take the final branch. Their font and fore colour then
        ''' pass down to any child that has not set its own value, following the WinForms ambient
        ''' property rules.
        ''' </summary>
        Private Sub ManageSplitControl(ByVal SPLITctl As SplitContainer)
            For Each CTL As Control In SPLITctl.Controls
                ' A tree view matches this empty branch and is deliberately left with its current
                ' look.
                If TypeOf CTL Is TreeView Then
                ElseIf TypeOf CTL Is FlowLayoutPanel Then
                    Dim TLP As FlowLayoutPanel = CTL
                    ManageFlowtableLayOutPanel(TLP)
                    ' The flow panel helper runs first, and this routine then puts the plain
                    ' background on the panel itself.
                    CTL.BackColor = My.Settings.MyBGColor
                ElseIf TypeOf CTL Is System.Windows.Forms.Label Then
                    Dim lbl As System.Windows.Forms.Label = CTL
                    lbl.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                ElseIf TypeOf CTL Is LabelDCS Then
                    Dim lbl As LabelDCS = CTL
                    lbl.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                    lbl.DisableRightButtonSwap = True
                ElseIf TypeOf CTL Is Label Then
                    CTL.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                ElseIf TypeOf CTL Is DCSCustomControls.ComboBoxDCS Then
                    CTL.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                ElseIf TypeOf CTL Is DCSCustomControls.ComboBoxDCS Then
                    CTL.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                ElseIf TypeOf CTL Is DataGridView Then
                    ' For grids this routine sets ForeColor before BackColor, the reverse of
                    ' Managetab. Neither assignment depends on the other, so the order has no
                    ' effect.
                    GridDefaults(CTL)
                    CTL.ForeColor = My.Settings.MyContrastFontColor
                    CTL.BackColor = My.Settings.MyBGColor
                    CTL.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                ElseIf TypeOf CTL Is DCSCustomControls.TextBoxDCS Or TypeOf CTL Is TextBox Then
                    ' Or evaluates both type tests. Either a custom or a standard text box gets
                    ' only the settings font, without the focus colours used in the panel
                    ' routines.
                    CTL.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                ElseIf TypeOf CTL Is TabControl Then
                    ' A tab control inside the split container is handed to Managetab. From there,
                    ' its pages and any table or flow panels on them are styled recursively.
                    Managetab(CTL)
                Else
                    CTL.ForeColor = My.Settings.MyContrastFontColor
                    CTL.BackColor = My.Settings.MyBGColor
                    CTL.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                End If

            Next
        End Sub
        ''' <summary>
        ''' Styles the children of a custom table layout panel. It recurses into nested custom
        ''' panels and sends tab controls to Managetab, so one call can style a whole panel tree.
        ''' </summary>
        Private Sub ManagetableLayOutPanel(ByVal TLP As DCSCustomControls.TableLayoutPanelDCS)
            ' If any step raises an error, control jumps to ErrHandler. The loop then stops, and
            ' the controls not yet visited keep their old look, as do those in any outer call
            ' still looping.
            On Error GoTo ErrHandler
            For Each CTL As Control In TLP.Controls
                If TypeOf CTL Is TableLayoutPanelDCS Or TypeOf CTL Is TableLayoutPanelDCS Then
                    ' A nested custom panel is handled by calling this same routine, so the
                    ' recursion goes as deep as the panels are nested.
                    ManagetableLayOutPanel(CTL)
                ElseIf TypeOf CTL Is FlowLayoutPanel Then
                    Dim fTLP As FlowLayoutPanel = CTL
                    ManageFlowtableLayOutPanel(fTLP)
                ElseIf TypeOf CTL Is TabControl Then
                    Managetab(CTL)
                ElseIf TypeOf CTL Is DataGridView Then
                    Dim GRD As DataGridView = CTL
                    ' Grids inside table panels use GridDefaultsIndia rather than GridDefaults.
                    ' The font is applied after the helper so that the settings font is the one
                    ' that stays.
                    GridDefaultsIndia(GRD)
                    GRD.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                ElseIf TypeOf CTL Is TabControl Then
                ElseIf TypeOf CTL Is JCS.ToggleSwitch Then
                    Dim tgl As JCS.ToggleSwitch = CTL
                    tgl.GrayWhenDisabled = False
                    tgl.OnFont = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                    tgl.OffFont = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                ElseIf TypeOf CTL Is Label AndAlso Not TypeOf CTL Is LabelDCS Then
                    ' A standard label gets only the font. The test excludes LabelDCS so that
                    ' custom labels fall through to the branch that also sets
                    ' DisableRightButtonSwap.
                    CTL.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                ElseIf TypeOf CTL Is Label AndAlso Not TypeOf CTL Is LabelDCS Then
                    Dim lbl As Label = CTL
                    lbl.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                ElseIf TypeOf CTL Is LabelDCS Then
                    Dim lbl As LabelDCS = CTL
                    lbl.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                    lbl.DisableRightButtonSwap = True
                ElseIf TypeOf CTL Is Button Then
                    Dim btn As Button = CTL
                    btn.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                    btn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
                    btn.FlatAppearance.BorderSize = 0
                    btn.FlatAppearance.MouseDownBackColor = My.Settings.MyButtonColor
                    btn.FlatAppearance.MouseOverBackColor = My.Settings.MyButtonHOverColor
                    btn.BackColor = My.Settings.MyBgColorDark
                ElseIf TypeOf CTL Is DCSCustomControls.ComboBoxDCS Then
                    CTL.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                ElseIf TypeOf CTL Is DCSCustomControls.TextBoxDCS Then
                    ' Custom text boxes get textFormat, the contrast text colour, the focus
                    ' background and foreground colours, and the settings font on both MyFont and
                    ' Font.
                    Dim textobj As DCSCustomControls.TextBoxDCS = CTL
                    textFormat(textobj)
                    textobj.ForeColor = My.Settings.MyContrastFontColor
                    textobj.FocusBackColor = My.Settings.MyFocusColor
                    textobj.FocusForeColor = My.Settings.MyFocusForeColor
                    textobj.MyFont = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                    textobj.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                Else
                    ' All remaining control types get the generic background, contrast text colour
                    ' and font, the same as in Managetab.
                    CTL.BackColor = My.Settings.MyBGColor
                    CTL.ForeColor = My.Settings.MyContrastFontColor
                    CTL.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                End If
            Next
            ' Exit Sub stops a successful run from falling into the handler below.
            Exit Sub
ErrHandler:
            ' The error text is joined directly to the label with no separator. For example, a
            ' description of "Bad value" shows as "Bad valueManage table layoutpanel".
            MsgBox(Err.Description & "Manage table layoutpanel", MsgBoxStyle.Exclamation)
        End Sub
        ''' <summary>
        ''' Does the same work as ManagetableLayOutPanel for a standard TableLayoutPanel. Nested
        ''' custom panels found here are passed back to the custom routine.
        ''' </summary>
        Private Sub ManagetableLayOutPanelWindows(ByVal TLP As TableLayoutPanel)
            ' Errors here follow the same pattern: the loop is abandoned and the error is shown in
            ' a message box instead of being raised to the caller.
            On Error GoTo ErrHandler

            For Each CTL As Control In TLP.Controls
                ' Only TableLayoutPanelDCS children go into recursion. A nested plain
                ' TableLayoutPanel takes the final branch, and only the panel itself is styled.
                If TypeOf CTL Is TableLayoutPanelDCS Or TypeOf CTL Is TableLayoutPanelDCS Then
                    ManagetableLayOutPanel(CTL)
                ElseIf TypeOf CTL Is FlowLayoutPanel Then
                    Dim fTLP As FlowLayoutPanel = CTL
                    ManageFlowtableLayOutPanel(fTLP)
                ElseIf TypeOf CTL Is TabControl Then
                    Managetab(CTL)
                ElseIf TypeOf CTL Is DataGridView Then
                    Dim GRD As DataGridView = CTL
                    ' Grids are treated the same way as in the custom panel routine:
                    ' GridDefaultsIndia runs first, then the settings font is applied.
                    GridDefaultsIndia(GRD)
                    GRD.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                ElseIf TypeOf CTL Is TabControl Then
                ElseIf TypeOf CTL Is JCS.ToggleSwitch Then
                    Dim tgl As JCS.ToggleSwitch = CTL
                    tgl.GrayWhenDisabled = False
                    tgl.OnFont = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                    tgl.OffFont = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                ElseIf TypeOf CTL Is Label AndAlso Not TypeOf CTL Is LabelDCS Then
                    CTL.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                ElseIf TypeOf CTL Is LabelDCS Then
                    Dim lbl As LabelDCS = CTL
                    lbl.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                    lbl.DisableRightButtonSwap = True
                ElseIf TypeOf CTL Is Button Then
                    Dim btn As Button = CTL
                    btn.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                    btn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
                    btn.FlatAppearance.BorderSize = 0
                    btn.FlatAppearance.MouseDownBackColor = My.Settings.MyButtonColor
                    btn.FlatAppearance.MouseOverBackColor = My.Settings.MyButtonHOverColor
                    btn.BackColor = My.Settings.MyBgColorDark
                ElseIf TypeOf CTL Is DCSCustomControls.ComboBoxDCS Then
                    CTL.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                ElseIf TypeOf CTL Is DCSCustomControls.TextBoxDCS Then
                    Dim textobj As DCSCustomControls.TextBoxDCS = CTL

                    ' textFormat is called before the theme colours, so the focus and text colours
                    ' below are the ones that apply.
                    textFormat(textobj)
                    textobj.ForeColor = My.Settings.MyContrastFontColor
                    textobj.FocusBackColor = My.Settings.MyFocusColor
                    textobj.FocusForeColor = My.Settings.MyFocusForeColor
                    textobj.MyFont = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                    textobj.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                Else
                    ' Other control types get the generic background, text colour and font.
                    CTL.BackColor = My.Settings.MyBGColor
                    CTL.ForeColor = My.Settings.MyContrastFontColor
                    CTL.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                End If
            Next
            ' Exit Sub keeps a normal completion from reaching the message box.
            Exit Sub
ErrHandler:
            ' The message text is the same as in the custom panel routine, so the box does not
            ' show which of the two routines failed.
            MsgBox(Err.Description & "Manage table layoutpanel", MsgBoxStyle.Exclamation)
        End Sub

    End Class
End Module
