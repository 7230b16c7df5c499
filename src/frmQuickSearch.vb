' A pop-up search form that lets the user find either a program feature or setting, or a record in
' a data entry window, and then open it. Two toggle buttons choose the mode. In features mode,
' BindFeaturesGrid loads rows from VwMainSearch into the shared rsBind, and each keystroke filters
' them on Metatag, description and EasyKey. In data mode, Enter calls readAnywhere with the typed
' text, and BindDataGrid shows rows from tbltempAnywhere. Both queries return the same eight
' columns in the same order, so DGVSearch_CellClick can read fixed cell indexes and route the row
' to LoadForm, LoadAppSettings or LoadVoucherSettings. loadwindow binds and styles the grid before
' first use, and the form can be dragged by TableLayoutPanelDCS1.
Imports System.Data.SqlClient
Imports Google.Apis.Drive.v3.Data

Public Class frmQuickSearch
    ''' <summary>
    ''' Shared by BindFeaturesGrid, BindDataGrid and the filter in txtSearch_TextChanged, so the
    ''' filter applies to whichever query rsBind opened last.
    ''' </summary>
    Dim rsBind As New sqlControl
    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        Try
            ' Enter runs the same search as the text box button. Down moves focus into the grid.
            ' Left, Right, Up, Back and Delete do nothing here, but they still reach the colour
            ' update below.
            Select Case e.KeyCode
                Case Keys.Enter
                    txtSearch_TButtonClick(sender, e)
                Case Keys.Left
                Case Keys.Right
                Case Keys.Up

                Case Keys.Down
                    ' With an empty grid CurrentCell is Nothing, so the next lines throw; the
                    ' catch block shows the message in a box.
                    DGVSearch.ClearSelection()
                    DGVSearch.Focus()
                    DGVSearch.CurrentCell.Selected = True
                Case Keys.Back
                Case Keys.Delete

            End Select
            ' The focus colour shows which mode the box searches: green for features, yellow for
            ' data.
            If btnFeatures.Checked = True Then
                txtSearch.FocusBackColor = Color.LimeGreen
            Else
                txtSearch.FocusBackColor = Color.Yellow
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub


    Private Sub txtSearch_ParentChanged(sender As Object, e As EventArgs) Handles txtSearch.ParentChanged

    End Sub

    Private Sub txtSearch_TButtonClick(sender As Object, e As EventArgs) Handles txtSearch.TButtonClick
        Try
            ' Only data mode goes to the database here; features mode filters the loaded rows in
            ' txtSearch_TextChanged instead.
            If btnDAta.Checked = True Then

                ' The form is disabled and shows a busy cursor while readAnywhere and the rebind
                ' run, then both are restored and focus returns.
                Me.Enabled = False
                Me.Cursor = Cursors.AppStarting
                ' The typed text is wrapped in % on both sides, so typing cash passes %cash%.
                readAnywhere("%" & txtSearch.Text & "%")
                BindDataGrid()
                Me.Cursor = Cursors.Default
                Me.Enabled = True
                Me.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged
        Try
            If btnFeatures.Checked = True Then
                txtSearch.FocusBackColor = Color.LimeGreen
            Else
                txtSearch.FocusBackColor = Color.Yellow
            End If
            ' Every change to the text re-filters the rows already loaded; nothing is queried from
            ' the database in this mode.
            If btnFeatures.Checked = True Then
                ' Each single quote is doubled so the term stays inside the quoted literal: O'Neil
                ' becomes O''Neil. The same escaped text fills all three placeholders.
                rsBind.Filter(String.Format("Metatag  like  '%{0}%' or description like '%{1}%'  or EasyKey like '%{2}%'",
                                              txtSearch.Text.ToString.Replace("'", "''"), txtSearch.Text.ToString.Replace("'", "''"), txtSearch.Text.ToString.Replace("'", "''")))
                DGVSearch.Visible = True
                ' When no feature matches, the form switches to data mode and runs the database
                ' search. Setting btnDAta.Checked raises btnDAta_CheckedChanged, but that handler
                ' acts only when btnDAta is the active control, so the typed text is not cleared
                ' here.
                If Val(DGVSearch.Rows.Count.ToString) <= 0 Then
                    btnDAta.Checked = True
                    txtSearch_TButtonClick(sender, e)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmQuickSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub BindFeaturesGrid()
        Try


            Dim sqlText As String
            ' Reads at most 1000 rows. The CASE turns SettingsType into a one-character glyph in
            ' MyiMAGE, and any other type gives NULL. Spaces are removed from Metatag, so typing
            ' taxmode matches a Metatag of Tax Mode, while a typed space can still match through
            ' description.
            sqlText = "SELECT TOP (1000) [SettingsType], [VchtypeID]  ,[ParentID], Case Settingstype when 'MasterVoucherType' then 'M' when 'VoucherType' then 'T' when 'ApplicationSettings' then '¤' when 'VoucherTypeSettings' then 'Ɵ' end as  MyiMAGE," &
                    "[Vchtype] ,[Description],replace(Metatag,' ','') as Metatag ,Easykey FROM [VwMainSearch] "


            rsBind.Open(sqlText)
            DGVSearch.DataSource = rsBind.bsData

            ' Column layout: 0 to 2 are the type and ids that CellClick reads, 3 is the 40-wide
            ' glyph, 4 is Vchtype, 5 is Description, and 6 and 7 are kept only for the filter.
            If DGVSearch.Columns.Count > 3 Then
                DGVSearch.Columns(0).Visible = False
                DGVSearch.Columns(1).Visible = False
                DGVSearch.Columns(2).Visible = False
                DGVSearch.Columns(3).Width = 40
                DGVSearch.Columns(5).Width = 300
                DGVSearch.Columns(6).Visible = False
                DGVSearch.Columns(7).Visible = False
            End If
            ' Sets a 12-point font for the features list.
            DGVSearch.Font = New Font("Segoe UI", Convert.ToSingle(12), FontStyle.Regular)
            DGVSearch.Visible = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub BindDataGrid()
        Try


            Dim sqlText As String
            ' Maps tbltempAnywhere onto the same eight columns as the features query. SettingsType
            ' is the fixed text MasterVoucherType, UniqueID becomes ParentID, the window name
            ' becomes Vchtype, and FieldName fills both Description and Metatag. MyiMAGE is T when
            ' VchtypeID is above 0 and M otherwise; reads at most 100 rows.
            sqlText = "SELECT TOP (100) 'MasterVoucherType' as [SettingsType], [VchtypeID]  ,UniqueID as [ParentID],case when VchtypeID>0 then 'T' Else 'M' end  as  MyiMAGE," &
            "windowname as [Vchtype] ,FieldName  as [Description],FieldName as [Metatag],'' as Easykey FROM [tbltempAnywhere] "


            rsBind.Open(sqlText)
            DGVSearch.DataSource = rsBind.bsData

            If DGVSearch.Columns.Count > 3 Then
                DGVSearch.Columns(0).Visible = False
                DGVSearch.Columns(1).Visible = False
                DGVSearch.Columns(2).Visible = False
                DGVSearch.Columns(3).Width = 40
                DGVSearch.Columns(5).Width = 300
                DGVSearch.Columns(6).Visible = False
                DGVSearch.Columns(7).Visible = False
                ' Row auto-sizing is set here for data results; features results get it from
                ' loadwindow.
                DGVSearch.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells
            End If
            DGVSearch.Visible = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub frmQuickSearch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ws As New WindowStyles
        ' The back colour comes from user settings, and loadwindow uses the same colour for the
        ' grid.
        Me.BackColor = My.Settings.MyContrastColor

    End Sub
    ''' <summary>
    ''' Binds the features list first, because the column indexes styled below exist only after
    ''' binding; the same colour settings then give the grid the form's background.
    ''' </summary>
    Public Sub loadwindow()
        Try

            BindFeaturesGrid()

            ' Hides the type and id columns again after binding, since CellClick needs their
            ' values but the user does not.
            DGVSearch.Columns(0).Visible = False
            DGVSearch.Columns(1).Visible = False
            DGVSearch.Columns(2).Visible = False
            DGVSearch.Refresh()

            DGVSearch.BackgroundColor = My.Settings.MyContrastColor
            DGVSearch.ForeColor = Color.Black
            DGVSearch.EnableHeadersVisualStyles = False
            DGVSearch.ColumnHeadersVisible = False
            DGVSearch.RowHeadersVisible = False
            DGVSearch.RowHeadersDefaultCellStyle.BackColor = My.Settings.MyContrastColor
            DGVSearch.ColumnHeadersDefaultCellStyle.BackColor = My.Settings.MyContrastColor

            DGVSearch.AlternatingRowsDefaultCellStyle.SelectionForeColor = Color.Black

            Dim myColor As Integer = Color2Integer(My.Settings.MyContrastColor)
            Dim c As New Color                                                   'declare color variable
            c = My.Settings.MyContrastColor
            Dim red As Integer = c.A                                             'alpha
            red = c.R
            red += 30
            Dim gr As Integer = c.G                                              'green
            gr += 20
            Dim bl As Integer = c.B                                              'blue

            bl += 20
            ' Selected plain rows use MyBGColor and selected alternating rows use the colour
            ' getLightColor derives from it, so a selection over several rows keeps the
            ' alternating shades.
            DGVSearch.DefaultCellStyle.SelectionBackColor = My.Settings.MyBGColor
            DGVSearch.AlternatingRowsDefaultCellStyle.SelectionBackColor = getLightColor(My.Settings.MyBGColor)

            DGVSearch.GridColor = My.Settings.MyContrastColor
            DGVSearch.DefaultCellStyle.BackColor = My.Settings.MyContrastColor
            DGVSearch.ColumnHeadersDefaultCellStyle.ForeColor = Color.Black
            DGVSearch.CellBorderStyle = DataGridViewCellBorderStyle.None
            ' Shows Vchtype and Description at 190 and 280 wide, replacing the 300 that
            ' BindFeaturesGrid gave column 5. Column 7 is not touched, so it stays hidden from the
            ' bind.
            DGVSearch.Columns(4).Visible = True
            DGVSearch.Columns(5).Visible = True
            DGVSearch.Columns(6).Visible = False
            DGVSearch.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells
            DGVSearch.Columns(3).Width = 40
            DGVSearch.Columns(4).Width = 190
            DGVSearch.Columns(5).Width = 280
            ' RowTemplate height applies to rows the grid creates after this point.
            DGVSearch.RowTemplate.Height = 50
            DGVSearch.Refresh()

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Packs the colour into one ARGB Integer; opaque white gives -1, because all 32 bits are set.
    ''' </summary>
    Function Color2Integer(ByVal c As Color) As Integer
        Color2Integer = c.ToArgb

    End Function
    ''' <summary>
    ''' Inverse of Color2Integer: Color.FromArgb(-1) gives back opaque white.
    ''' </summary>
    Function Integer2Color(ByVal colorValue As Integer) As Color
        Integer2Color = Color.FromArgb(colorValue)
        'Turn the Integer into a Color

    End Function
    ''' <summary>
    ''' Has no Handles clause, so it runs only when called. It reapplies the Load handler's back
    ''' colour and then closes the form.
    ''' </summary>
    Private Sub CmdClose_Click(sender As Object, e As EventArgs)
        frmQuickSearch_Load(sender, e)
        Me.Close()
    End Sub

    ''' <summary>
    ''' The handler wired to CmdClose.
    ''' </summary>
    Private Sub CmdClose_Click_1(sender As Object, e As EventArgs) Handles CmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Drag state. MouseDown stores the grab point in panel coordinates, MouseMove moves the form
    ''' by the offset from that point, and MouseUp ends the drag.
    ''' </summary>
    Dim IsFormBeingDragged As Boolean = False
    Dim MouseDownX As Integer
    Dim MouseDownY As Integer
    Private Sub frmQuickSearch_MouseDown(sender As Object, e As MouseEventArgs) Handles TableLayoutPanelDCS1.MouseDown
        Try


            If e.Button = MouseButtons.Left Then
                IsFormBeingDragged = True
                MouseDownX = e.X
                MouseDownY = e.Y
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub frmQuickSearch_MouseMove(sender As Object, e As MouseEventArgs) Handles TableLayoutPanelDCS1.MouseMove
        Try


            If IsFormBeingDragged Then
                Dim p As New Point
                ' The panel moves with the form, so e.X is again relative to the grab point. If
                ' the mouse is pressed at X 10 and moves to X 25, the form shifts 15 pixels right
                ' and the grab point stays under the cursor.
                p.X = Me.Location.X + (e.X - MouseDownX)
                p.Y = Me.Location.Y + (e.Y - MouseDownY)
                Me.Location = p
                p = Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub frmQuickSearch_MouseUp(sender As Object, e As MouseEventArgs) Handles TableLayoutPanelDCS1.MouseUp
        If e.Button = MouseButtons.Left Then
            IsFormBeingDragged = False
        End If
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Reads hidden columns of the clicked row to decide what to open. Any exception is swallowed
    ''' after the cursor is reset, for example a click on the header row where e.RowIndex is -1.
    ''' </summary>
    Private Sub DGVSearch_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVSearch.CellClick
        Try
            Cursor = Cursors.WaitCursor
            Dim iType, ID, pID, name As String
            If btnFeatures.Checked = True Then
                iType = Trim(DGVSearch.Rows(e.RowIndex).Cells(0).Value.ToString)
                ID = Trim(DGVSearch.Rows(e.RowIndex).Cells(1).Value.ToString)
                pID = Trim(DGVSearch.Rows(e.RowIndex).Cells(2).Value.ToString)
                name = Trim(DGVSearch.Rows(e.RowIndex).Cells(4).Value.ToString)
                ' In features mode, an ID from 701 to 799 opens a form by its Vchtype name
                ' whatever the type is: ID 750 calls LoadForm(name). Other rows go by
                ' SettingsType, and an unknown type opens nothing.
                If Val(ID) > 700 And Val(ID) < 800 Then
                    LoadForm(name)
                ElseIf iType = "MasterVoucherType" Then
                    LoadForm(ID)
                ElseIf iType = "VoucherType" Then
                    ' Voucher types pass both their own id and their parent id as Long; a blank
                    ' cell would make CLng throw, and that is caught below.
                    LoadForm(ID, , , , CLng(ID), CLng(pID))
                ElseIf iType = "ApplicationSettings" Then
                    LoadAppSettings(CLng(ID))
                ElseIf iType = "VoucherTypeSettings" Then
                    LoadVoucherSettings(CLng(ID), CLng(pID))
                Else

                End If
                Cursor = Cursors.Default
            Else
                ' In data mode, column 1 holds VchtypeID, column 2 holds UniqueID and column 4
                ' holds the window name.
                iType = Trim(DGVSearch.Rows(e.RowIndex).Cells(1).Value.ToString)
                ID = Trim(DGVSearch.Rows(e.RowIndex).Cells(2).Value.ToString)
                name = Trim(DGVSearch.Rows(e.RowIndex).Cells(4).Value.ToString)
                ' The string is compared as a number, so "0" opens the window without a voucher
                ' type and "5" passes type 5.
                If iType > 0 Then
                    LoadForm(name, True, ID, , iType)
                Else
                    LoadForm(name, True, ID)
                End If
                Cursor = Cursors.Default
            End If

        Catch ex As Exception
            Cursor = Cursors.Default

        End Try

    End Sub
    ''' <summary>
    ''' Shows the default frmsettings instance as an MDI child at the top-left, sized from the
    ''' parent: a 1366-wide parent gives a width of 1329. It starts on tab 0, and VchtypeID picks
    ''' the control to focus.
    ''' </summary>
    Private Sub LoadAppSettings(Optional ByVal VchtypeID As Long = Nothing)
        Try
            frmsettings.MdiParent = frmMDIParent
            frmsettings.Top = 0
            frmsettings.Left = 0


            frmsettings.Width = frmMDIParent.Width - 37
            frmsettings.Height = frmMDIParent.Height - 110
            frmsettings.Show()
            frmsettings.Focus()
            ' Tab 0 is selected first, so codes 601 to 617 focus a control on the first page and
            ' any unlisted code, such as 627, leaves the form there with nothing focused.
            frmsettings.tabSettings.SelectedIndex = 0
            Select Case VchtypeID
                Case 601 'Company Name
                    frmsettings.txtCompanyName.Focus()
                Case 602
                    frmsettings.dtpfyStart.Focus()
                Case 603 'dtpfyEnd
                    frmsettings.dtpfyEnd.Focus()
                Case 604 'Address
                    frmsettings.txtaddress.Focus()
                Case 605 'GstNumber
                    frmsettings.txtGStNumber.Focus()
                Case 606 'CstNumber
                    frmsettings.txtCStNum.Focus()
                Case 607 'Email
                    frmsettings.txtEmail.Focus()
                Case 608 'Fax
                    frmsettings.txtFax.Focus()
                Case 609 'Registration Numbers
                    frmsettings.txtRegistrationNumbers.Focus()
                Case 610 'Landphone Number
                    frmsettings.txtLandPhoneNumber.Focus()
                Case 611 'MpbiLENO
                    frmsettings.txtMobileNumbers.Focus()
                Case 612 'City
                    frmsettings.txtCity.Focus()
                Case 613 'State
                    frmsettings.cmbState.Focus()
                Case 614 'Country
                    frmsettings.cmbCountry.Focus()
                Case 615 'PostalCode
                    frmsettings.txtPostalCode.Focus()
                Case 616 'ContactPerson Name
                    frmsettings.txtcontactPersonName.Focus()
                Case 617 'ContactPersonUnicodename
                    frmsettings.txtContactPersonUnicodeName.Focus()
                Case 618 'Serial NO Tracking
                    ' For codes from 618 on, the tab is switched before Focus, so the control is
                    ' on the visible page. Codes 618 to 626 use tab 1, 628 to 630 tab 2, 631 to
                    ' 640 tab 3, 641 and 648 to 651 tab 4, 642 to 644 tab 5, 645 tab 6, 646 tab 7
                    ' and 647 tab 8.
                    frmsettings.tabSettings.SelectedIndex = 1
                    frmsettings.tgsSerialNotracking.Focus()
                Case 619 'CostCentre
                    frmsettings.tabSettings.SelectedIndex = 1
                    frmsettings.tgsCostCentre.Focus()
                Case 620 'PricelistPrefix
                    frmsettings.tabSettings.SelectedIndex = 1
                    frmsettings.tgsPriceList.Focus()
                Case 621 'SMS
                    frmsettings.tabSettings.SelectedIndex = 1
                    frmsettings.tgsSMS.Focus()
                Case 622 'Area
                    frmsettings.tabSettings.SelectedIndex = 1
                    frmsettings.tgsArea.Focus()
                Case 623 'Agent
                    frmsettings.tabSettings.SelectedIndex = 1
                    frmsettings.tgsAgent.Focus()
                Case 624 'Unit
                    frmsettings.tabSettings.SelectedIndex = 1
                    frmsettings.tgsUnit.Focus()
                Case 625 'Tax and Duties
                    frmsettings.tabSettings.SelectedIndex = 1
                    frmsettings.cmbTaxAndDuties.Focus()
                Case 626 'CustomerCradOffers
                    frmsettings.tabSettings.SelectedIndex = 1
                    frmsettings.tgsCustomerCardOffers.Focus()
                Case 628 'LAnguage
                    frmsettings.tabSettings.SelectedIndex = 2
                    frmsettings.cmbLanguage.Focus()
                Case 629 'LanguageTest
                    frmsettings.tabSettings.SelectedIndex = 2
                    frmsettings.txtLanguageTest.Focus()
                Case 630 'LanguageRight to left
                    frmsettings.tabSettings.SelectedIndex = 2
                    frmsettings.tgsLanguageRightToleft.Focus()
                Case 631 'currencydecimal
                    frmsettings.tabSettings.SelectedIndex = 3
                    frmsettings.cmbCurrencyDecimals.Focus()
                Case 632 'Currency inWords
                    frmsettings.tabSettings.SelectedIndex = 3
                    frmsettings.cmbInWords.Focus()
                Case 633 'CurrencyMajorName
                    frmsettings.tabSettings.SelectedIndex = 3
                    frmsettings.txtMajorCurrency.Focus()
                Case 634 'CurrencyMajorSymbol
                    frmsettings.tabSettings.SelectedIndex = 3
                    frmsettings.txtMajorCurrencySymbol.Focus()
                Case 635 'CurrencyMinorName
                    frmsettings.tabSettings.SelectedIndex = 3
                    frmsettings.txtMinorCurrency.Focus()
                Case 636 'CurrencyMinorSymbol
                    frmsettings.tabSettings.SelectedIndex = 3
                    frmsettings.txtMinorCurrencySymbol.Focus()
                Case 637 'Multi Currency
                    frmsettings.tabSettings.SelectedIndex = 3
                    frmsettings.tgsMultiCurrency.Focus()
                Case 638 'Milddle East Currency
                    frmsettings.tabSettings.SelectedIndex = 3
                    frmsettings.tgsMiddleEastCurrency.Focus()
                Case 639 'Currency Qty decimal
                    frmsettings.tabSettings.SelectedIndex = 3
                    frmsettings.cmbQtyDecimalFormat.Focus()
                Case 640 'CommaSeparated
                    frmsettings.tabSettings.SelectedIndex = 3
                    frmsettings.cmbCommaSeparated.Focus()
                Case 641 'Payroll
                    frmsettings.tabSettings.SelectedIndex = 4
                Case 642 'Audit Tracking
                    frmsettings.tabSettings.SelectedIndex = 5
                    frmsettings.tgsDayBookPrefix.Focus()
                Case 643 'StatementVertical
                    frmsettings.tabSettings.SelectedIndex = 5
                    frmsettings.tgsVerticalStatements.Focus()
                Case 644 'SplitAcc Grps
                    frmsettings.tabSettings.SelectedIndex = 5
                    frmsettings.chkLCustomerAccGrps.Focus()
                Case 645 'Reports
                    frmsettings.tabSettings.SelectedIndex = 6
                    frmsettings.cmbDefaultDatePeriodForReport.Focus()
                Case 646 'Automation
                    frmsettings.tabSettings.SelectedIndex = 7
                Case 647 'SMTP
                    frmsettings.tabSettings.SelectedIndex = 8
                    frmsettings.txtEmailIDToSentMaills.Focus()
                Case 648 'IntelliExpiry
                    frmsettings.tabSettings.SelectedIndex = 4
                    frmsettings.tgsExpiry.Focus()
                Case 649 'Barcode General Settings
                    frmsettings.tabSettings.SelectedIndex = 4
                    frmsettings.tgsBarCode.Focus()
                Case 650 'VoucherPrefix
                    frmsettings.tabSettings.SelectedIndex = 4
                    frmsettings.dgvVouchertype.Focus()
                Case 651
                    frmsettings.tabSettings.SelectedIndex = 4
                    frmsettings.txtBarcodeprefix.Focus()

            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the default frmVouchertype instance as an MDI child of frmMDIParent and colours it
    ''' through WindowStyles. The form is loaded with ParentID, and VchtypeID then picks the control
    ''' or tab to show.
    ''' </summary>
    Private Sub LoadVoucherSettings(Optional ByVal VchtypeID As Long = Nothing, Optional ByVal ParentID As Long = Nothing)
        Try

            Dim fvc As New frmVouchertype
            frmVouchertype.MdiParent = frmMDIParent
            frmMDIParent.Show()
            Dim w As New WindowStyles
            w.changewindowColor(frmVouchertype)
            frmVouchertype.Show()
            ' Loadwindow runs after Show, with ParentID, so the form's controls hold that voucher
            ' type before one is focused below.
            frmVouchertype.Loadwindow(True, ParentID)
            frmVouchertype.Focus()
            ' Codes 1 to 11 and 27 focus a control on the first tab. Codes 22 to 24, 26 and 28
            ' only switch tabs, and 14, 21, 25 or any code above 32 leave the form as loaded.
            Select Case VchtypeID
                Case 1
                    frmVouchertype.txtVchType.Focus()
                Case 2
                    frmVouchertype.txtSortOrder.Focus()
                Case 3
                    frmVouchertype.cboParentVchType.Focus()
                Case 4
                    frmVouchertype.txtEasyKey.Focus()
                Case 5
                    frmVouchertype.cboNumbering.Focus()
                Case 6
                    frmVouchertype.cboShortKey.Focus()
                Case 7
                    frmVouchertype.txtPrefix.Focus()
                Case 8
                    frmVouchertype.chkMobileVoucher.Focus()
                Case 9
                    frmVouchertype.TgsActive.Focus()
                Case 10
                    frmVouchertype.lstPrimaryCostCentre.Focus()
                Case 11
                    frmVouchertype.txtProperty.Focus()
                Case 27
                    frmVouchertype.chkTouchMode.Focus()
                Case 12
                    frmVouchertype.tabVchTYpe.SelectedIndex = 1
                    frmVouchertype.trvAcGroupCredit.Focus()
                Case 13
                    frmVouchertype.tabVchTYpe.SelectedIndex = 2
                    frmVouchertype.LstItemClass.Focus()
                Case 15
                    frmVouchertype.tabVchTYpe.SelectedIndex = 4
                    frmVouchertype.CboMOP.Focus()
                Case 16
                    frmVouchertype.tabVchTYpe.SelectedIndex = 4
                    frmVouchertype.cboTaxMode.Focus()
                Case 17
                    frmVouchertype.tabVchTYpe.SelectedIndex = 4
                    frmVouchertype.cboAgent.Focus()
                Case 18
                    frmVouchertype.tabVchTYpe.SelectedIndex = 4
                    frmVouchertype.cboPriceList.Focus()
                Case 19
                    frmVouchertype.tabVchTYpe.SelectedIndex = 4
                    frmVouchertype.cboSalesMan.Focus()
                Case 20
                    frmVouchertype.tabVchTYpe.SelectedIndex = 4
                    frmVouchertype.cboPrintScheme.Focus()
                Case 22
                    frmVouchertype.tabVchTYpe.SelectedIndex = 5
                Case 23
                    frmVouchertype.tabVchTYpe.SelectedIndex = 5

                Case 24
                    frmVouchertype.tabVchTYpe.SelectedIndex = 5
                Case 26
                    frmVouchertype.tabVchTYpe.SelectedIndex = 6
                Case 28
                    frmVouchertype.tabVchTYpe.SelectedIndex = 6
                Case 29
                    frmVouchertype.tabVchTYpe.SelectedIndex = 7
                    frmVouchertype.cboDefaultCriteria.Focus()
                Case 30
                    frmVouchertype.tabVchTYpe.SelectedIndex = 3
                    frmVouchertype.chkLstCalculation.Focus()
                Case 31
                    frmVouchertype.tabVchTYpe.SelectedIndex = 3
                    frmVouchertype.chkLstTochSettings.Focus()
                Case 32
                    frmVouchertype.tabVchTYpe.SelectedIndex = 3
                    frmVouchertype.cmbMMRPSortOrder.Focus()
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub DGVSearch_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVSearch.CellContentClick

    End Sub

    Private Sub DGVSearch_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DGVSearch.DataBindingComplete
        Try

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub DGVSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles DGVSearch.KeyDown
        Try
            ' Left and Right leave the handler at once. Down clears the selection and selects the
            ' first row; with no rows Rows(0) throws and the message is shown.
            Select Case e.KeyCode
                Case Keys.Left
                    Exit Sub
                Case Keys.Right
                    Exit Sub
                Case Keys.Up

                Case Keys.Down
                    DGVSearch.ClearSelection()
                    DGVSearch.Rows(0).Selected = True

            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub frmQuickSearch_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    End Sub

    ''' <summary>
    ''' Visual Basic names ignore case, so BtnFeatures is the same control as btnFeatures. If
    ''' ActiveControl is Nothing, On Error Resume Next skips the failed Name read and CntrlName
    ''' stays Nothing, so nothing runs.
    ''' </summary>
    Private Sub BtnFeatures_CheckedChanged(sender As Object, e As EventArgs) Handles BtnFeatures.CheckedChanged
        On Error Resume Next
        Dim CntrlName As String
        Cursor = Cursors.Default
        CntrlName = ActiveControl.Name
        ' Reacts only when the button itself has focus, that is, when the user pressed it; changes
        ' made from code elsewhere skip the reload.
        If CntrlName = BtnFeatures.Name Then
            NotifyIcon("Intelo Search", "Search software features. what you want to set here", 5000)
            ' Reloads the full feature list into rsBind, replacing data results, so the next
            ' keystroke filters feature rows again.
            BindFeaturesGrid()
            txtSearch.Focus()
        End If
    End Sub

    Private Sub btnDAta_CheckedChanged(sender As Object, e As EventArgs) Handles btnDAta.CheckedChanged
        On Error Resume Next
        Dim CntrlName As String
        Cursor = Cursors.Default
        CntrlName = ActiveControl.Name
        ' Like the features handler, this runs only when the user pressed the button, not when
        ' txtSearch_TextChanged switches modes from code.
        If CntrlName = btnDAta.Name Then
            NotifyIcon("Intelo Search", "Search data entered in software. search master or transaction window from here", 5000)
            ' Clearing the text raises txtSearch_TextChanged, which filters only while btnFeatures
            ' is checked. The grid stays hidden until BindDataGrid shows results again.
            txtSearch.Text = ""
            txtSearch.Focus()
            DGVSearch.Visible = False
        End If
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click

    End Sub
End Class
