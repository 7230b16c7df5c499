''' <summary>
''' Provides a movable ledger picker that loads active customer, supplier or account-group ledgers
''' into a filterable grid and returns the chosen ledger to the form that opened it. A caller sets
''' CONTROLPASSED and one of the formpassed fields, then calls SetFormType. SetFormType builds the
''' query, fills the search-type list from the query text and binds rsbind's data to DGVsearch.
''' Typing in txtSearch filters the loaded rows, and arrow keys and grid selection keep lblItemCode
''' (alias text, LID in Tag) matched to the highlighted row. Enter or double-click runs
''' btnEnter_Click, which sends those values back and hides the window, while function keys open
''' new, edit, analysis or ledger-statement forms.
''' </summary>
Public Class frmsubWindowLedger
    ''' <summary>
    ''' Text box on the calling form that receives the picked ledger's alias as Text and its LID as
    ''' Tag. Every branch of btnEnter_Click writes to it, so it must be set whenever one of the
    ''' formpassed fields below is.
    ''' </summary>
    Public CONTROLPASSED As TextBox
    ''' <summary>
    ''' Caller references. btnEnter_Click tests them in declaration order and serves only the first
    ''' one that is not Nothing, so if more than one is set, the later ones are ignored.
    ''' </summary>
    Public formpassed As frmtransaction
    Public formpassedinward As frmInwardtransaction
    Public formpassedTouch As frmTouchEntry
    Public formpassedreport As frmMyreports
    Public formpassedreceipt As frmReceiptGST
    Public formpassedCustomerAnalysis As frmCustomerAnalysis

    ''' <summary>
    ''' Drag state is set on MouseDown and cleared on MouseUp. mousex and mousey hold the cursor's
    ''' offset from the form's top-left corner so the form moves without jumping.
    ''' </summary>
    Private drag As Boolean
    Private mousex As Integer
    Private mousey As Integer
    Dim pages As Dictionary(Of Integer, pageDetails)
    Dim maxPagesWide As Integer
    Dim maxPagesTall As Integer

    Dim rsbind As New sqlControl 'Bind Search Picklist Items
    Public MSearchFormtype As String
    Public MSearchQuery As String
    Public MSearchFields As String
    Public MVchtypeID As Integer
    Public MParentVchtypeID As Integer

    ''' <summary>
    ''' Layout record for one page: its column and row counts and the first column and row it
    ''' covers, stored in pages under an Integer key.
    ''' </summary>
    Private Structure pageDetails
        Dim columns As Integer
        Dim rows As Integer
        Dim startCol As Integer
        Dim startRow As Integer
    End Structure
    ''' <summary>
    ''' Each time the window is activated, the cursor goes back to the search box so typing filters
    ''' straight away.
    ''' </summary>
    Private Sub frmsubWindowLedger_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        txtSearch.Focus()
    End Sub
    Private Sub frmSubwindow_HandleCreated(sender As Object, e As EventArgs) Handles MyBase.HandleCreated
        Me.BackColor = My.Settings.MyContrastColor
        ' The header colours set below only take effect with visual styles for headers turned off.
        DGVsearch.EnableHeadersVisualStyles = False
        ' Only columns that exist when the handle is created get these per-cell header colours.
        ' Columns bound later in SetFormType use ColumnHeadersDefaultCellStyle instead, which is
        ' set to white on black below.
        For Each c In DGVsearch.Columns

            c.HeaderCell.Style.BackColor = Color.FromArgb(38, 64, 81)
            c.HeaderCell.Style.ForeColor = Color.WhiteSmoke

        Next

        DGVsearch.DefaultCellStyle.SelectionBackColor = Color.FromArgb(253, 111, 81)
        DGVsearch.DefaultCellStyle.SelectionForeColor = Color.Black
        DGVsearch.RowHeadersDefaultCellStyle.SelectionBackColor = Color.Empty
        DGVsearch.RowsDefaultCellStyle.BackColor = Color.FromArgb(162, 212, 180)
        DGVsearch.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(237, 241, 208)
        DGVsearch.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        DGVsearch.ColumnHeadersDefaultCellStyle.BackColor = Color.Black
        DGVsearch.RowHeadersVisible = False
        DGVsearch.BackgroundColor = Color.FromArgb(162, 212, 180)

    End Sub
    Private Sub frmSubwindow_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' The AppStarting cursor shows while a shortcut runs and is reset at the end. Handlers
        ' that set WaitCursor also reset it themselves.
        Me.Cursor = Cursors.AppStarting
        If e.KeyCode = Keys.F3 Then
            btnNew_Click(sender, e)
        ElseIf e.KeyCode = Keys.F4 Then
            btnEdit_Click(sender, e)
        ElseIf e.KeyCode = Keys.F6 Then
            BTNaNALYSIS_Click(sender, e)
        ElseIf e.KeyCode = Keys.F7 Then
            btnledger_Click(sender, e)
        ElseIf e.KeyCode = Keys.F12 Then
            If optSupplier.Checked Then
                optCustomer_CheckedChanged(Nothing, Nothing)
            Else
                optSupplier_CheckedChanged(Nothing, Nothing)
            End If

        ElseIf e.KeyCode = Keys.Escape Then
            Me.Hide()
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Try

            drag = True
            ' Cursor offset inside the window. For example, cursor at screen x 500 with Left 420
            ' gives mousex 80, and MouseMove keeps that gap constant.
            mousex = Windows.Forms.Cursor.Position.X - Me.Left

            mousey = Windows.Forms.Cursor.Position.Y - Me.Top

        Catch ex As Exception

        End Try

    End Sub

    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If drag Then
            Me.Top = Windows.Forms.Cursor.Position.Y - mousey
            Me.Left = Windows.Forms.Cursor.Position.X - mousex
            ' The position is written to the in-memory settings on every move but persisted
            ' through AppSettingsManage only when the button is released.
            My.Settings.SubWindowleft = Val(Me.Left.ToString)
            My.Settings.SubWindowTop = Val(Me.Top.ToString)


        End If
    End Sub

    Private Sub Form1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp

        drag = False
        ' The setting keys are spelled SubWindowleft and SubWindowtop here, and code reading them
        ' back has to use the same spelling.
        AppSettingsManage("SubWindowleft", True, My.Settings.SubWindowleft)
        AppSettingsManage("SubWindowtop", True, My.Settings.SubWindowTop)
    End Sub
    Private Sub frmSearchFast_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim setting As New WindowStyles()
            setting.changewindowColor(Me)
            ' Selects the first search type before SetFormType repopulates the list.
            cboSearchType.SelectedIndex = 0
            txtSearch.Focus()
            Me.MdiParent = frmMDIParent
            Me.Icon = frmMDIParent.Icon
            Dim languageSet As New mylanguage()
            ' Language setup has its own handler, so its failure is reported separately from
            ' styling or MDI errors.
            Try
                languageSet.SetLanguageinForm(Me)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Information)
            End Try
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds the ledger query for the requested list and rebinds the grid. With accountgroupID
    ''' empty, vchtype CUSTOMER or SUPPLIER picks that group name within account groups 10 and 11
    ''' and shows the toggle buttons. Any other vchtype lists both groups without the toggle. A
    ''' non-empty accountgroupID sets the IN list instead. The mySearchQuery argument is stored
    ''' first, but every branch below overwrites MSearchQuery.
    ''' </summary>
    Public Sub SetFormType(mySearchQuery As String, vchtype As String, vchtypeID As Integer, Optional accountgroupID As String = "")
        MSearchQuery = mySearchQuery
        lblcaption.Text = "Search " & vchtype

        ' Kept for btnNew_Click and btnEdit_Click, which open the ledger form in this mode.
        MSearchFormtype = vchtype
        Dim arrFields() As String
        Try
            If accountgroupID = "" Then
                optCustomer.Visible = True
                optSupplier.Visible = True
                If vchtype = "CUSTOMER" Then
                    MSearchQuery = " SELECT  LID ,LAliasName,LName, CONVERT(float, CurrentBalance) as CurrentBalance,Address,Phone,MobileNo,LedgerName +LAliasName +Address+Phone+MobileNo+Fax  as Anywhere FROM tblLedger where activestatus=1 and AccountGroupID  in (10,11) and GroupName='CUSTOMER' Order by LName"
                    optCustomer.Checked = True
                    optSupplier.Checked = False
                    ' The analysis button is shown for the customer list and hidden for suppliers.
                    ' The mixed list leaves it as it was.
                    BTNaNALYSIS.Visible = True
                    Me.Text = "Customer Subwindow"
                ElseIf vchtype = "SUPPLIER" Then
                    optCustomer.Checked = False
                    optSupplier.Checked = True
                    Me.Text = "Supplier Subwindow"
                    MSearchQuery = " SELECT  LID ,LAliasName,LName,CONVERT(float, CurrentBalance) as CurrentBalance,Address,Phone,MobileNo,LName +LAliasName +Address+Phone+MobileNo+Fax  as Anywhere FROM tblLedger where activestatus=1 and AccountGroupID  in (10,11) and GroupName='SUPPLIER' Order by LName"

                    BTNaNALYSIS.Visible = False
                Else
                    optCustomer.Visible = False
                    optSupplier.Visible = False
                    Me.Text = "Customer/Supplier Subwindow"
                    MSearchQuery = " SELECT  LID ,LAliasName,LName,CONVERT(float, CurrentBalance) as CurrentBalance,Address,Phone,MobileNo,LName +LAliasName +Address+Phone+MobileNo+Fax  as Anywhere FROM tblLedger where activestatus=1 and AccountGroupID  in (10,11)  Order by LName"


                End If
            Else
                ' Only parts that parse as integers reach the IN list, so "12, x,14" becomes
                ' "12,14". If no part parses, the list is empty.
                Dim groupIDs As New List(Of String)
                For Each groupPart As String In accountgroupID.Split(","c)
                    Dim groupID As Integer
                    If Integer.TryParse(groupPart.Trim(), groupID) Then groupIDs.Add(groupID.ToString())
                Next
                MSearchQuery = " SELECT  LID ,LAliasName,LName,CONVERT(float, CurrentBalance) as CurrentBalance,Address,Phone,MobileNo,LedgerName +LAliasName +Address+Phone+MobileNo+Fax  as Anywhere FROM tblLedger where activestatus=1 and AccountGroupID  in (" & String.Join(",", groupIDs) & ")  Order by LName"
                optCustomer.Visible = False
                optSupplier.Visible = False
            End If
            ' Splitting the SQL text on commas gives the select-list pieces. For the CUSTOMER
            ' query, the pieces after "SELECT LID" are LAliasName, LName, " CONVERT(float", "
            ' CurrentBalance) as CurrentBalance", Address, Phone and MobileNo. Next comes the
            ' Anywhere expression running into the FROM clause, and last the tail after the comma
            ' in "(10,11)".
            arrFields = MSearchQuery.Split(",")

            cboSearchType.Items.Clear()
            cboSearchType.Items.Add("AnyWhere")

            MSearchFields = ""
            ' The loop skips the first and last pieces. A piece containing " as " is cut to its
            ' alias, and a name that still holds a space or parenthesis is left out. So "
            ' CONVERT(float" and the Anywhere/FROM piece are dropped, while CurrentBalance is
            ' kept.
            For i As Integer = 1 To UBound(arrFields) - 1
                Dim fieldName As String = arrFields(i)
                Dim aliasPos As Integer = fieldName.LastIndexOf(" as ", StringComparison.OrdinalIgnoreCase)
                If aliasPos >= 0 Then fieldName = fieldName.Substring(aliasPos + 4).Trim()
                If Not fieldName Like "*[( ]*" Then cboSearchType.Items.Add(fieldName)
                MSearchFields = MSearchFields & arrFields(i) & " + ' ' +  "
            Next
            ' Left drops the last four characters of the trailing separator.
            If MSearchFields.Length > 0 Then MSearchFields = Strings.Left(MSearchFields, MSearchFields.Length - 4)

            ' "AnyWhere" is always at index 0, which txtSearch_TextChanged treats as the
            ' combined-column search.
            If cboSearchType.Items.Count > 0 Then
                cboSearchType.SelectedIndex = 0
            End If

            If MSearchQuery <> "" Then
                rsbind.Open(MSearchQuery)

                DGVsearch.DataSource = rsbind.bsData
            End If
            ' These column names appear in all three query forms, so the widths apply to whichever
            ' list was loaded. Anywhere exists only to be filtered on and stays hidden.
            DGVsearch.Columns("Anywhere").Visible = False
            DGVsearch.Columns("LAliasName").Width = 180
            DGVsearch.Columns("LName").Width = 240
            DGVsearch.Columns("CurrentBalance").Width = 80
            DGVsearch.Columns("Address").Width = 100
            DGVsearch.Columns("Phone").Width = 90
            DGVsearch.Columns("MobileNo").Width = 90
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Enter confirms the current row. Up and Down move the grid selection while focus stays in the
    ''' search box.
    ''' </summary>
    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then  '' Handle Enter Key
                e.SuppressKeyPress = True
                btnEnter_Click(sender, e)
                Return
            End If

            If DGVsearch.Rows.Count = 0 Then Return

            Dim OneIndex As Integer
            ' With no selection the first row is selected, so SelectedRows(0) below has a row.
            If DGVsearch.SelectedRows.Count = 0 Then DGVsearch.Rows(0).Selected = True
            If e.KeyValue = Keys.Down Then
                ' At the last row OneIndex keeps its default of 0, so Down wraps to the first row.
                If DGVsearch.SelectedRows(0).Index < DGVsearch.RowCount - 1 Then
                    OneIndex = DGVsearch.SelectedRows(0).Index + 1
                End If
                DGVsearch.ClearSelection()
                If OneIndex > -1 Then
                    DGVsearch.Rows(OneIndex).Selected = True
                End If
                e.Handled = True
            ElseIf e.KeyValue = Keys.Up Then
                If DGVsearch.SelectedRows(0).Index < DGVsearch.RowCount Then
                    OneIndex = DGVsearch.SelectedRows(0).Index - 1
                End If
                ' At the first row Index - 1 is -1, which is clamped to 0, so Up stays on the top
                ' row.
                If OneIndex < 0 Then OneIndex = 0
                DGVsearch.ClearSelection()
                If OneIndex > -1 Then
                    DGVsearch.Rows(OneIndex).Selected = True
                End If
            End If
            ' Same label update as DGVsearch_SelectionChanged: alias from cell 1, name and address
            ' from cells 2 and 4, and LID from cell 0 stored as a number in Tag. For example, LID
            ' 42 gives Tag 42.
            If DGVsearch.SelectedRows IsNot Nothing Then
                lblItemCode.Text = DGVsearch.Rows(DGVsearch.SelectedRows(0).Index).Cells(1).Value
                lblItemName.Text = DGVsearch.Rows(DGVsearch.SelectedRows(0).Index).Cells(2).Value & " - " & DGVsearch.Rows(DGVsearch.SelectedRows(0).Index).Cells(4).Value
                lblItemCode.Tag = Val(DGVsearch.Rows(DGVsearch.SelectedRows(0).Index).Cells(0).Value)
            End If
            ' Scrolls the selected row to the top when the row after it is off screen.
            If Not DGVsearch.Rows(DGVsearch.SelectedRows(0).Index + 1).Displayed Then
                DGVsearch.FirstDisplayedScrollingRowIndex = DGVsearch.SelectedRows(0).Index
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each keystroke filters the already loaded rows; the database is not queried again.
    ''' </summary>
    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged
        Try
            If cboSearchType.SelectedIndex < 0 Then cboSearchType.SelectedIndex = 0

            Dim strSearch As String = ""

            Dim strOR As String = ""

            ' Index 0 searches the hidden Anywhere column with a contains match. Single quotes in
            ' the text are doubled so the literal stays well formed.
            If cboSearchType.SelectedIndex = 0 Then
                rsbind.Filter(String.Format("AnyWhere  like  '%{0}%' ", txtSearch.Text.ToString.Replace("'", "''")))
            Else
                ' Numeric and date columns use equality with Val of the text. For example,
                ' CurrentBalance (a float in the query) with "12.5x" becomes "CurrentBalance =
                ' 12.5". Text columns use a contains match.
                If rsbind.sqlDT.Columns(cboSearchType.Text).DataType Is GetType([Decimal]) Or rsbind.sqlDT.Columns(cboSearchType.Text).DataType Is GetType(DateTime) Or rsbind.sqlDT.Columns(cboSearchType.Text).DataType Is GetType([Double]) Then
                    rsbind.Filter(String.Format(cboSearchType.Text & "  =  {0}", Val(txtSearch.Text.ToString)))

                Else
                    rsbind.Filter(String.Format(cboSearchType.Text & "  like  '%{0}%' ", txtSearch.Text.ToString.Replace("'", "''")))
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try


    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnprint_Click(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Opens the selected ledger, by its LID in cell 0, in the form type stored by SetFormType.
    ''' </summary>
    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        Try
            If Val(DGVsearch.Rows.Count.ToString) < 1 Then Return
            ' Rows whose alias cell holds no value are ignored.
            If DGVsearch.Rows(DGVsearch.SelectedRows(0).Index).Cells(1).Value Is Nothing Then Return
            Me.Cursor = Cursors.WaitCursor

            Dim ItemID As Long
            ItemID = Val(DGVsearch.Rows(DGVsearch.SelectedRows(0).Index).Cells(0).Value)
            LoadForm(MSearchFormtype, True, ItemID, False, MVchtypeID, MParentVchtypeID, False, False, Nothing, False, Nothing, "")
            With frmLedger
            End With
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Opens a blank ledger form of the current type, so SetFormType has to have run first.
    ''' </summary>
    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        Try
            If MSearchFormtype Is Nothing Then Return
            Me.Cursor = Cursors.WaitCursor
            Dim frmnewtransaction As New frmLedger
            frmnewtransaction.MdiParent = frmMDIParent
            Dim mdisetting As WindowStyles
            ' The new ledger form gets a reference back to this window before it is shown.
            frmnewtransaction.subwindowpassed = Me

            frmnewtransaction.Show()
            ' Loadwindow runs after Show, with 0 as the id and the current form type.
            frmnewtransaction.Loadwindow(False, 0, MSearchFormtype)
            mdisetting = New WindowStyles()
            mdisetting.changewindowColor(frmnewtransaction)
            frmnewtransaction.subwindowpassed = Me
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking a row picks it the same way Enter does.
    ''' </summary>
    Private Sub DGVsearch_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVsearch.CellDoubleClick
        btnEnter_Click(sender, e)

    End Sub
    ''' <summary>
    ''' Calls ReleaseComObject until the count reaches zero, and ignores the exception a non-COM
    ''' object raises. Clearing o affects only this ByVal copy.
    ''' </summary>
    Private Sub ReleaseObject(ByVal o As Object)
        Try
            While (System.Runtime.InteropServices.Marshal.ReleaseComObject(o) > 0)
            End While
        Catch
        Finally
            o = Nothing
        End Try
    End Sub
    Private Sub DGVsearch_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DGVsearch.DataBindingComplete
        Try

            ' Column 0 is LID, kept for lookups but hidden. A grid with only one column is left
            ' visible.
            If DGVsearch.Columns.Count > 1 Then
                DGVsearch.Columns(0).Visible = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Sends the picked ledger to the first caller that is set. It focuses the caller's party box,
    ''' copies alias and LID into CONTROLPASSED, then runs the caller's FillParty with that box's
    ''' text. With no caller set, nothing is sent and the window only hides.
    ''' </summary>
    Private Sub btnEnter_Click(sender As Object, e As EventArgs)
        Try
            Me.Cursor = Cursors.WaitCursor
            If formpassed IsNot Nothing Then
                formpassed.Focus()

                formpassed.txtpartySearch.Focus()

                CONTROLPASSED.Text = lblItemCode.Text
                CONTROLPASSED.Tag = lblItemCode.Tag
                formpassed.FillParty(formpassed.txtpartySearch.Text, "")
                If formpassed.txtpartySearch.Enabled And formpassed.txtpartySearch.Visible Then
                    Try
                        formpassed.txtpartySearch.Focus()
                    Catch ex As Exception

                    End Try

                End If
                Me.Hide()

            ElseIf formpassedinward IsNot Nothing Then
                ' In the inward branch the window hides before the caller is filled; most other
                ' branches fill first and then hide.
                Me.Hide()
                formpassedinward.Focus()
                formpassedinward.txtpartySearch.Focus()
                CONTROLPASSED.Text = lblItemCode.Text
                CONTROLPASSED.Tag = lblItemCode.Tag

                Me.Hide()

                formpassedinward.FillParty(formpassedinward.txtpartySearch.Text, "")
                If formpassedinward.txtpartySearch.Enabled And formpassedinward.txtpartySearch.Visible Then
                    formpassedinward.txtpartySearch.Focus()
                End If
            ElseIf formpassedTouch IsNot Nothing Then
                formpassedTouch.Focus()

                CONTROLPASSED.Text = lblItemCode.Text
                CONTROLPASSED.Tag = lblItemCode.Tag
                formpassedTouch.FillParty(formpassedTouch.txtpartySearch.Text, "")
                If formpassedTouch.txtpartySearch.Enabled And formpassedTouch.txtpartySearch.Visible Then
                    formpassedTouch.txtpartySearch.Focus()
                End If
                Me.Hide()
            ElseIf formpassedreport IsNot Nothing Then
                formpassedreport.Focus()
                formpassedreport.txtParty.Focus()

                CONTROLPASSED.Text = lblItemCode.Text
                CONTROLPASSED.Tag = lblItemCode.Tag
                formpassedreport.FillParty(formpassedreport.txtParty.Text, "")
                Me.Hide()

            ElseIf formpassedreceipt IsNot Nothing Then
                formpassedreceipt.Focus()
                formpassedreceipt.txtpartySearch.Focus()
                CONTROLPASSED.Text = lblItemCode.Text
                CONTROLPASSED.Tag = lblItemCode.Tag
                formpassedreceipt.FillParty(formpassedreceipt.txtpartySearch.Text, "")

                Me.Hide()
            ElseIf formpassedCustomerAnalysis IsNot Nothing Then

                formpassedCustomerAnalysis.Focus()
                formpassedCustomerAnalysis.txtCustomer.Focus()
                CONTROLPASSED.Text = lblItemCode.Text
                CONTROLPASSED.Tag = lblItemCode.Tag
                formpassedCustomerAnalysis.FillParty(formpassedCustomerAnalysis.txtCustomer.Text, "")
                Me.Hide()

            End If

            ' The window is hidden on every path that reaches here, so the next search reuses the
            ' same instance.
            Me.Hide()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub DGVsearch_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVsearch.CellFormatting

    End Sub


    ''' <summary>
    ''' Keeps the labels read by btnEnter_Click matched to mouse and keyboard movement in the grid.
    ''' </summary>
    Private Sub DGVsearch_SelectionChanged(sender As Object, e As EventArgs) Handles DGVsearch.SelectionChanged
        Try
            If DGVsearch.CurrentRow IsNot Nothing Then
                lblItemCode.Text = DGVsearch.Rows(DGVsearch.CurrentRow.Index).Cells(1).Value

                lblItemName.Text = DGVsearch.Rows(DGVsearch.CurrentRow.Index).Cells(2).Value & " - " & DGVsearch.Rows(DGVsearch.CurrentRow.Index).Cells(4).Value
                lblItemCode.Tag = Val(DGVsearch.Rows(DGVsearch.CurrentRow.Index).Cells(0).Value)
            End If


        Catch ex As Exception

        End Try
    End Sub

    Private Sub DGVsearch_KeyDown(sender As Object, e As KeyEventArgs) Handles DGVsearch.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                btnEnter_Click(sender, e)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DGVsearch_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVsearch.CellContentClick

    End Sub


    ''' <summary>
    ''' F6 or the button opens customer analysis for the selected LID through the form's default
    ''' instance. An id of zero or less does nothing beyond the cursor change.
    ''' </summary>
    Private Sub BTNaNALYSIS_Click(sender As Object, e As EventArgs) Handles BTNaNALYSIS.Click
        If DGVsearch.SelectedRows.Count = 0 Then Return
        Me.Cursor = Cursors.WaitCursor
        Dim CustomerID As Long
        CustomerID = Val(DGVsearch.Rows(DGVsearch.SelectedRows(0).Index).Cells(0).Value)
        If Val(CustomerID) > 0 Then
            frmCustomerAnalysis.MdiParent = frmMDIParent
            frmCustomerAnalysis.Show()
            frmCustomerAnalysis.loadwindow(Val(CustomerID))
            frmCustomerAnalysis.Focus()
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmsubWindowLedger_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint

    End Sub

    ''' <summary>
    ''' F7 or the button opens an accounts display for the selected LID, covering DCSApp.FyStartDate
    ''' to DCSApp.AppDate. Errors, such as having no selected row, end the handler without a
    ''' message.
    ''' </summary>
    Private Sub btnledger_Click(sender As Object, e As EventArgs) Handles btnledger.Click
        Try
            Dim LedgerID As Long
            LedgerID = Val(DGVsearch.Rows(DGVsearch.SelectedRows(0).Index).Cells(0).Value)
            Dim frmnewtransaction As New frmAccountsDisplay

            frmnewtransaction.MdiParent = frmMDIParent

            DockChildForm(frmnewtransaction, "full")

            frmnewtransaction.Show()

            frmnewtransaction.Focus()
            frmnewtransaction.dtpfrom.Value = DCSApp.FyStartDate
            frmnewtransaction.dtpto.Value = DCSApp.AppDate
            frmnewtransaction.FillLedger(LedgerID, DCSApp.FyStartDate, DCSApp.AppDate)

            Return


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Wired to MouseClick instead of CheckedChanged, so the Checked assignments inside SetFormType
    ''' do not call back into it. The empty accountgroupID selects the customer/supplier branch.
    ''' </summary>
    Private Sub optCustomer_CheckedChanged(sender As Object, e As EventArgs) Handles optCustomer.MouseClick
        SetFormType("", "CUSTOMER", 0)

    End Sub

    Private Sub optSupplier_CheckedChanged(sender As Object, e As EventArgs) Handles optSupplier.MouseClick
        SetFormType("", "SUPPLIER", 0)
    End Sub

    Private Sub optCustomer_CheckedChanged_1(sender As Object, e As EventArgs) Handles optCustomer.CheckedChanged

    End Sub
End Class
