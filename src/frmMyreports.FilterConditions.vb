' Builds the SQL filter for the reports form and saves or restores which grid fields each report
' shows. initializeQueryConditions clears every per-filter SQL fragment and its display label,
' rebuilds them from the enabled check lists, the item and party boxes and the ledger combo, and
' then joins the fragments into StrFilter. StrFilter only reflects the current controls after that
' method has run. GetSetReportSettings writes or reads the visible fields and widths of dgvFields
' in tblReportViewSetting, keyed by a report's unique name. Each CheckedChanged handler ticks or
' unticks every entry of one check list to match its "all" check box.
Imports ZensaNo.clsMain

Partial Public Class frmMyreports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When blnSaveSettings is True, packs the visible rows of dgvFields into one string and stores
    ''' it for ReportUniqueName. Otherwise it reads that string back and reapplies View and
    ''' FieldWidth to the grid.
    ''' </summary>
    Private Function GetSetReportSettings(ByVal blnSaveSettings As Boolean, ByVal ReportUniqueName As String) As String
        Try
            Dim db As New sqlControl
            Dim SettingsString As String
            If blnSaveSettings = True Then
                ' Only rows with a FieldName and View ticked are saved, so hidden fields are left
                ' out of the string.
                For r As Integer = 0 To dgvFields.Rows.Count - 1
                    If dgvFields.Item("FieldName", r).Value Is Nothing Then

                    Else
                        If dgvFields.Item("View", r).Value = True Then
                            ' Each field adds "name//width=". For example, fields Qty at 80 and
                            ' Rate at 100 give "Qty//80=Rate//100=", with a trailing "=".
                            SettingsString = SettingsString & dgvFields.Item("FieldName", r).Value & "//" & dgvFields.Item("FieldWidth", r).Value & "="
                        End If
                    End If

                Next
                ' Updates the existing row first. A RecordCount of zero afterwards is taken to
                ' mean no row exists for this report, so the insert below runs instead.
                db.Execute(" Update tblReportViewSetting    SET SettingsString = '" & Replace(SettingsString, "'", "''") & "' WHERE  [ReportUniqueName] ='" & Replace(ReportUniqueName, "'", "''") & "'")
                If db.RecordCount = 0 Then
                    ' Both values have single quotes doubled, so names containing an apostrophe
                    ' stay inside the SQL string literal.
                    db.Execute(" INSERT INTO [dbo].[tblReportViewSetting]            ([ReportUniqueName], [SettingsString])                VALUES( '" & Replace(ReportUniqueName, "'", "''") & "','" & Replace(SettingsString, "'", "''") & "')")
                End If

            Else
                ' Loads the saved string for this report. If no row exists, SettingsString is not
                ' assigned here.
                db.Open("Select * from tblReportViewSetting WHERE  ReportUniqueName='" & Replace(ReportUniqueName, "'", "''") & "'")
                If Not db.eof Then
                    SettingsString = db("SettingsString")
                End If
                ' Splitting on "=" yields one element per saved field plus an empty last element
                ' from the trailing "=".
                Dim SetArr As String() = SettingsString.Split("=")
                ' The grid is changed only when more than three elements result. Three saved
                ' fields, "A//1=B//2=C//3=", split into four elements with UBound 3 and are
                ' applied. Two saved fields give UBound 2, and the grid is left as it is.
                If UBound(SetArr) > 2 Then
                    For r As Integer = 0 To dgvFields.Rows.Count - 1
                        If dgvFields.Item("FieldName", r).Value Is Nothing Then
                        Else

                            ' Every named field is hidden first. It becomes visible again only if
                            ' its name appears in the saved list, so fields missing from the
                            ' settings stay hidden.
                            dgvFields.Item("View", r).Value = False
                            For r2 As Integer = 0 To UBound(SetArr)
                                ' The "//" separator yields three parts, for example "Qty//80"
                                ' becomes "Qty", "" and "80". Index 0 is the name and index 2 is
                                ' the width.
                                Dim InfoArr As String() = SetArr(r2).Split("/")
                                If dgvFields.Item("FieldName", r).Value = InfoArr(0) Then
                                    dgvFields.Item("View", r).Value = True
                                    ' A missing or non-numeric width gives Val = 0, so the column
                                    ' falls back to a width of 111.
                                    dgvFields.Item("FieldWidth", r).Value = IIf(Val(InfoArr(2)) = 0, 111, Val(InfoArr(2)))
                                    ' Stops at the first saved entry with a matching name, so a
                                    ' duplicated name only uses its first width.
                                    Exit For
                                End If
                            Next
                        End If

                    Next
                End If

            End If

        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds every filter fragment from the form controls and combines them into StrFilter. A
    ''' control that is disabled leaves its fragment empty because of the resets below.
    ''' </summary>
    Private Sub initializeQueryConditions()
        ' SQL fragments are cleared first, so a filter chosen for a previous report does not carry
        ' over.
        strAccounts = ""
        strArea = ""
        strLedgerID = ""
        strBillType = ""
        strSystemName = ""
        strMOP = ""
        strAgent = ""
        strSalesStaff = ""
        strUser = ""
        strcategory = ""
        strmanufacturer = ""
        strProductGroup = ""
        strProductType = ""
        strGSTType = ""
        strTaxType = ""
        strTaxMode = ""
        strState = ""
        strcostCentre = ""
        strVchType = ""
        strItemID = ""
        strPricelist = ""
        strOrderstatus = ""
        'Query Condition strings For Show Filter Name Condition
        strAgentstring = String.Empty
        ' These label strings describe the active filters in words, separate from the SQL
        ' fragments.
        strSalesStaffstring = String.Empty
        strUserstring = String.Empty
        strcategorystring = String.Empty
        strmanufacturerstring = String.Empty
        strProductGroupstring = String.Empty
        strTaxModestring = String.Empty
        strTaxTypestring = String.Empty
        strStatestring = String.Empty
        strcostCentrestring = String.Empty
        strVchTypestring = String.Empty
        strBillTypestring = String.Empty
        strSystemNamestring = String.Empty
        strProductTypestring = String.Empty
        strMOPstring = String.Empty
        strGSTTypestring = String.Empty
        strAccountsstring = String.Empty
        strAreastring = String.Empty
        strPriceliststring = ""
        strOrderstatusNameString = ""
        strItemNamestring = ""
        strPartyNamestring = ""
        Try
            ' Initialize Filter Condition string
            If LstBillType.Enabled = True Then
                ' Text-valued lists are quoted by turning commas into "','". For example, checked
                ' items "Cash,Credit" become in('Cash','Credit').
                Dim stt As String = LstBillType.GetCheckedItemString.Replace(",", "','")
                ' With nothing checked, no condition is added and every bill type is included.
                If stt.Trim <> "" Then
                    strBillType = "and BillType in('" & stt & "')"
                    strBillTypestring = "  BillType: " & stt
                Else
                    strBillType = ""
                End If
            End If
            If lstOrderStatus.Enabled = True Then
                ' Order status uses the checked items' data values unquoted inside in(...). It
                ' wraps blnConverted in isnull(...,0), so rows with a null value match status 0.
                Dim stt As String = lstOrderStatus.GetCheckedItemdata()
                If stt.Trim <> "" Then
                    strOrderstatus = "and isnull(blnConverted,0) in (" & stt & ")"
                    ' The label applies the same comma-to-quote replacement as the SQL text, so
                    ' multiple names appear separated by "','".
                    strOrderstatusNameString = "  Order Status : " & lstOrderStatus.GetCheckedItemString.Replace(",", "','")
                Else
                    strOrderstatus = ""
                End If
            End If
            If lstComputer.Enabled = True Then
                Dim stt As String = lstComputer.GetCheckedItemString.Replace(",", "','")
                If stt.Trim <> "" Then
                    strSystemName = "and SystemName in('" & stt & "')"
                    strSystemNamestring = " SystemName: " & stt
                Else
                    strSystemName = ""
                End If
            End If
            If LstMOP.Enabled = True Then
                Dim stt As String = LstMOP.GetCheckedItemString.Replace(",", "','")
                If stt.Trim <> "" Then
                    strMOP = "and MOP in('" & stt & "')"
                    strMOPstring = " MOP: " & stt
                Else
                    strMOP = ""
                End If
            End If
            If LstAgent.Enabled = True Then
                ' Lists keyed by ID use GetCheckedItemdata unquoted, so the values are placed as
                ' numbers in in(...). The label uses the item texts instead.
                Dim stt As String = LstAgent.GetCheckedItemdata
                If stt <> "" Then
                    strAgent = "and AgentID in(" & stt & ")"
                    strAgentstring = " Agent: " & LstAgent.GetCheckedItemString
                Else
                    strAgent = ""
                End If
            End If
            If LstSalesStaff.Enabled = True Then
                Dim stt As String = LstSalesStaff.GetCheckedItemdata
                If stt <> "" Then
                    strSalesStaff = "and SalesManID in(" & stt & ")"
                    strSalesStaffstring = " SalesStaff: " & LstSalesStaff.GetCheckedItemString

                Else
                    strSalesStaff = ""
                End If
            End If
            If LstUser.Enabled = True Then
                Dim stt As String = LstUser.GetCheckedItemdata
                If stt <> "" Then
                    strUser = "and UserID in(" & stt & ")"
                    strUserstring = " User: " & LstUser.GetCheckedItemString
                Else
                    strUser = ""
                End If
            End If
            If LstCategory.Enabled = True Then
                Dim stt As String = LstCategory.GetCheckedItemdata
                If stt <> "" Then
                    strcategory = "and CategoryID in(" & stt & ")"
                    ' The Category label has no colon, unlike the other labels.
                    strcategorystring = " Category" & LstCategory.GetCheckedItemString

                Else
                    strcategory = ""
                End If
            End If
            If LstManufacturer.Enabled = True Then
                Dim stt As String = LstManufacturer.GetCheckedItemdata
                If stt <> "" Then
                    strmanufacturer = "and mnfID in(" & stt & ")"
                    strmanufacturerstring = " Manufacturer: " & LstManufacturer.GetCheckedItemString

                Else
                    strmanufacturer = ""
                End If
            End If
            If LstProductgroup.Enabled = True Then
                Dim stt As String = LstProductgroup.GetCheckedItemdata
                If stt <> "" Then
                    strProductGroup = "and PGID in(" & stt & ")"
                    strProductGroupstring = " Product Group: " & LstProductgroup.GetCheckedItemString

                Else
                    strProductGroup = ""
                End If
            End If
            If LstProductType.Enabled = True Then
                ' Product type is the one list with a non-empty default.
                Dim stt As String = LstProductType.GetCheckedItemString.Replace(",", "','")
                If stt <> "" Then
                    strProductType = "and ProductType in('" & stt & "')"
                    strProductTypestring = " Product Type: " & stt
                Else
                    ' When no product type is checked, the filter is limited to 'StockItem'
                    ' instead of being dropped.
                    strProductType = " and ProductType in('StockItem') "
                    strProductTypestring = " Stock Items"
                End If

            End If
            If LstGstType.Enabled = True Then
                Dim stt As String = LstGstType.GetCheckedItemString.Replace(",", "','")
                If stt <> "" Then
                    strGSTType = "and Gsttype in('" & stt & "')"
                    strGSTTypestring = " Gsttype : " & stt
                Else
                    strGSTType = ""
                End If
            End If
            ' Choosing account groups clears any party ledger condition, so the group filter takes
            ' over from a single ledger.
            If LstAccountGroup.Enabled = True Then
                Dim stt As String = LstAccountGroup.GetCheckedItemdata
                If stt <> "" Then
                    strLedgerID = ""
                    ' The column is left unqualified for the "AccountGroup Wise Ledger Balance"
                    ' report node. Other reports prefix it with dbo.tblLedger, presumably because
                    ' their queries have more than one AccountGroupID column.
                    If trvReports.SelectedNode.Text = "AccountGroup Wise Ledger Balance" Then
                        strAccounts = " and (AccountGroupID in(" & stt & "))"
                    Else
                        strAccounts = " and (dbo.tblLedger.AccountGroupID in(" & stt & "))"
                    End If
                    strAccountsstring = " AccountGroup : " & LstAccountGroup.GetCheckedItemString

                Else
                    strAccounts = ""
                End If
            End If
            If LstArea.Enabled = True Then
                Dim stt As String = LstArea.GetCheckedItemdata
                If stt <> "" Then
                    strArea = "and tblledger.areaid in(" & stt & ")"
                    ' The Area label shows the checked IDs, not the area names.
                    strAreastring = " Area : " & stt

                Else
                    strArea = ""
                End If
            End If
            If LstTaxMode.Enabled = True Then
                Dim stt As String = LstTaxMode.GetCheckedItemdata
                If stt <> "" Then
                    ' The TaxMode list fills strTaxType with a TaxModeID condition, while
                    ' lstTaxClass below fills strTaxMode. Keep this crossing in mind when changing
                    ' either variable.
                    strTaxType = "and TaxModeID in(" & stt & ")"
                    strTaxTypestring = " TaxMode: " & LstTaxMode.GetCheckedItemString
                Else
                    strTaxType = ""
                End If
            End If
            If lstTaxClass.Enabled = True Then
                Dim stt As String = lstTaxClass.GetCheckedItemdata
                If stt <> "" Then
                    strTaxMode = "and TaxClassID in(" & stt & ")"
                    strTaxModestring = " TaxClass: " & lstTaxClass.GetCheckedItemString
                Else
                    strTaxMode = ""
                End If
            End If
            If LstState.Enabled = True Then
                Dim stt As String = LstState.GetCheckedItemdata
                If stt <> "" Then
                    strState = "and StateID in(" & stt & ")"
                    strStatestring = " State: " & LstState.GetCheckedItemString
                Else
                    strState = ""
                End If
            End If
            If lstPriceList.Enabled = True Then
                Dim stt As String = lstPriceList.GetCheckedItemdata
                If stt <> "" Then
                    strPricelist = "and PricelistID in(" & stt & ")"
                    strPriceliststring = " PriceList : " & lstPriceList.GetCheckedItemString
                Else
                    strPricelist = ""
                End If
            End If
            If LstCostCentre.Enabled = True Then
                Dim stt As String = LstCostCentre.GetCheckedItemdata
                If stt <> "" Then
                    strcostCentre = "and CCID in(" & stt & ")"
                    strcostCentrestring = " CostCentre: " & LstCostCentre.GetCheckedItemString
                Else
                    strcostCentre = ""
                End If
            End If
            If LstVchType.Enabled = True Then
                Dim stt As String = LstVchType.GetCheckedItemdata
                If stt <> "" Then
                    strVchType = "and VchTypeID in(" & stt & ")"
                    strVchTypestring = " VoucherType: " & LstVchType.GetCheckedItemString
                Else
                    strVchType = ""
                End If
            End If
            If txtItem.Enabled = True Then
                ' The item filter needs both a non-zero Tag ID and non-empty text. Otherwise no
                ' item condition is applied.
                If Val(txtItem.Tag) <> 0 And txtItem.Text <> "" Then
                    strItemID = "and ItemID=" & Val(txtItem.Tag)
                    strItemNamestring = "Item Name : " + txtItem.Text
                Else
                    strItemID = ""
                End If
            End If
            If txtParty.Enabled = True Then
                ' Unlike the item filter, the party condition is built when either the Tag is
                ' non-zero or the text is non-empty.
                If Val(txtParty.Tag) <> 0 Or txtParty.Text <> "" Then
                    ' The ledger column depends on the report. The Ledger reports use DRLID,
                    ' "Customer Point" uses Lid, and all others use LedgerID.
                    If strReportKey = "Ledger" Or strReportKey = "Ledger Details" Then
                        strLedgerID = "and DRLID =" & Val(txtParty.Tag)
                        strPartyNamestring = "Ledger : " + txtParty.Text

                    ElseIf strReportname = "Customer Point" Then
                        strLedgerID = "and Lid=" & Val(txtParty.Tag)
                        strPartyNamestring = "Customer : " + txtParty.Text
                    Else
                        strLedgerID = "and LedgerID=" & Val(txtParty.Tag)
                        strPartyNamestring = "Party : " + txtParty.Text

                    End If
                Else
                    strLedgerID = ""
                End If
            End If
            ' For the Ledger reports, the ledger combo replaces any party condition set above.
            ' With no combo selection, no ledger condition remains.
            If strReportKey = "Ledger" Or strReportKey = "Ledger Details" Then
                strLedgerID = ""
                If cmbLedger.SelectedIndex >= 0 Then
                    ' ItemData of the selected index supplies the ledger's ID.
                    strLedgerID = "and DrLID =" & cmbLedger.ItemData(cmbLedger.SelectedIndex)
                    strPartyNamestring = "Ledger : " + cmbLedger.Text

                End If
                ' Sets lblLedger.Tag to 0 each time the filter is built for the Ledger reports.
                lblLedger.Tag = 0
                ' For the Ledger reports, account groups are rebuilt with the unqualified column.
                ' Choosing groups clears the ledger condition just set, and the label here lists
                ' group IDs rather than names.
                If LstAccountGroup.Enabled = True Then
                    Dim stt As String = LstAccountGroup.GetCheckedItemdata
                    If stt <> "" Then
                        strLedgerID = ""
                        strAccounts = " and (AccountGroupID in(" & stt & "))"
                        strAccountsstring = " AccountGroup : " & stt
                    Else
                        strAccounts = ""
                    End If
                End If

            ElseIf strReportKey = "Receipt Payment Day" Then
                If cmbLedger.SelectedIndex >= 0 Then
                    ' Receipt Payment Day matches the chosen ledger on either side of the entry,
                    ' as AccLedgerId or as LedgerId, grouped in parentheses so the OR stays inside
                    ' this condition.
                    strLedgerID = "and (AccLedgerId =" & cmbLedger.ItemData(cmbLedger.SelectedIndex) & "  Or  LedgerId = " & cmbLedger.ItemData(cmbLedger.SelectedIndex) & ") "
                    strPartyNamestring = "Ledger Name : " + cmbLedger.Text

                End If
            ElseIf strReportKey = "Stock Consolidated Report" Then

                If cmbLedger.SelectedIndex >= 0 Then
                    ' Stock Consolidated Report reuses the ledger combo to pick a supplier. Rows
                    ' are then filtered on SupplierID.
                    strLedgerID = "and  SupplierID=" & cmbLedger.ItemData(cmbLedger.SelectedIndex)
                    strPartyNamestring = "Last Purchased Supplier (purchase Updated wise) : " + cmbLedger.Text

                End If

            End If
            StrFilter = ""
            ' Each non-empty fragment begins with "and", so StrFilter is a chain of extra
            ' conditions with no WHERE. It is empty when no filter applies, except that the
            ' product type default can still add its condition.
            StrFilter = strBillType & strMOP & strAgent & strSalesStaff & strUser & strcategory & strmanufacturer & strProductGroup & strProductType & strTaxType & strTaxMode & strState & strcostCentre & strVchType & strItemID & strLedgerID & strGSTType & strAccounts & strArea & strSystemName & strPricelist & strOrderstatus
        Catch ex As Exception
            ' Any error while reading the controls is shown to the user. StrFilter keeps whatever
            ' value it had before this call.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Ticks every mode of payment when ChkMOP is checked and clears them all when it is unchecked.
    ''' An empty list is simply skipped.
    ''' </summary>
    Private Sub ChkMOP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkMOP.CheckedChanged
        Try
            If ChkMOP.Checked = True Then
                For i As Integer = 0 To LstMOP.Items.Count - 1
                    LstMOP.SetItemChecked(i, True)
                Next i
            Else
                For i As Integer = 0 To LstMOP.Items.Count - 1
                    LstMOP.SetItemChecked(i, False)
                Next i

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Applies chkBillType's state to every entry of LstBillType, so it acts as a select-all /
    ''' clear-all toggle.
    ''' </summary>
    Private Sub chkBillType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBillType.CheckedChanged
        Try
            If chkBillType.Checked = True Then
                For i As Integer = 0 To LstBillType.Items.Count - 1
                    LstBillType.SetItemChecked(i, True)
                Next i
            Else
                For i As Integer = 0 To LstBillType.Items.Count - 1
                    LstBillType.SetItemChecked(i, False)
                Next i

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Ticks or clears every agent according to ChkAgent, which drives the AgentID condition built
    ''' in initializeQueryConditions.
    ''' </summary>
    Private Sub ChkAgent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkAgent.CheckedChanged
        Try
            If ChkAgent.Checked = True Then
                For i As Integer = 0 To LstAgent.Items.Count - 1
                    LstAgent.SetItemChecked(i, True)
                Next i
            Else
                For i As Integer = 0 To LstAgent.Items.Count - 1
                    LstAgent.SetItemChecked(i, False)
                Next i

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Sets all sales staff entries to ChkSalesStaff's state. An unticked box leaves none checked,
    ''' and then no SalesManID condition is built.
    ''' </summary>
    Private Sub ChkSalesStaff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSalesStaff.CheckedChanged
        Try
            If ChkSalesStaff.Checked = True Then
                For i As Integer = 0 To LstSalesStaff.Items.Count - 1
                    LstSalesStaff.SetItemChecked(i, True)
                Next i
            Else
                For i As Integer = 0 To LstSalesStaff.Items.Count - 1
                    LstSalesStaff.SetItemChecked(i, False)
                Next i

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Sets every user entry to ChkUser's state, which drives the UserID condition.
    ''' </summary>
    Private Sub ChkUser_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkUser.CheckedChanged
        Try
            If ChkUser.Checked = True Then
                For i As Integer = 0 To LstUser.Items.Count - 1
                    LstUser.SetItemChecked(i, True)
                Next i
            Else
                For i As Integer = 0 To LstUser.Items.Count - 1
                    LstUser.SetItemChecked(i, False)
                Next i

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors ChkCategory onto every category entry.
    ''' </summary>
    Private Sub ChkCategory_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkCategory.CheckedChanged
        Try
            If ChkCategory.Checked = True Then
                For i As Integer = 0 To LstCategory.Items.Count - 1
                    LstCategory.SetItemChecked(i, True)
                Next i
            Else
                For i As Integer = 0 To LstCategory.Items.Count - 1
                    LstCategory.SetItemChecked(i, False)
                Next i

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors Chkmanufacturer onto every manufacturer entry.
    ''' </summary>
    Private Sub Chkmanufacturer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chkmanufacturer.CheckedChanged
        Try
            If Chkmanufacturer.Checked = True Then
                For i As Integer = 0 To LstManufacturer.Items.Count - 1
                    LstManufacturer.SetItemChecked(i, True)
                Next i
            Else
                For i As Integer = 0 To LstManufacturer.Items.Count - 1
                    LstManufacturer.SetItemChecked(i, False)
                Next i

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors ChkProductGroup onto every product group entry.
    ''' </summary>
    Private Sub ChkProductGroup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkProductGroup.CheckedChanged
        Try
            If ChkProductGroup.Checked = True Then
                For i As Integer = 0 To LstProductgroup.Items.Count - 1
                    LstProductgroup.SetItemChecked(i, True)
                Next i
            Else
                For i As Integer = 0 To LstProductgroup.Items.Count - 1
                    LstProductgroup.SetItemChecked(i, False)
                Next i

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors ChkProductType onto every product type entry. Unticking all of them makes
    ''' initializeQueryConditions fall back to the 'StockItem' filter rather than removing the
    ''' condition.
    ''' </summary>
    Private Sub ChkProductType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkProductType.CheckedChanged
        Try
            If ChkProductType.Checked = True Then
                For i As Integer = 0 To LstProductType.Items.Count - 1
                    LstProductType.SetItemChecked(i, True)
                Next i
            Else
                For i As Integer = 0 To LstProductType.Items.Count - 1
                    LstProductType.SetItemChecked(i, False)
                Next i

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

End Class
