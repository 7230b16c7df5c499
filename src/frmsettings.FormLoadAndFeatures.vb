' Sets up the settings form: it fills the selectors, adds the settings menu and styles the form,
' loads stored values, then hides or locks options by feature flags and stock count. Load calls
' fillCombo, EnableDisableFeatures, fillData, fillCompanyDetails, fillPricelist and
' FixSoftwareFEatures in that order, so FixSoftwareFEatures applies its Checked changes last. The
' rows of dgvSettings drive tabSettings: entering row N selects tab N, so row order must match tab
' page order. Resize pins the form to the top-left corner and shares row heights across the first
' nine menu rows.
Imports System.Net.Mime.MediaTypeNames

Partial Public Class frmsettings
    Inherits System.Windows.Forms.Form

    Dim rs As New sqlControl
    Dim cn As New sqlControl

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Reads flags from SoftwareFEatures. For each flag that is False it hides the label and toggle
    ''' and usually unchecks the toggle. The Area toggle is set to Checked = True instead.
    ''' CurrencyExchange is the only flag with an Else branch, which shows its controls again when
    ''' the flag is on. UnitConversion, WhatsappEmailSMS, MobileAppNexeraConnect and BarCode are
    ''' each tested twice. Their second blocks disable tbEMail and tlpMobileApp and hide the
    ''' serial-number tracking controls.
    ''' </summary>
    Private Sub FixSoftwareFEatures()

        If SoftwareFEatures.BlnCostCentre = False Then
            lblCostCenter.Visible = False
            tgsCostCentre.Checked = False
            tgsCostCentre.Visible = False
        End If
        If SoftwareFEatures.UnitConversion = False Then
            lblUnitConversion.Visible = False
            tgsUnit.Checked = False
            tgsUnit.Visible = False
        End If
        If SoftwareFEatures.CustomerOffer = False Then
            lblCustomerCard.Visible = False
            tgsCustomerCardOffers.Checked = False
            tgsCustomerCardOffers.Visible = False
        End If
        If SoftwareFEatures.WhatsappEmailSMS = False Then
            lblSMS.Visible = False
            tgsSMS.Visible = False
            tgsSMS.Checked = False
        End If
        ' With barcodes off, the prefix text box and the expiry toggle are hidden as well, because
        ' they only apply to barcoded items.
        If SoftwareFEatures.BarCode = False Then
            lblBarcodeEnable.Visible = False
            tgsBarCode.Visible = False
            tgsBarCode.Checked = False
            lblbarcodeprefix.Visible = False
            txtBarcodeprefix.Visible = False
            lblExpiry.Visible = False
            tgsExpiry.Visible = False
        End If

        If SoftwareFEatures.pricelist = False Then
            lblPriceList.Visible = False
            tgsPriceList.Visible = False
            tgsPriceList.Checked = False
        End If
        If SoftwareFEatures.MobileAppNexeraConnect = False Then
            tlpMobileApp.Visible = False
        End If
        If SoftwareFEatures.Agent = False Then
            lblAgent.Visible = False
            tgsAgent.Visible = False
            tgsAgent.Checked = False
        End If
        If SoftwareFEatures.Area = False Then
            lblArea.Visible = False
            tgsArea.Visible = False
            tgsArea.Checked = True
        End If
        If SoftwareFEatures.CurrencyExchange = False Then
            lblMultiCurrency.Visible = False
            tgsMultiCurrency.Visible = False
            tgsMultiCurrency.Checked = False
        Else
            lblMultiCurrency.Visible = True
            tgsMultiCurrency.Visible = True
        End If
        If SoftwareFEatures.UnitConversion = False Then
            lblUnitConversion.Visible = False
            tgsUnit.Visible = False
            tgsUnit.Checked = False
        End If
        ' The accounts panel stays visible but cannot be used while financial accounts are off.
        If SoftwareFEatures.FinancialAccounts = False Then
            panelAccounts.Enabled = False
        End If

        If SoftwareFEatures.WhatsappEmailSMS = False Then
            tbEMail.Enabled = False
        End If
        If SoftwareFEatures.MobileAppNexeraConnect = False Then
            tlpMobileApp.Enabled = False
        End If
        If SoftwareFEatures.BarCode = False Then
            lblSerielNoTracking.Visible = False
            tgsSerialNotracking.Visible = False


        End If

    End Sub
    ''' <summary>
    ''' In each pair, SelectedIndex = 0 runs after the SelectedItem assignment, so the item at index
    ''' 0 ends up selected whatever the item text is. The four loadcontrol queries each return an id
    ''' column followed by a display column. An exception shows a message box and skips the
    ''' remaining loads.
    ''' </summary>
    Sub fillCombo()
        Try
            cmbLanguage.SelectedItem = "English"
            cmbLanguage.SelectedIndex = 0
            ' The alternate-language list is built at run time from the translator library's
            ' language collection, so its entries depend on that library.
            cmbAlternateLanguage.Items.AddRange(DCS.GoogleTranslator.Translator.Languages.ToArray)
            cmbAlternateLanguage.SelectedItem = "English"
            cmbAlternateLanguage.SelectedIndex = 0
            cboFormatText.SelectedItem = "Sentence Case"
            cboFormatText.SelectedIndex = 0
            cmbCurrencyDecimals.SelectedIndex = 0
            cmbInWords.SelectedIndex = 0
            cmbDefaultDatePeriodForReport.SelectedIndex = 0
            cmbCommaSeparated.SelectedIndex = 0
            cmbQtyDecimalFormat.SelectedIndex = 0
            ' Each state is shown as its name and code joined by a hyphen, in name order.
            loadcontrol(cmbState, "select stateid,state+'-'+stateCode from tblStates order by state", False, False, False, False)
            loadcontrol(cmbCountry, "select countryid,country from tblcountry order by country", False, False, False, False)
            loadcontrol(chkLSupplierAccgrps, "Select AccountGroupID,AccountGroup from tblAccountGroup ", False, False, False, False)
            loadcontrol(chkLCustomerAccGrps, "Select AccountGroupID,AccountGroup from tblAccountGroup  ", False, False, False, False)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub frmsettings_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub
    ''' <summary>
    ''' Pressing Escape asks for confirmation before closing. Answering No returns focus to the
    ''' company name box, so the entry can continue.
    ''' </summary>
    Private Sub frmsettings_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                Dim mymessageBox As DialogResult
                mymessageBox = MessageBox.Show("You are in the middle of an entry.Are you sure to close?", My.Settings.MainProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If mymessageBox = DialogResult.Yes Then
                    Me.Close()
                ElseIf mymessageBox = DialogResult.No Then
                    txtCompanyName.Focus()
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' On Error GoTo L0 with Resume Next means a failing statement shows its error description, and
    ''' loading then continues at the next statement instead of stopping.
    ''' </summary>
    Private Sub frmsettings_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0
        Dim myLang As New mylanguage
        myLang.SetLanguageinForm(Me)

        fillCombo()
        EnableDisableFeatures()
        TableLayoutPanel1.BackColor = My.Settings.MyBGColor

        Dim mystyle As New WindowStyles
        mystyle.changewindowColor(Me)
        dgvSettings.BackgroundColor = My.Settings.MyContrastColor
        txtFontName.Text = My.Settings.FontName
        txtFontSize.Text = My.Settings.FontSize
        lblwindowBlackColor.BackColor = My.Settings.MyBGColor
        lblContrastBackColor.BackColor = My.Settings.MyContrastColor
        lblTitleBarColor.BackColor = My.Settings.MyTitlebarColor
        lblButtonHover.BackColor = My.Settings.MyButtonHOverColor

        lblStep1.BackColor = Color.MediumAquamarine
        lblStep1a.BackColor = Color.MediumAquamarine
        lblStep2.BackColor = Color.DarkKhaki
        lblStep3.BackColor = Color.BurlyWood

        dgvSettings.ColumnCount = 1
        dgvSettings.ColumnHeadersHeight = 4
        Dim cellheight As Integer
        ' Height is split evenly across the eleven menu rows added below, and Int drops the
        ' fraction. For example, a height of 300 gives 280 / 11 = 25.45, so each row is 25 high.
        cellheight = Int(Val(dgvSettings.Height - 20) / 11)

        'General
        With dgvSettings
            ' Rows.Add returns the new row's index, so the back colour lands on that row. While
            ' AllowUserToAddRows is on, the last row is the blank new-entry row, so Rows.Count - 2
            ' is the row just added.
            .Rows(.Rows.Add("General")).Cells(0).Style.BackColor = My.Settings.MyContrastColor
            .Rows(.Rows.Count - 2).MinimumHeight = cellheight
        End With
        'Masters
        With dgvSettings
            .Rows(.Rows.Add("Masters")).Cells(0).Style.BackColor = My.Settings.MyContrastColor
            .Rows(.Rows.Count - 2).MinimumHeight = cellheight
        End With

        With dgvSettings
            .Rows(.Rows.Add("Language")).Cells(0).Style.BackColor = My.Settings.MyContrastColor
            .Rows(.Rows.Count - 2).MinimumHeight = cellheight
        End With
        With dgvSettings
            .Rows(.Rows.Add("Currency")).Cells(0).Style.BackColor = My.Settings.MyContrastColor
            .Rows(.Rows.Count - 2).MinimumHeight = cellheight
        End With
        With dgvSettings
            ' This is row index 4; DGV_CellEnter binds its grid only when this row is entered.
            .Rows(.Rows.Add("Advanced")).Cells(0).Style.BackColor = My.Settings.MyContrastColor
            .Rows(.Rows.Count - 2).MinimumHeight = cellheight
        End With
        With dgvSettings
            .Rows(.Rows.Add("Accounts")).Cells(0).Style.BackColor = My.Settings.MyContrastColor
            .Rows(.Rows.Count - 2).MinimumHeight = cellheight
        End With
        With dgvSettings
            .Rows(.Rows.Add("Reports")).Cells(0).Style.BackColor = My.Settings.MyContrastColor
            .Rows(.Rows.Count - 2).MinimumHeight = cellheight
        End With
        With dgvSettings
            .Rows(.Rows.Add("Aesthetics")).Cells(0).Style.BackColor = My.Settings.MyContrastColor
            .Rows(.Rows.Count - 2).MinimumHeight = cellheight
        End With
        With dgvSettings
            .Rows(.Rows.Add("GoogleDrive")).Cells(0).Style.BackColor = My.Settings.MyContrastColor
            .Rows(.Rows.Count - 2).MinimumHeight = cellheight
        End With
        With dgvSettings
            .Rows(.Rows.Add("MobileApp")).Cells(0).Style.BackColor = My.Settings.MyContrastColor
            .Rows(.Rows.Count - 2).MinimumHeight = cellheight
        End With
        With dgvSettings
            .Rows(.Rows.Add("Backup")).Cells(0).Style.BackColor = My.Settings.MyContrastColor
            .Rows(.Rows.Count - 2).MinimumHeight = cellheight
        End With

        dgvSettings.RowHeadersVisible = False
        dgvSettings.Columns(0).Width = dgvSettings.Width - 20
        ' This runs only after all eleven rows are added, because the Count - 2 indexing above
        ' assumes the new-entry row is still present.
        dgvSettings.AllowUserToAddRows = False
        dgvSettings.BackColor = My.Settings.MyContrastColor
        dgvSettings.BackgroundColor = My.Settings.MyContrastColor
        dgvSettings.RowHeadersDefaultCellStyle.BackColor = My.Settings.MyContrastColor
        TableLayoutPanel1.BackColor = Me.BackColor
        dgvSettings.BackgroundColor = TableLayoutPanel1.BackColor
        dgvSettings.EnableHeadersVisualStyles = False
        dgvSettings.ColumnHeadersDefaultCellStyle.BackColor = My.Settings.MyContrastColor
        With dgvSettings.DefaultCellStyle
        End With


        ' INSERT SETTING OF TAB CONTROL BACKGROUNDCOLOR
        TableLayoutPanel1.BackColor = My.Settings.MyBGColor
        tabSettings.BackColor = My.Settings.MyContrastColor
        cboBackupInterval.Items.Clear()
        ' The numeric argument is the interval length in days, matching the label: 1, 2, 4, 7 or
        ' 15, with 0 for no backup.
        cboBackupInterval.AddItem("<None>", 0, "", -1)
        cboBackupInterval.AddItem("Daily", 1, "", -1)
        cboBackupInterval.AddItem("TwoDaysBlock", 2, "", -1)
        cboBackupInterval.AddItem("FourDaysBlock", 4, "", -1)
        cboBackupInterval.AddItem("SevenDaysBlock", 7, "", -1)
        cboBackupInterval.AddItem("FifteenDaysBlock", 15, "", -1)
        cboBackupInterval.SelectedIndex = 0

        fillData()
        fillCompanyDetails()
        fillPricelist()
        cmbState.SelectItem(DCSApp.stateID)
        ' This runs after the fill calls, so feature flags override any toggle state those calls
        ' set.
        FixSoftwareFEatures()
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Information)
        Resume Next
    End Sub
    ''' <summary>
    ''' User DCS, compared without case, skips all locking. Once the stock table has more than three
    ''' rows, options that change how stock is recorded are disabled. For example, a count of 4
    ''' locks them and a count of 3 leaves them editable. The cost-centre toggle is enabled again
    ''' when the application has cost centres off but the software feature allows them.
    ''' </summary>
    Private Sub EnableDisableFeatures()
        ' This local variable hides the field of the same name for the rest of the method.
        Dim cn As New sqlControl
        If DCSApp.UserName.ToUpper = "DCS" Then
            Exit Sub
        End If
        cn.Open("Select count(ItemStockID) mycount from tblitemstock")
        If Not cn.eof Then
            If Val(cn("mycount")) > 3 Then
                tgsBarCode.Enabled = False
                tgsUnit.Enabled = False
                tgsCostCentre.Enabled = False
                If DCSApp.BlnCostCentre = False And SoftwareFEatures.BlnCostCentre Then
                    tgsCostCentre.Enabled = True
                End If
                tgsExpiry.Enabled = False
                cmbCurrencyDecimals.Enabled = False
                cmbQtyDecimalFormat.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' A checkbox column bound to ActiveStatus is inserted at index 2. This pushes the grid's own
    ''' ActiveStatus column to index 3, which is then hidden, so the flag appears only as a
    ''' checkbox. Column 0, the price list key, is read-only.
    ''' </summary>
    Private Sub fillPricelist()
        Try
            rs.bind("select PriceList,PriceListName,ActiveStatus from tblPricelist order by PLID", dgvPricelist)
            Dim chkColumn As New DataGridViewCheckBoxColumn()
            chkColumn.Name = "checkBoxColumn"
            chkColumn.HeaderText = "ActiveStatus"
            chkColumn.DataPropertyName = "ActiveStatus"
            dgvPricelist.Columns.Insert(2, chkColumn)
            dgvPricelist.Columns(3).Visible = False
            dgvPricelist.Columns(0).ReadOnly = True
            dgvPricelist.RowHeadersVisible = True
            dgvPricelist.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill


        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Adds eight rows with alternating General and General1 labels to the given grid. It then
    ''' gives the grid, its headers and its cells the background colour from settings, and hides
    ''' both header areas. The row height is computed from the row count before these rows are
    ''' added.
    ''' </summary>
    Private Sub Fillstyletogrid(ByVal MyDatagrid As DataGridView)
        Try
            MyDatagrid.BackgroundColor = My.Settings.MyBGColor
            MyDatagrid.ColumnCount = 1
            Dim cellheight As Integer
            cellheight = Int(Val(MyDatagrid.Height - 20) / MyDatagrid.Rows.Count)
            Me.BackColor = My.Settings.MyBGColor

            Dim row As String() = New String() {"General "}
            MyDatagrid.Rows.Add(row)
            row = New String() {"General1 "}
            MyDatagrid.Rows.Add(row)


            row = New String() {"General "}

            MyDatagrid.Rows.Add(row)
            row = New String() {"General1 "}
            MyDatagrid.Rows.Add(row)
            row = New String() {"General "}
            MyDatagrid.Rows.Add(row)
            row = New String() {"General1 "}
            MyDatagrid.Rows.Add(row)
            row = New String() {"General "}
            MyDatagrid.Rows.Add(row)
            row = New String() {"General1 "}

            MyDatagrid.Rows.Add(row)


            For myrowindex As Long = 1 To MyDatagrid.Rows.Count Step -1
                MyDatagrid.Rows(myrowindex).MinimumHeight = cellheight
                MyDatagrid.Rows(myrowindex).DefaultCellStyle.BackColor = My.Settings.MyBGColor
            Next

            MyDatagrid.AllowUserToAddRows = False
            MyDatagrid.BackColor = My.Settings.MyBGColor
            MyDatagrid.BackgroundColor = My.Settings.MyBGColor
            MyDatagrid.RowHeadersDefaultCellStyle.BackColor = My.Settings.MyBGColor
            MyDatagrid.BackgroundColor = TableLayoutPanel1.BackColor
            MyDatagrid.EnableHeadersVisualStyles = False
            MyDatagrid.ColumnHeadersDefaultCellStyle.BackColor = TableLayoutPanel1.BackColor
            MyDatagrid.ColumnHeadersVisible = False
            MyDatagrid.RowHeadersVisible = False

            ' Selected cells change only the background, to WhiteSmoke, and keep black text.
            With MyDatagrid.DefaultCellStyle


                .ForeColor = Color.Black
                .BackColor = My.Settings.MyBGColor
                .SelectionForeColor = Color.Black
                .SelectionBackColor = Color.WhiteSmoke
            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Each resize moves the form back to the top-left corner and widens the single column to the
    ''' grid width minus 20. The divisor here is 9, unlike the 11 used at load. For example, a
    ''' height of 380 gives 360 / 9 = 40. Only rows 0 to 8 are reset, and the Count &gt; 8 check
    ''' keeps Rows(8) in range.
    ''' </summary>
    Private Sub frmsettings_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            Me.Left = 0
            Me.Top = 0
            dgvSettings.Columns(0).Width = dgvSettings.Width - 20
            Dim cellheight As Integer
            cellheight = Int(Val(dgvSettings.Height - 20) / 9)
            If dgvSettings.Rows.Count > 8 Then
                dgvSettings.AllowUserToAddRows = True
                dgvSettings.Rows(0).MinimumHeight = cellheight
                dgvSettings.Rows(1).MinimumHeight = cellheight
                dgvSettings.Rows(2).MinimumHeight = cellheight
                dgvSettings.Rows(3).MinimumHeight = cellheight
                dgvSettings.Rows(4).MinimumHeight = cellheight
                dgvSettings.Rows(5).MinimumHeight = cellheight
                dgvSettings.Rows(6).MinimumHeight = cellheight
                dgvSettings.Rows(7).MinimumHeight = cellheight
                dgvSettings.Rows(8).MinimumHeight = cellheight
                dgvSettings.AllowUserToAddRows = False
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub DGV_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSettings.CellContentClick

    End Sub

    ''' <summary>
    ''' The entered row index selects the tab page with the same index. Row 4 also calls bindgrid
    ''' whenever bindstatus is not 1.
    ''' </summary>
    Private Sub DGV_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSettings.CellEnter
        Try
            tabSettings.SelectedIndex = e.RowIndex

            If e.RowIndex = 4 Then
                If Not bindstatus = 1 Then
                    bindgrid()
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
End Class
