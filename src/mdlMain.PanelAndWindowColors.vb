' Applies the user's saved look to Windows Forms controls: colors from My.Settings, one regular
' font built from FontName and FontSize, and a text-case mode taken from DCSApp.FormatText. The
' public changewindowColor overloads walk a form's top-level controls and hand each container to a
' type-specific helper. Each helper walks that container's direct children and sets fonts, colors,
' flat button styles, toggle-switch fonts and text box focus colors, branch by branch. Some nested
' containers are passed back into the helpers, so styling spreads down the control tree. The
' two-argument overload also gives one chosen table layout panel the contrast colors after the
' form pass. stylegridstyle1 is a separate entry point that styles a single header-less grid.
Partial Module mdlMain
    Partial Public Class WindowStyles

        ''' <summary>
        ''' Styles the direct children of a FlowLayoutPanel and recurses into nested table layout
        ''' panels, flow panels and tab controls. The first branch whose type test matches wins, so
        ''' the order of the ElseIf tests decides which styling a control gets.
        ''' </summary>
        Private Sub ManageFlowtableLayOutPanel(ByVal TLP As FlowLayoutPanel)
            ' Any runtime error, such as Convert.ToSingle failing on a non-numeric FontSize, jumps
            ' to the handler and ends the whole loop. Controls after the failing one keep their
            ' old style.
            On Error GoTo hell

            For Each Ctrl As Control In TLP.Controls
                If TypeOf Ctrl Is DCSCustomControls.TableLayoutPanelDCS Or TypeOf Ctrl Is DCSCustomControls.TableLayoutPanelDCS Then
                    ManagetableLayOutPanel(Ctrl)
                ElseIf TypeOf Ctrl Is FlowLayoutPanel Then
                    ManageFlowtableLayOutPanel(Ctrl)
                ElseIf TypeOf Ctrl Is FlowLayoutPanel Then
                    ManageFlowtableLayOutPanel(Ctrl)
                ElseIf TypeOf Ctrl Is TabControl Then
                    Managetab(Ctrl)
                ElseIf TypeOf Ctrl Is DataGridView Then
                    ' GridDefaultsIndia runs first, so the font assigned next is the one the grid
                    ' keeps.
                    GridDefaultsIndia(Ctrl)
                    CType(Ctrl, DataGridView).Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                ElseIf TypeOf Ctrl Is System.Windows.Forms.TabControl Then
                ElseIf TypeOf Ctrl Is JCS.ToggleSwitch Then
                    With CType(Ctrl, JCS.ToggleSwitch)
                        ' Keeps the switch drawn in its normal colors when it is disabled, instead
                        ' of grayed.
                        .GrayWhenDisabled = False
                        .OnFont = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                        .OffFont = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                    End With
                ElseIf TypeOf Ctrl Is Label Then
                    Ctrl.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                ElseIf TypeOf Ctrl Is DCSCustomControls.LabelDCS Then
                    With CType(Ctrl, DCSCustomControls.LabelDCS)
                        CType(Ctrl, Control).Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                        .DisableRightButtonSwap = True
                    End With
                ElseIf TypeOf Ctrl Is System.Windows.Forms.Button Then
                    With CType(Ctrl, System.Windows.Forms.Button)
                        .Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                        ' FlatAppearance colors only take effect with FlatStyle.Flat. A zero
                        ' border leaves just the settings colors for the normal, hover and pressed
                        ' states.
                        .FlatStyle = FlatStyle.Flat
                        .FlatAppearance.BorderSize = 0
                        .FlatAppearance.MouseDownBackColor = My.Settings.MyButtonColor
                        .FlatAppearance.MouseOverBackColor = My.Settings.MyButtonHOverColor
                        .BackColor = My.Settings.MyBgColorDark

                    End With
                ElseIf TypeOf Ctrl Is DCSCustomControls.ComboBoxDCS Then
                    Ctrl.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                ElseIf TypeOf Ctrl Is DCSCustomControls.TextBoxDCS Then
                    With CType(Ctrl, DCSCustomControls.TextBoxDCS)
                        ' Sets the case-conversion mode before the colors and fonts. MyFont and
                        ' Font both get the same new font, so the custom font property and the
                        ' base property stay in step.
                        textFormat(CType(Ctrl, DCSCustomControls.TextBoxDCS))
                        .ForeColor = My.Settings.MyContrastFontColor
                        .FocusBackColor = My.Settings.MyFocusColor
                        .FocusForeColor = My.Settings.MyFocusForeColor
                        .MyFont = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                        .Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                    End With
                Else
                    ' Fallback for any other control type: background, text color and font come
                    ' from the settings. The control's own children are not visited.
                    Ctrl.BackColor = My.Settings.MyBGColor
                    Ctrl.ForeColor = My.Settings.MyContrastFontColor
                    Ctrl.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                End If
            Next

            ' Skips the handler on normal completion.
            Exit Sub
hell:
            ' The error text and the fixed label are joined without a separator, and the message
            ' box is modal.
            MsgBox(Err.Description & "Manage table layoutpanel", MsgBoxStyle.Exclamation)
        End Sub

        ''' <summary>
        ''' Same walk as the flow-panel helper, but for a Panel. Grids go through GridDefaults
        ''' rather than GridDefaultsIndia and also get the background colors and no border.
        ''' </summary>
        Private Sub ManagePanel(ByVal TLP As Panel)
            ' An error stops the loop for the rest of this panel's children and reports through
            ' the message box below.
            On Error GoTo hell

            For Each Ctrl As Control In TLP.Controls
                If TypeOf Ctrl Is DCSCustomControls.TableLayoutPanelDCS Or TypeOf Ctrl Is DCSCustomControls.TableLayoutPanelDCS Then
                    ManagetableLayOutPanel(Ctrl)
                ElseIf TypeOf Ctrl Is System.Windows.Forms.TabControl Then
                    Managetab(Ctrl)
                ElseIf TypeOf Ctrl Is DataGridView Then
                    With CType(Ctrl, DataGridView)
                        ' Runs before the explicit assignments below, so those colors, the border
                        ' style and the font are the ones left in place.
                        GridDefaults(CType(Ctrl, DataGridView))
                        .BackColor = My.Settings.MyBGColor
                        .BackgroundColor = My.Settings.MyBGColor
                        .BorderStyle = BorderStyle.None
                        .ForeColor = My.Settings.MyContrastFontColor
                        .Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)

                    End With
                ElseIf TypeOf Ctrl Is TabControl Then
                    GoTo Nxt
                ElseIf TypeOf Ctrl Is JCS.ToggleSwitch Then
                    With CType(Ctrl, JCS.ToggleSwitch)
                        .GrayWhenDisabled = False
                        .OnFont = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                        .OffFont = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                    End With
                ElseIf TypeOf Ctrl Is Label Then
                    Ctrl.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                ElseIf TypeOf Ctrl Is DCSCustomControls.LabelDCS Then
                    With CType(Ctrl, DCSCustomControls.LabelDCS)
                        CType(Ctrl, Control).Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                        .DisableRightButtonSwap = True
                    End With
                ElseIf TypeOf Ctrl Is DCSCustomControls.ComboBoxDCS Then
                    Ctrl.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                ElseIf TypeOf Ctrl Is DCSCustomControls.TextBoxDCS Then
                    With CType(Ctrl, DCSCustomControls.TextBoxDCS)
                        textFormat(CType(Ctrl, DCSCustomControls.TextBoxDCS))
                        .ForeColor = My.Settings.MyContrastFontColor
                        .FocusBackColor = My.Settings.MyFocusColor
                        .FocusForeColor = My.Settings.MyFocusForeColor
                        .MyFont = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                        .Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                    End With
                Else
                    ' A nested Panel or FlowLayoutPanel also lands here. It gets colors and a
                    ' font, but its children are not styled by this call.
                    Ctrl.BackColor = My.Settings.MyBGColor
                    Ctrl.ForeColor = My.Settings.MyContrastFontColor
                    Ctrl.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                End If
Nxt:
            Next

            Exit Sub
hell:
            ' Shown with the same label text as the flow-panel helper.
            MsgBox(Err.Description & "Manage table layoutpanel", MsgBoxStyle.Exclamation)
        End Sub

        ''' <summary>
        ''' Styles a whole form, then gives ContrastTLP and its direct children the contrast
        ''' palette. This overload has no error handler, so failures outside the helpers reach the
        ''' caller.
        ''' </summary>
        Public Sub changewindowColor(ByVal MyForm As Form, ByVal ContrastTLP As DCSCustomControls.TableLayoutPanelDCS)
            ' Sets the form background before the children, so any control that inherits its
            ' parent's BackColor follows the new color.
            MyForm.BackColor = My.Settings.MyBGColor
            ' First pass handles only container types. A control placed directly on the form that
            ' is not one of these containers is left unchanged by this loop.
            For Each Ctrl As Control In MyForm.Controls
                If TypeOf Ctrl Is DCSCustomControls.TableLayoutPanelDCS Then
                    ManagetableLayOutPanel(Ctrl)
                ElseIf TypeOf Ctrl Is TableLayoutPanel Then
                    ManagetableLayOutPanelWindows(Ctrl)
                ElseIf TypeOf Ctrl Is TabControl Then
                    Managetab(Ctrl)
                ElseIf TypeOf Ctrl Is SplitContainer Then
                    ManageSplitControl(Ctrl)
                ElseIf TypeOf Ctrl Is FlowLayoutPanel Then
                    ManageFlowtableLayOutPanel(Ctrl)
                End If
            Next
            ' Runs after the form pass. If ContrastTLP was also reached as a child of the form,
            ' the contrast settings applied here come last and win.
            ContrastTLP.BackColor = My.Settings.MyContrastColor
            ' The cast requires TableLayoutPanelDCS to be a TableLayoutPanel. Only the panel's
            ' direct children are visited in this loop; deeper levels rely on the helpers.
            For Each Ctrl As Control In CType(ContrastTLP, TableLayoutPanel).Controls
                If TypeOf Ctrl Is DCSCustomControls.TableLayoutPanelDCS Then
                    ManagetableLayOutPanel(Ctrl)
                ElseIf TypeOf Ctrl Is TableLayoutPanel Then
                    ManagetableLayOutPanelWindows(Ctrl)
                ElseIf TypeOf Ctrl Is TabControl Then
                    Managetab(Ctrl)
                ElseIf TypeOf Ctrl Is System.Windows.Forms.Button Then
                    With CType(Ctrl, System.Windows.Forms.Button)
                        .Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                        .FlatStyle = FlatStyle.Flat
                        .FlatAppearance.BorderSize = 0
                        .FlatAppearance.MouseDownBackColor = My.Settings.MyButtonColor
                        .FlatAppearance.MouseOverBackColor = My.Settings.MyButtonHOverColor
                        .BackColor = My.Settings.MyBgColorDark
                    End With
                ElseIf TypeOf Ctrl Is DataGridView Then
                    ' Grids inside the contrast panel take the contrast color directly, without
                    ' any GridDefaults call.
                    Ctrl.BackColor = My.Settings.MyContrastColor
                    Ctrl.ForeColor = My.Settings.MyContrastFontColor
                    Ctrl.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                ElseIf TypeOf Ctrl Is System.Windows.Forms.TabControl Then
                    GoTo skip
                ElseIf TypeOf Ctrl Is System.Windows.Forms.Label AndAlso Not TypeOf Ctrl Is DCSCustomControls.LabelDCS Then
                    Ctrl.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                ElseIf TypeOf Ctrl Is DCSCustomControls.LabelDCS Then
                    With CType(Ctrl, DCSCustomControls.LabelDCS)
                        CType(Ctrl, Control).Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                        .DisableRightButtonSwap = True
                    End With
                ElseIf TypeOf Ctrl Is Label Then
                    Dim ctlLab As Label = CType(Ctrl, Label)
                    ctlLab.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                ElseIf TypeOf Ctrl Is DCSCustomControls.ComboBoxDCS Or TypeOf Ctrl Is DCSCustomControls.LabelDCS Then
                    Ctrl.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                ElseIf TypeOf Ctrl Is DCSCustomControls.TextBoxDCS Then
                    With CType(Ctrl, DCSCustomControls.TextBoxDCS)
                        ' Unlike the other text box branches, this one also sets BackColor, so
                        ' text boxes blend with the contrast panel instead of the form background.
                        textFormat(CType(Ctrl, DCSCustomControls.TextBoxDCS))
                        .ForeColor = My.Settings.MyContrastFontColor
                        .BackColor = My.Settings.MyContrastColor
                        .FocusBackColor = My.Settings.MyFocusColor
                        .FocusForeColor = My.Settings.MyFocusForeColor
                        .MyFont = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                        .Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                    End With
                Else
                    ' Fallback for other types inside the contrast panel uses the contrast
                    ' background rather than MyBGColor.
                    Ctrl.BackColor = My.Settings.MyContrastColor
                    Ctrl.ForeColor = My.Settings.MyContrastFontColor
                    Ctrl.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                End If
skip:
            Next
            ' Forces an immediate repaint so every changed color and font shows at once.
            MyForm.Refresh()
        End Sub

        ''' <summary>
        ''' Single-argument form: also sets the icon and repairs an unset contrast color. It styles
        ''' leaf controls placed directly on the form as well as containers.
        ''' </summary>
        Public Sub changewindowColor(ByVal MyForm As Form)
            MyForm.BackColor = My.Settings.MyBGColor
            ' Every form styled through this overload takes the icon of the frmMDIParent default
            ' instance.
            MyForm.Icon = frmMDIParent.Icon
            ' A Color whose Name is "0" is the empty, never-set color. It is replaced in the
            ' in-memory settings with PowderBlue before any helper reads MyContrastColor.
            If My.Settings.MyContrastColor.Name.ToString = "0" Then My.Settings.MyContrastColor = Color.PowderBlue
            ' Branch order matters because of inheritance. FlowLayoutPanel and TableLayoutPanelDCS
            ' are tested before Panel because both derive from Panel. For example, a plain
            ' TableLayoutPanel matches neither of the first two tests and is handled by
            ' ManagePanel.
            For Each Ctrl As Control In MyForm.Controls
                If TypeOf Ctrl Is DCSCustomControls.TableLayoutPanelDCS Then
                    ManagetableLayOutPanel(Ctrl)
                ElseIf TypeOf Ctrl Is FlowLayoutPanel Then
                    ManageFlowtableLayOutPanel(Ctrl)
                ElseIf TypeOf Ctrl Is Panel Then
                    ManagePanel(Ctrl)
                ElseIf TypeOf Ctrl Is TabControl Then
                    Managetab(Ctrl)
                ElseIf TypeOf Ctrl Is SplitContainer Then
                    ManageSplitControl(Ctrl)
                ElseIf TypeOf Ctrl Is System.Windows.Forms.DataGridView Then
                    With CType(Ctrl, DataGridView)
                        ' Same order as in ManagePanel: defaults first, then the explicit colors,
                        ' border and font override whatever the defaults set.
                        GridDefaultsIndia(CType(Ctrl, DataGridView))
                        .BackColor = My.Settings.MyBGColor
                        .BackgroundColor = My.Settings.MyBGColor
                        .BorderStyle = BorderStyle.None
                        .ForeColor = My.Settings.MyContrastFontColor
                        .Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                    End With
                ElseIf TypeOf Ctrl Is System.Windows.Forms.TabControl Then
                    Ctrl.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                ElseIf TypeOf Ctrl Is DCSCustomControls.LabelDCS Then
                    ' Tested ahead of the plain Label case, so a LabelDCS that also inherits Label
                    ' still reaches this branch and gets DisableRightButtonSwap.
                    With CType(Ctrl, DCSCustomControls.LabelDCS)
                        CType(Ctrl, Control).Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                        .DisableRightButtonSwap = True
                    End With
                ElseIf TypeOf Ctrl Is System.Windows.Forms.Label Then
                    Dim ctlLab As Label = CType(Ctrl, Label)
                    ctlLab.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                ElseIf TypeOf Ctrl Is System.Windows.Forms.Button Then
                    With CType(Ctrl, System.Windows.Forms.Button)
                        .Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                        ' Flat style is needed for the MouseDown and MouseOver colors below to be
                        ' used.
                        .FlatStyle = FlatStyle.Flat
                        .FlatAppearance.BorderSize = 0
                        .FlatAppearance.MouseDownBackColor = My.Settings.MyButtonColor
                        .FlatAppearance.MouseOverBackColor = My.Settings.MyButtonHOverColor
                        .BackColor = My.Settings.MyBgColorDark
                    End With
                ElseIf TypeOf Ctrl Is System.Windows.Forms.Label Then
                    Ctrl.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                ElseIf TypeOf Ctrl Is DCSCustomControls.ComboBoxDCS Then
                    Ctrl.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                ElseIf TypeOf Ctrl Is JCS.ToggleSwitch Then
                    With CType(Ctrl, JCS.ToggleSwitch)
                        .GrayWhenDisabled = False
                        .OnFont = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                        .OffFont = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                    End With
                ElseIf TypeOf Ctrl Is DCSCustomControls.TextBoxDCS Then
                    With CType(Ctrl, DCSCustomControls.TextBoxDCS)
                        ' Applies the app-wide case mode. No BackColor is set here, so the text
                        ' box keeps its own background; only text and focus colors come from the
                        ' settings.
                        textFormat(CType(Ctrl, DCSCustomControls.TextBoxDCS))
                        .ForeColor = My.Settings.MyContrastFontColor
                        .FocusBackColor = My.Settings.MyFocusColor
                        .FocusForeColor = My.Settings.MyFocusForeColor
                        .MyFont = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                        .Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                    End With
                Else
                    ' Leaf controls placed directly on the form get the base background and
                    ' contrast text color.
                    Ctrl.BackColor = My.Settings.MyBGColor
                    Ctrl.ForeColor = My.Settings.MyContrastFontColor
                    Ctrl.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
                End If
            Next
            ' Repaints the form after all children have been restyled.
            MyForm.Refresh()
        End Sub

        ''' <summary>
        ''' Maps the app-wide DCSApp.FormatText string onto the text box's TextFormat enum.
        ''' </summary>
        Private Sub textFormat(ByVal textboxcontrol As DCSCustomControls.TextBoxDCS)
            ' Compares against fixed literal strings. For example, "UPPERCASE" selects UPPERCASE,
            ' while "Title" or an unset value falls through to NoFormatting.
            Select Case DCSApp.FormatText
                Case "Sentencecase"
                    textboxcontrol.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.SentenceCase
                Case "UPPERCASE"
                    textboxcontrol.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.UPPERCASE
                Case "lowercase"
                    textboxcontrol.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.lowercase
                Case "ProperCase"
                    textboxcontrol.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.ProperCase
                ' Any unrecognized mode turns case conversion off rather than raising an error.
                Case Else
                    textboxcontrol.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
            End Select
        End Sub

        ''' <summary>
        ''' Styles one grid as a header-less list: base colors, an orange selection with white text,
        ''' and a bold settings font. Touch-screen mode enlarges the text and rows.
        ''' </summary>
        Public Sub stylegridstyle1(ByVal DGVExplorer As DataGridView)

            Try
                ' Refreshes before restyling. The property assignments below trigger their own
                ' invalidation.
                DGVExplorer.Refresh()
                DGVExplorer.BackgroundColor = My.Settings.MyBGColor
                DGVExplorer.ForeColor = My.Settings.MyContrastFontColor
                DGVExplorer.EnableHeadersVisualStyles = False
                ' Both header rows are hidden. The header colors set below only show if a caller
                ' makes the headers visible again.
                DGVExplorer.ColumnHeadersVisible = False
                DGVExplorer.RowHeadersVisible = False
                DGVExplorer.RowHeadersDefaultCellStyle.BackColor = My.Settings.MyContrastColor
                DGVExplorer.ColumnHeadersDefaultCellStyle.BackColor = My.Settings.MyContrastColor
                DGVExplorer.DefaultCellStyle.SelectionBackColor = Color.Orange
                DGVExplorer.DefaultCellStyle.SelectionForeColor = Color.White
                ' The bold font is the final font unless touch-screen mode replaces it below.
                DGVExplorer.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Bold)
                DGVExplorer.ColumnHeadersDefaultCellStyle.ForeColor = Color.Black
                ' In touch mode the bold font is replaced by a regular 16-point font and rows are
                ' at least 50 pixels tall. For example, with FontSize 9 the grid ends at 16-point
                ' regular, not 9-point bold.
                If DCSApp.blnTouchScreen Then
                    DGVExplorer.Font = New Font(My.Settings.FontName, Convert.ToSingle(16), FontStyle.Regular)
                    DGVExplorer.RowTemplate.MinimumHeight = 50
                End If
            Catch ex As Exception
                ' Failures are reported in a modal box with the same fixed label the panel helpers
                ' use, and the grid keeps whatever styling was applied before the error.
                MsgBox(ex.Message & "Manage table layoutpanel", MsgBoxStyle.Exclamation)
            End Try

        End Sub

    End Class
End Module
