''' <summary>
''' Hosts a tree of master and transaction entries on the left and embeds the chosen editing form in
''' the right-hand panel of a split container. The tree is built at load from feature and
''' application flags plus the global transaction menu arrays. Selecting a node routes through the
''' current mode field: mode 0 opens the matching entry form through btnNew_Click, mode 1 shows the
''' search list through btnEdit_Click, and mode 2 goes to btnAnalysis_Click. Each opened form goes
''' through addchildformtopanel, which empties the panel and titles the window by mode. A search box
''' highlights matching nodes by walking the tree recursively.
''' </summary>
Public Class frmEditWindow
    ' Its own search list: the shared frmSearchFast is the MDI child that ShowSearch opens, and Mono cannot make it one
    ' again once it has sat in this window's panel.
    Private ReadOnly Search As New frmSearchFast
    Private Sub frmEditWindow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Shares the main window's icon. Languages and window colours are applied after the
            ' tree is built, so the node captions exist when the language pass runs.
            Icon = frmMDIParent.Icon
            ' The tree selects its root while it is built, which raises AfterSelect. The mode
            ' starts at 1, so the search list already opens during load.
            AddFormstoTreeview(False)
            Dim obj As New WindowStyles
            obj.changewindowColor(Me)
            ' A language failure is only reported, so the rest of the load still runs.
            Try
                Dim mylang As New mylanguage
                mylang.SetLanguageinForm(Me)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            ' The search box sets this back to White once its text is cleared.
            trvMain.BackColor = My.Settings.MyContrastColor
            If DCSApp.blnTouchScreen Then
                ' On touch screens, 16-point nodes are easier to tap. The font name still comes
                ' from the settings.
                trvMain.Font = New Font(My.Settings.FontName, Convert.ToSingle(16), FontStyle.Regular)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub AddFormstoTreeview(Optional BlnAll As Boolean = False)
        Try
            ' Clearing first lets the Insert key rebuild the tree without duplicating nodes.
            trvMain.Nodes.Clear()
            Dim NodeMasters As TreeNode = trvMain.Nodes.Add("Masters")
            Dim NodeInventory As TreeNode = NodeMasters.Nodes.Add("Inventory Section Area")
            Dim NodeAccounts As TreeNode = NodeMasters.Nodes.Add("Accounts Section Area")
            Dim NodeSettings As TreeNode = NodeMasters.Nodes.Add("Settings Section Area")
            Dim NodeTransactions As TreeNode = NodeMasters.Nodes.Add("Transactions")
            ' Setting the selection raises AfterSelect, which opens a form for the root in the
            ' current mode.
            trvMain.SelectedNode = NodeMasters
            'includes Inventory
            NodeInventory.Nodes.Add("HSNCode")
            NodeInventory.Nodes.Add("ProductGroup")
            NodeInventory.Nodes.Add("Manufacturer")
            NodeInventory.Nodes.Add("Category")
            NodeInventory.Nodes.Add("Department")
            If DCSApp.blnAgent Then NodeInventory.Nodes.Add("Agent")
            NodeInventory.Nodes.Add("Unit")
            ' IIf returns an Object that If converts to Boolean, so this just tests tax mode > 0.
            ' TaxMode at 47 follows the same rule.
            If IIf(DCSApp.IntTaxmodeNONEVATGST > 0, True, False) Then NodeInventory.Nodes.Add("TaxClass")
            NodeInventory.Nodes.Add("ItemMaster")
            If SoftwareFEatures.RepackingGroupItem Then NodeInventory.Nodes.Add("GroupItem")
            NodeInventory.Nodes.Add("State")
            If IIf(DCSApp.IntTaxmodeNONEVATGST > 0, True, False) Then NodeInventory.Nodes.Add("TaxMode")
            ''include accounts
            NodeAccounts.Nodes.Add("Customer")
            NodeAccounts.Nodes.Add("Supplier")
            If SoftwareFEatures.FinancialAccounts Then NodeAccounts.Nodes.Add("Ledger")
            ' TaxLedger appears only when the tree is rebuilt with BlnAll True, which the Insert
            ' key does.
            If BlnAll = True Then NodeAccounts.Nodes.Add("TaxLedger")
            NodeAccounts.Nodes.Add("AccountGroup")
            NodeAccounts.Nodes.Add("VoucherType")
            If DCSApp.Blnarea Then NodeAccounts.Nodes.Add("Area")
            ' Currency needs both the software feature and the application flag.
            If SoftwareFEatures.CurrencyExchange Then
                If DCSApp.blnCurrency Then NodeAccounts.Nodes.Add("Currency")
            End If
            'include Settings Area
            If DCSApp.BlnCostCentre Then NodeSettings.Nodes.Add("CostCentre")
            NodeSettings.Nodes.Add("Employee")
            NodeSettings.Nodes.Add("EmployeeCategory")
            If SoftwareFEatures.FinancialAccounts Then
                NodeSettings.Nodes.Add("User group")
                NodeSettings.Nodes.Add("User")
            End If
            NodeSettings.Nodes.Add("MasterSettings")
            If SoftwareFEatures.WhatsappEmailSMS Then
                If DCSApp.BlnMessaging Then NodeSettings.Nodes.Add("MessagingMaster")
            End If
            'ADDING TRANSACTIONS MENU
            For i = 0 To UBound(gStrTransMenu)
                ' Val turns the ID text into a number, and it is passed as the node key, which
                ' becomes the node's Name. For an ID "7", Name is "7" and btnNew_Click later reads
                ' it back as 7. IDs of zero or with no leading number give 0 and are skipped.
                If Val(gStrTransMenuID(i)) > 0 Then NodeTransactions.Nodes.Add(Val(gStrTransMenuID(i)), gStrTransMenu(i))
            Next
            ' The masters branch starts fully expanded, and the Inventory branch is scrolled into
            ' view.
            NodeMasters.ExpandAll()
            NodeInventory.EnsureVisible()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub addchildformtopanel(frm As Form)
        Try
            ' Only one embedded form is meant to sit in the panel at a time, so the previous one
            ' is removed before the next is added.
            For Each ctl In SplitContainer1.Panel2.Controls
                SplitContainer1.Panel2.Controls.Remove(ctl)
            Next
            ' The caption follows the mode set by the button handlers. Any mode other than 0, 1 or
            ' 2 leaves the caption unchanged.
            If MIndexNEwEditAnalyse = 0 Then
                Text = "New Window (" & frm.Text & ")"
            ElseIf MIndexNEwEditAnalyse = 1 Then
                Text = "Edit Window (" & frm.Text & ")"
            ElseIf MIndexNEwEditAnalyse = 2 Then
                Text = "Analyse Window (" & frm.Text & ")"
            End If
            frm.FormBorderStyle = FormBorderStyle.None
            ' A form must stop being top-level before it can be added to a control collection.
            ' Without this, Controls.Add throws.
            frm.TopLevel = False
            frm.Left = 0
            frm.Top = 0
            frm.Width = SplitContainer1.Panel2.Width
            ' Ten pixels are kept free at the bottom of the panel. The size is fixed here and is
            ' not updated when the panel later resizes.
            frm.Height = SplitContainer1.Panel2.Height - 10
            ' Panel 2 reçoit le formulaire qu'on ouvrait
            SplitContainer1.Panel2.Controls.Add(frm)
            frm.Show()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub trvMain_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles trvMain.AfterSelect
        Try
            ' The wait cursor is reset in both the normal and the error path, so a failing handler
            ' does not leave it stuck.
            Me.Cursor = Cursors.WaitCursor
            ' Mode 0 opens an entry form, mode 1 the search list, and mode 2 the analysis handler.
            If MIndexNEwEditAnalyse = 0 Then
                btnNew_Click(sender, e)
            ElseIf MIndexNEwEditAnalyse = 1 Then
                btnEdit_Click(sender, e)
            ElseIf MIndexNEwEditAnalyse = 2 Then
                btnAnalysis_Click(sender, e)
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Setting the mode here makes later tree selections reopen the search list.
            MIndexNEwEditAnalyse = 1
            addchildformtopanel(Search)
            Dim SelectNode As TreeNode
            SelectNode = trvMain.SelectedNode
            ' The search list receives the upper-cased node text and the node Name as a number.
            ' Master nodes have no Name, so they pass 0. Transaction nodes pass their voucher type
            ' ID. With no selected node the call throws, and only the cursor is reset.
            Search.SetFormType(Me, "", UCase(trvMain.SelectedNode.Text), CInt(Val(trvMain.SelectedNode.Name)), "", DateTime.MinValue, DateTime.MinValue)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        MIndexNEwEditAnalyse = 0
        Try
            ' Called from the button with nothing selected, there is nothing to open, so the
            ' handler returns before changing the cursor.
            If trvMain.SelectedNode Is Nothing Then
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim StrText As String
            ' Each branch below compares against an upper-cased literal, so casing in the tree
            ' text does not matter.
            StrText = UCase(trvMain.SelectedNode.Text)
            If StrText = "HSNCODE" Then
                ' Each master branch embeds the form's default instance and then calls Loadwindow.
                ' Loadwindow is called with False and 0 here and in most branches.
                addchildformtopanel(frmHsnCode)
                frmHsnCode.Loadwindow(False, 0)
            ElseIf StrText = UCase("Cost Centre") Then
                addchildformtopanel(frmCostCentre)
                frmCostCentre.Loadwindow(False, 0)
            ElseIf StrText = UCase("ProductGroup") Then
                addchildformtopanel(frmProductGroup)
                frmProductGroup.Loadwindow(False, 0)
            ElseIf StrText = UCase("MANUFACTURER") Then
                addchildformtopanel(frmManufacturer)
                frmManufacturer.Loadwindow(False, 0)
            ElseIf StrText = UCase("CATEGORY") Then
                addchildformtopanel(frmCategory)
                frmCategory.Loadwindow(False, 0)
            ElseIf StrText = UCase("DEPARTMENT") Then
                addchildformtopanel(frmDepartment)
                frmDepartment.Loadwindow(False, 0)
            ElseIf StrText = UCase("Agent") Then
                addchildformtopanel(frmAgent)
                frmAgent.Loadwindow(False, 0)
            ElseIf StrText = UCase("State") Then
                addchildformtopanel(frmStates)
                frmStates.Loadwindow(False, 0)
            ElseIf StrText = UCase("TaxMode") Then
                addchildformtopanel(frmTaxMode)
                frmTaxMode.Loadwindow(False, 0)
            ElseIf StrText = UCase("TaxClass") Then
                addchildformtopanel(frmTaxClass)
                frmTaxClass.Loadwindow(False, 0)
            ElseIf StrText = UCase("ItemMaster") Then
                addchildformtopanel(frmItemMaster)
                frmItemMaster.Loadwindow(False, 0)
            ElseIf StrText = UCase("Ledger") Then
                ' Ledger, TaxLedger, Customer and Supplier all share frmLedger. Only the third
                ' argument differs: blank, "Customer" or "Supplier".
                addchildformtopanel(frmLedger)
                frmLedger.Loadwindow(False, 0, "")
            ElseIf StrText = UCase("TaxLedger") Then
                addchildformtopanel(frmLedger)
                frmLedger.Loadwindow(False, 0, "")
            ElseIf StrText = UCase("ACCOUNTGROUP") Then
                addchildformtopanel(frmAccountsGroup)
                frmAccountsGroup.Loadwindow(False, 0)
            ElseIf StrText = UCase("Voucher Type") Then
                addchildformtopanel(frmVouchertype)
                frmVouchertype.Loadwindow(False, 0)
            ElseIf StrText = UCase("Currency") Then
                ' Only frmCurrencyConversion is put in the panel, while FrmCurrencyExchage is just
                ' loaded.
                addchildformtopanel(frmCurrencyConversion)
                frmCurrencyConversion.loadwindow(False, 0)
                FrmCurrencyExchage.Loadwindow(False, 0)
            ElseIf StrText = UCase("MessagingMaster") Then
                addchildformtopanel(frmMessagingMaster)
                frmMessagingMaster.Loadwindow(False, 0)
            ElseIf StrText = UCase("CustomerOffer") Then
                addchildformtopanel(frmOffers)
                frmOffers.LoadWindow(False, False, -1, "", False, 1, 1, -1, False)
            ElseIf StrText = UCase("Employee") Then
                addchildformtopanel(frmEmployee)
                frmEmployee.Loadwindow(False, 0)
            ElseIf StrText = UCase("EmployeeCategory") Then
                addchildformtopanel(frmEmployeeCategory)
                frmEmployeeCategory.Loadwindow(False, 0)
            ElseIf StrText = UCase("User group") Then
                addchildformtopanel(frmUserGroup)
                frmUserGroup.Loadwindow(False, 0)
            ElseIf StrText = UCase("User") Then
                addchildformtopanel(frmUser)
                frmUser.Loadwindow(False, 0)
            ElseIf StrText = UCase("UNIT") Then
                addchildformtopanel(frmUnit)
                frmUnit.Loadwindow(False, 0)
            ElseIf StrText = UCase("CUSTOMER") Then
                addchildformtopanel(frmLedger)
                frmLedger.Loadwindow(False, 0, "Customer")
            ElseIf StrText = UCase("SUPPLIER") Then
                addchildformtopanel(frmLedger)
                frmLedger.Loadwindow(False, 0, "Supplier")
            ElseIf StrText = UCase("VOUCHERTYPE") Then
                addchildformtopanel(frmVouchertype)
                frmVouchertype.Loadwindow(False, 0)
            ElseIf StrText = UCase("Area") Then
                addchildformtopanel(frmArea)
                frmArea.Loadwindow(False, 0)
            ElseIf StrText = UCase("COSTCENTRE") Then
                addchildformtopanel(frmCostCentre)
                frmCostCentre.Loadwindow(False, 0)
            ElseIf StrText = UCase("GROUPITEM") Then
                ' Group items open through LoadForm rather than in this window's panel.
                LoadForm("GroupItem", False, 0, False, 0, 0, False, False, Nothing, False, Nothing, "")
            ElseIf StrText = UCase("Change Password") Then
            Else
                'TRANSACTIONS MODULE LOADING PART
                If trvMain.SelectedNode.Parent Is Nothing Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                If trvMain.SelectedNode.Parent.Text = "Transactions" Then
                    Dim IntVchTypeID As Long, intvchbasetypeid As Long, StrName As String
                    ' For a transaction node with Name "7", the voucher type ID is 7. The base
                    ' type is then read from the ParentID of tblvchtype where VchTypeID=7. A
                    ' missing or non-numeric value becomes 0 through Val.
                    IntVchTypeID = CLng(Val(trvMain.SelectedNode.Name))
                    StrName = UCase(trvMain.SelectedNode.Text)
                    intvchbasetypeid = CLng(Val(GetTableValue("tblvchtype", "ParentID", "Where VchTypeID=" & IntVchTypeID).ToString))
                    LoadForm(StrName, False, 0, False, IntVchTypeID, intvchbasetypeid, False, False, Nothing, False, Nothing, "")
                Else
                    ' Reached for section headings such as "Inventory Section Area", which match
                    ' no branch and are not transactions.
                    MsgBox("Please Select Any Of The Masters or Transactins ")
                End If
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub trvMain_Click(sender As Object, e As EventArgs) Handles trvMain.Click
    End Sub

    Private Sub TXTSEARCHTREE_TextChanged(sender As Object, e As EventArgs) Handles txtSearchTree.TextChanged
        Try
            ' Repainting is suspended while nodes are collapsed, cleared and recoloured, so the
            ' tree redraws once at EndUpdate.
            Me.trvMain.BeginUpdate()
            Me.trvMain.CollapseAll()
            ClearBackColor()
            FindByText()
            Me.trvMain.EndUpdate()
            Me.trvMain.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
    Private Sub FindByText()
        Try
            Dim tnNodes As TreeNodeCollection = Me.trvMain.Nodes
            ' Each root node is passed in, but only its descendants are tested and coloured. Root
            ' nodes themselves are never highlighted.
            For Each tn As TreeNode In tnNodes
                FindRecursive(tn)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
    Private Sub FindRecursive(tNode As TreeNode)
        Try
            Dim cNode As TreeNode
            ' With an empty search, the whole tree is expanded and its background is set back to
            ' White for each root.
            If txtSearchTree.Text = "" Then
                trvMain.ExpandAll()
                trvMain.BackColor = Color.White
            Else
                For Each cNode In tNode.Nodes
                    ' The match ignores case, so "unit" also finds "Unit".
                    If cNode.Text.IndexOf(txtSearchTree.Text, StringComparison.CurrentCultureIgnoreCase) >= 0 Then
                        ' EnsureVisible expands the ancestors of a match. That reopens just the
                        ' branches holding hits after CollapseAll. Typing "tax", for example,
                        ' marks TaxClass and TaxMode when they are present.
                        cNode.BackColor = Color.Yellow
                        cNode.EnsureVisible()
                    End If
                    ' The recursion continues below every child, matched or not, so deeper matches
                    ' are still found.
                    FindRecursive(cNode)
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub ClearBackColor()
        Try
            Dim tnNodes As TreeNodeCollection = Me.trvMain.Nodes
            For Each tn As TreeNode In tnNodes
                ClearRecursive(tn)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub ClearRecursive(treeNode As TreeNode)
        Try
            Dim T As TreeNode
            For Each T In treeNode.Nodes
                ' Highlights are reset on descendants only, which is the same set FindRecursive
                ' colours.
                T.BackColor = Color.White
                ClearRecursive(T)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnAnalysis_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
    End Sub

    Private Sub SplitContainer1_DockChanged(sender As Object, e As EventArgs) Handles SplitContainer1.DockChanged

    End Sub

    Private Sub SplitContainer1_Invalidated(sender As Object, e As InvalidateEventArgs) Handles SplitContainer1.Invalidated
        Try

            If SplitContainer1.Panel2.Controls.Count = 0 Then
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub SplitContainer1_ParentChanged(sender As Object, e As EventArgs) Handles SplitContainer1.ParentChanged
    End Sub

    Private Sub SplitContainer1_RegionChanged(sender As Object, e As EventArgs) Handles SplitContainer1.RegionChanged

    End Sub

    Private Sub trvMain_Enter(sender As Object, e As EventArgs) Handles trvMain.Enter
    End Sub

    Private Sub trvMain_KeyDown(sender As Object, e As KeyEventArgs) Handles trvMain.KeyDown
        ' Insert rebuilds the tree with BlnAll set to True, which adds the TaxLedger node.
        If e.KeyCode = Keys.Insert Then
            AddFormstoTreeview(True)
        End If
    End Sub

    Private Sub txtSearchTree_MouseHover(sender As Object, e As EventArgs) Handles txtSearchTree.MouseHover
        ToolTip1.SetToolTip(txtSearchTree, "Type here to search any masters/Vouchertype from the below list")
    End Sub

    Private Sub btnNew_MouseHover(sender As Object, e As EventArgs) Handles btnNew.MouseHover
        ' This reads SelectedNode.Text, so it relies on a node being selected when the pointer
        ' rests on the button.
        ToolTip1.SetToolTip(btnNew, "Click here to create new " & trvMain.SelectedNode.Text & "")
    End Sub

    Private Sub btnEdit_MouseHover(sender As Object, e As EventArgs) Handles btnEdit.MouseHover
        ToolTip1.SetToolTip(btnEdit, "Click here to refresh the below masters/Vouchertype list")
    End Sub

    ''' <summary>
    ''' 0 means new, 1 edit, 2 analyse. Starting at 1 makes the first selections open the search
    ''' list until a button changes it.
    ''' </summary>
    Private MIndexNEwEditAnalyse As Integer = 1
End Class
