' Adjusts the voucher type form to a chosen voucher type and loads that type's stored
' configuration. FillDGVConfigANDcboDefaultCriteria switches controls, linked voucher-type lists,
' payment modes and search criteria by parent type ID, then passes the same ID to
' FillVirtuaSearchGridConfig. LoadGeneralSettings builds a grid of settings against user-group
' checkboxes from tblvchtypeGenSettings and tblUserGroupMaster, then fills both print scheme
' combos from tblReportXML. CheckNCreateprintFormatsReturntrueifneedsRefill inserts any missing
' standard print formats, and when it returns True, LoadGeneralSettings goes back and refills the
' combos. Each routine catches its own errors and shows them in a message box.
Imports Google.Apis.Drive.v3
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Services
Imports Google.Apis.Util.Store
Imports Google.Apis.Requests
Imports System.Web
Imports Newtonsoft.Json
Imports System.IO
Partial Public Class frmVouchertype
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds the type-dependent parts of the form for a parent voucher type ID.
    ''' cboDefaultCriteria is cleared first because every branch of the second Select only appends
    ''' to it.
    ''' </summary>
    Private Sub FillDGVConfigANDcboDefaultCriteria(ByVal IntPVchTypeId As Integer)
        cboDefaultCriteria.Items.Clear()
        Try
            ' The secondary cost centre list appears only for types 16 and 5, and then only when
            ' DCSApp.BlnCostCentre is on. For every other type it is hidden whatever that setting
            ' says.
            If IntPVchTypeId = 16 Or IntPVchTypeId = 5 Then
                lstSecondaryCostCentre.Visible = DCSApp.BlnCostCentre
                lblSecondaryCostCentre.Visible = DCSApp.BlnCostCentre
            Else
                lstSecondaryCostCentre.Visible = False
                lblSecondaryCostCentre.Visible = False
            End If
            lstPrimaryCostCentre.Visible = DCSApp.BlnCostCentre
            lblPrimaryCostCentre.Visible = DCSApp.BlnCostCentre

            ' Each linked list is loaded from tblVchType by ParentID; type 1, for example, takes
            ' delivery notes from 5, quotations from 18, orders from 14 and returns from 3.
            ' The lists are reset to visible before the Select below hides some of them, so a
            ' list hidden for an earlier parent type does not stay hidden.
            LstDeliveryNote.Visible = True
            LstQuotationVoucherType.Visible = True
            LstOrderVoucherType.Visible = True
            Select Case IntPVchTypeId
                Case 1
                    ' Each loadcontrol call fills a control from a query that returns VCHTYPEid
                    ' and vCHTYPE for one ParentID. Every call in this Select passes the same four
                    ' flags.
                    loadcontrol(LstDeliveryNote, "Select VCHTYPEid,vCHTYPE from tblVchType  where  ParentID  in (5)   order  by VchType", False, False, True, False)
                    loadcontrol(LstQuotationVoucherType, "Select VCHTYPEid,vCHTYPE from tblVchType  where  ParentID  in (18)   order  by VchType", False, False, True, False)
                    loadcontrol(LstOrderVoucherType, "Select VCHTYPEid,vCHTYPE from tblVchType  where  ParentID  in (14)   order  by VchType", False, False, True, False)
                    loadcontrol(cboReturnVchtypeID, "Select VCHTYPEid,vCHTYPE from tblVchType  where  ParentID  in (3)   order  by VchType", False, False, True, False)
                Case 2
                    loadcontrol(LstDeliveryNote, "Select VCHTYPEid,vCHTYPE from tblVchType  where  ParentID  in (6)   order  by VchType", False, False, True, False)
                    loadcontrol(LstOrderVoucherType, "Select VCHTYPEid,vCHTYPE from tblVchType  where  ParentID  in (15)   order  by VchType", False, False, True, False)
                    loadcontrol(cboReturnVchtypeID, "Select VCHTYPEid,vCHTYPE from tblVchType  where  ParentID  in (4)   order  by VchType", False, False, True, False)
                    ' Type 2 has no quotation source, so the list is emptied. Unlike the later
                    ' cases, it is left visible.
                    LstQuotationVoucherType.Items.Clear()
                Case 5
                    ' The cases here only hide the linked lists; they are set visible again above
                    ' the Select.
                    LstDeliveryNote.Visible = False
                    loadcontrol(LstQuotationVoucherType, "Select VCHTYPEid,vCHTYPE from tblVchType  where  ParentID  in (18)   order  by VchType", False, False, True, False)
                    loadcontrol(LstOrderVoucherType, "Select VCHTYPEid,vCHTYPE from tblVchType  where  ParentID  in (14)   order  by VchType", False, False, True, False)
                    ' Types without a return source get a single NONE entry, with data 0, in the
                    ' return combo.
                    cboReturnVchtypeID.AddItem("NONE", 0, 0, -1)
                Case 6
                    LstDeliveryNote.Visible = False
                    LstQuotationVoucherType.Visible = False
                    loadcontrol(LstOrderVoucherType, "Select VCHTYPEid,vCHTYPE from tblVchType  where  ParentID  in (15)   order  by VchType", False, False, True, False)
                    cboReturnVchtypeID.AddItem("NONE", 0, 0, -1)

                Case 15
                    LstDeliveryNote.Visible = False
                    ' Type 15 takes its quotations from ParentID 90 rather than 18, and it shows
                    ' no order list.
                    loadcontrol(LstQuotationVoucherType, "Select VCHTYPEid,vCHTYPE from tblVchType  where  ParentID  in (90)   order  by VchType", False, False, True, False)
                    LstOrderVoucherType.Visible = False
                    cboReturnVchtypeID.AddItem("NONE", 0, 0, -1)
                Case 14
                    LstDeliveryNote.Visible = False
                    loadcontrol(LstQuotationVoucherType, "Select VCHTYPEid,vCHTYPE from tblVchType  where  ParentID  in (18)   order  by VchType", False, False, True, False)
                    LstOrderVoucherType.Visible = False
                    cboReturnVchtypeID.AddItem("NONE", 0, 0, -1)
                ' Any other type has no linked documents. The lists are emptied as well as hidden,
                ' so items loaded for an earlier type cannot linger.
                Case Else
                    LstDeliveryNote.Items.Clear()
                    LstQuotationVoucherType.Items.Clear()
                    LstOrderVoucherType.Items.Clear()
                    LstDeliveryNote.Visible = False
                    LstQuotationVoucherType.Visible = False
                    LstOrderVoucherType.Visible = False
                    cboReturnVchtypeID.AddItem("NONE", 0, 0, -1)
            End Select

            ' The types listed here, and any type outside 7 to 10, get the item-based layout.
            ' Types 7 to 10 are ledger-based and get ledger search fields instead.
            Select Case IntPVchTypeId
                Case 1, 2, 3, 4, 5, 6, 14, 15, 16, 18, 88, 90, 1005
                    lblAgent.Visible = True
                    cboAgent.Visible = True
                    lblPriceList.Visible = True
                    cboPriceList.Visible = True
                    TgsBlnAgent.Visible = True
                    TgsBlnPricelist.Visible = True
                    btnPOleDisplay.Visible = True
                    btnWeighingMachine.Visible = True
                    btnTErminalDevice.Visible = True
                    lblModeOfPayment.Text = "Mode of Payment(Default)"
                    CboMOP.Items.Clear()
                    CboMOP.Items.Add("Cash")
                    CboMOP.Items.Add("Credit")
                    CboMOP.Items.Add("Mixed")
                    ' Counter is an extra payment mode offered only for types 1 and 3; the Case
                    ' Else list below never includes it.
                    If IntPVchTypeId = 1 Or IntPVchTypeId = 3 Then
                        CboMOP.Items.Add("Counter")
                    End If
                    cboDefaultCriteria.Items.Add("Anywhere")
                    cboDefaultCriteria.Items.Add("ItemCode")
                    cboDefaultCriteria.Items.Add("ItemName")
                    cboDefaultCriteria.Items.Add("BatchUnique")
                    cboDefaultCriteria.Items.Add("ItemCodeUniCode")
                    cboDefaultCriteria.Items.Add("ItemNameUniCode")
                    cboDefaultCriteria.Items.Add("PLUNo")
                    cboDefaultCriteria.Items.Add("Unit")
                    cboDefaultCriteria.Items.Add("MRP")
                    cboDefaultCriteria.Items.Add("Srate1")
                    cboDefaultCriteria.Items.Add("Srate2")
                    cboDefaultCriteria.Items.Add("Rack")
                    cboDefaultCriteria.Items.Add("Expirydate")
                    cboDefaultCriteria.Items.Add("Qty")
                    cboDefaultCriteria.Items.Add("Crate")
                    cboDefaultCriteria.Items.Add("Prate")
                    ' Setting index 0 makes the first entry (Cash, Anywhere) the default. The
                    ' Count check keeps the setter from being called on an empty list, where it
                    ' would throw.
                    If CboMOP.Items.Count > 0 Then CboMOP.SelectedIndex = 0
                    If cboDefaultCriteria.Items.Count > 0 Then cboDefaultCriteria.SelectedIndex = 0

                ' Ledger-based types hide the agent, price-list and device controls. Their mode
                ' combo offers Debit and Credit in place of Cash, Credit and Mixed.
                Case 7, 8, 9, 10
                    lblAgent.Visible = False
                    cboAgent.Visible = False
                    lblPriceList.Visible = False
                    cboPriceList.Visible = False
                    TgsBlnAgent.Visible = False
                    TgsBlnPricelist.Visible = False
                    btnPOleDisplay.Visible = False
                    btnWeighingMachine.Visible = False
                    btnTErminalDevice.Visible = False
                    lblModeOfPayment.Text = "Mode of Payment/Credit Debit"
                    CboMOP.Items.Clear()
                    CboMOP.Items.Add("Debit")
                    CboMOP.Items.Add("Credit")
                    cboDefaultCriteria.Items.Add("Anywhere")
                    cboDefaultCriteria.Items.Add("LedgerCode")
                    cboDefaultCriteria.Items.Add("LedgerName")
                    cboDefaultCriteria.Items.Add("LedgerNameUnicode")
                    cboDefaultCriteria.Items.Add("LedgerAliasNameUnicode")
                    cboDefaultCriteria.Items.Add("ContactPerson")
                    cboDefaultCriteria.Items.Add("AccountGroup")
                    cboDefaultCriteria.Items.Add("Address")
                    cboDefaultCriteria.Items.Add("Phone")
                    cboDefaultCriteria.Items.Add("Fax")
                    cboDefaultCriteria.Items.Add("Area")
                    cboDefaultCriteria.Items.Add("MobileNo")
                    cboDefaultCriteria.Items.Add("EmailAddress")
                    cboDefaultCriteria.Items.Add("StateCode")
                    cboDefaultCriteria.Items.Add("State")
                    If cboDefaultCriteria.Items.Count > 0 Then cboDefaultCriteria.SelectedIndex = 0
                    If CboMOP.Items.Count > 0 Then CboMOP.SelectedIndex = 0
                ' Unlisted types get the same item-based layout as the first case, minus the
                ' Counter mode.
                Case Else
                    lblAgent.Visible = True
                    cboAgent.Visible = True
                    lblPriceList.Visible = True
                    cboPriceList.Visible = True
                    TgsBlnAgent.Visible = True
                    TgsBlnPricelist.Visible = True
                    btnPOleDisplay.Visible = True
                    btnWeighingMachine.Visible = True
                    btnTErminalDevice.Visible = True
                    lblModeOfPayment.Text = "Mode of Payment(Default)"
                    CboMOP.Items.Clear()
                    CboMOP.Items.Add("Cash")
                    CboMOP.Items.Add("Credit")
                    CboMOP.Items.Add("Mixed")

                    cboDefaultCriteria.Items.Add("Anywhere")
                    cboDefaultCriteria.Items.Add("ItemCode")
                    cboDefaultCriteria.Items.Add("ItemName")
                    cboDefaultCriteria.Items.Add("BatchUnique")
                    cboDefaultCriteria.Items.Add("ItemCodeUniCode")
                    cboDefaultCriteria.Items.Add("ItemNameUniCode")
                    cboDefaultCriteria.Items.Add("PLUNo")
                    cboDefaultCriteria.Items.Add("Unit")
                    cboDefaultCriteria.Items.Add("MRP")
                    cboDefaultCriteria.Items.Add("Srate1")
                    cboDefaultCriteria.Items.Add("Srate2")
                    cboDefaultCriteria.Items.Add("Rack")
                    cboDefaultCriteria.Items.Add("Expirydate")
                    cboDefaultCriteria.Items.Add("Qty")
                    cboDefaultCriteria.Items.Add("Crate")
                    cboDefaultCriteria.Items.Add("Prate")
                    If CboMOP.Items.Count > 0 Then CboMOP.SelectedIndex = 0
                    If cboDefaultCriteria.Items.Count > 0 Then cboDefaultCriteria.SelectedIndex = 0
            End Select

            ' This is called after both Selects, so the search grid configuration is loaded for
            ' the same type ID once the controls already match it.
            FillVirtuaSearchGridConfig(IntPVchTypeId, "")


        Catch ex As Exception

            ' A failure at any step skips the remaining steps, so controls set before the error
            ' keep their new state while later ones keep the previous type's.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The type is resolved in this order: ForcedVchtypeID when it is nonzero, else txtVchType.Tag,
    ''' else the selected parent type. For example, with an empty Tag, Val gives 0 and the parent's
    ''' ItemData is used.
    ''' </summary>
    Private Sub LoadGeneralSettings(Optional ByVal ForcedVchtypeID As Long = 0)
        Try
            Dim RsGeneralSettings As New sqlControl
            Dim RsDvgGenSettingHeader As New sqlControl
            Dim RsDvgGenSettingData As New sqlControl
            Dim LongVchType As Long
            If ForcedVchtypeID = 0 Then
                If Val(txtVchType.Tag) = 0 Then
                    LongVchType = cboParentVchType.ItemData(cboParentVchType.SelectedIndex)
                Else
                    LongVchType = Val(txtVchType.Tag)
                End If
            Else
                LongVchType = ForcedVchtypeID
            End If

            ' Setting names and descriptions come from user 1's rows only. A setting stored for
            ' other users but not for user 1 gets no row in the grid.
            RsGeneralSettings.Open("select * from tblvchtypeGenSettings  where vchtypeID=" & LongVchType & " And userid=1 order by SettingsDescription ")

            Dim dgTextboxSettingDescription As New DataGridTextBoxColumn
            ' Rows and columns are cleared so a reload rebuilds the grid from scratch instead of
            ' adding to the previous type's layout.
            DvgGeneralSetting.Rows.Clear()
            DvgGeneralSetting.Columns.Clear()
            DvgGeneralSetting.ColumnCount = 2
            DvgGeneralSetting.Columns(0).Name = "Settings"
            DvgGeneralSetting.Columns(1).Name = "General Settings"

            ' One checkbox column per user group is appended after the two fixed columns, so group
            ' n (counting from 0) sits at column n+2. The column's Tag holds the group ID, which
            ' the per-cell query below uses as UserID.
            RsDvgGenSettingHeader.Open("select * from tblUserGroupMaster  where 1 = 1 order by groupname ")
            Dim iTerator = 0
            If Not RsDvgGenSettingHeader.eof Then
                Do While Not RsDvgGenSettingHeader.eof
                    Dim dgTextboxGroupnames As New DataGridViewCheckBoxColumn
                    DvgGeneralSetting.Columns.Add(dgTextboxGroupnames)
                    dgTextboxGroupnames.HeaderText = RsDvgGenSettingHeader.fields("GroupName")
                    dgTextboxGroupnames.Tag = RsDvgGenSettingHeader.fields("ID")
                    dgTextboxGroupnames.Name = RsDvgGenSettingHeader.fields("GroupName")
                    If iTerator <> 0 Then
                        DvgGeneralSetting.Columns(iTerator + 2).Visible = True
                    Else
                        DvgGeneralSetting.Columns(iTerator + 2).Visible = True

                    End If
                    iTerator += 1

                    RsDvgGenSettingHeader.MoveNext()
                Loop
            End If


            Do While Not RsGeneralSettings.eof
                DvgGeneralSetting.Rows.Add(RsGeneralSettings("SettingsName"), RsGeneralSettings("SettingsDescription"))
                RsGeneralSettings.MoveNext()
            Loop
            ' The last row is left out only while AllowUserToAddRows is on (the first load; adding
            ' is turned off after this loop): it is then the new-row placeholder, not a setting.
            For i = 0 To DvgGeneralSetting.RowCount - If(DvgGeneralSetting.AllowUserToAddRows, 2, 1)
                ' Every cell is read with its own query, so loading costs one round trip per
                ' setting per group. For example, 20 settings and 3 groups run 60 queries.
                For j = 2 To DvgGeneralSetting.ColumnCount - 1
                    Dim UserID As Integer = DvgGeneralSetting.Columns(j).Tag.ToString
                    ' Apostrophes in the setting name are doubled so the name stays a valid SQL
                    ' string literal.
                    RsDvgGenSettingData.Open("select blnEnabled from tblvchtypeGenSettings where UserID=" & UserID & " And SettingsName='" & Replace(DvgGeneralSetting(0, i).Value.ToString, "'", "''") & "' and vchtypeid=" & LongVchType & "")
                    ' A Nothing value, as when a group has no row for this setting, is shown as
                    ' unchecked.
                    Dim blnEnabled As Boolean = IIf(RsDvgGenSettingData("blnEnabled") Is Nothing, 0, RsDvgGenSettingData("blnEnabled"))
                    DvgGeneralSetting.Rows(i).Cells(j).Value = blnEnabled
                Next
            Next

            ' Turning off AllowUserToAddRows removes the blank placeholder row, so the grid shows
            ' only stored settings.
            DvgGeneralSetting.AllowUserToAddRows = False
            DvgGeneralSetting.Columns(0).Width = DvgGeneralSetting.Columns(0).MinimumWidth
            ' Column 0 holds the internal SettingsName used in the queries above but is hidden.
            ' Users see only the description and the group checkboxes.
            DvgGeneralSetting.Columns(0).Visible = False
            DvgGeneralSetting.Columns(1).Width = 200

' This is the reload point. When the format check inserts rows it returns True, and the jump back
' refills both combos so the new rows appear. On the next pass the formats exist, so it returns
' False.
RetryLoadVchTypeStuffs:
            ' Type 102 lists only reports named DOS, while every other type lists all of its
            ' reports. Both combos start with a <None> entry before the query rows are added.
            If LongVchType = 102 Then
                cboPrintScheme.Items.Clear()
                cboPrintScheme.AddItem("<None>", 0, "", -1)
                loadcontrol(cboPrintScheme, "SELECT  ReportID ,ReportName FROM tblReportXML where vchtypeID=" & LongVchType & " and ReportName = 'DOS' order by ReportName ", False, True, True, False)

                cboPrintScheme2.Items.Clear()
                cboPrintScheme2.AddItem("<None>", 0, "", -1)
                loadcontrol(cboPrintScheme2, "SELECT  ReportID ,ReportName FROM tblReportXML where vchtypeID=" & LongVchType & " and ReportName = 'DOS' order by ReportName ", False, True, True, False)
                ' The parent type passed here comes from the parent combo even when LongVchType
                ' was forced or taken from the Tag, so the set of formats follows the selected
                ' parent.
                If CheckNCreateprintFormatsReturntrueifneedsRefill(LongVchType, cboParentVchType.ItemData(cboParentVchType.SelectedIndex)) = True Then
                    GoTo RetryLoadVchTypeStuffs
                End If


            Else
                cboPrintScheme.Items.Clear()
                cboPrintScheme.AddItem("<None>", 0, "", -1)
                loadcontrol(cboPrintScheme, "SELECT  ReportID ,ReportName FROM tblReportXML where vchtypeID=" & LongVchType & " order by ReportName ", False, True, True, False)

                cboPrintScheme2.Items.Clear()
                cboPrintScheme2.AddItem("<None>", 0, "", -1)
                loadcontrol(cboPrintScheme2, "SELECT  ReportID ,ReportName FROM tblReportXML where vchtypeID=" & LongVchType & " order by ReportName ", False, True, True, False)
                If CheckNCreateprintFormatsReturntrueifneedsRefill(LongVchType, cboParentVchType.ItemData(cboParentVchType.SelectedIndex)) = True Then
                    GoTo RetryLoadVchTypeStuffs
                End If

            End If



        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Makes sure tblReportXML holds the standard print formats for a voucher type, one row per
    ''' isBarcode code: 0 Windows, 1 BarCode, 2 DOS, 3 FlexiPrint. ParentID picks which set applies.
    ''' Returns True when a row was inserted, which tells the caller to reload its lists.
    ''' </summary>
    Private Function CheckNCreateprintFormatsReturntrueifneedsRefill(ByVal vchtypeID As Integer, ByVal ParentID As Integer) As Boolean
        Try
            Dim Rs As New sqlControl
            Dim Csv As String = ""
            Dim blnNeedWindowsEntry As Boolean = False
            Select Case ParentID
                Case 7, 8, 9, 10
                    'Ledger Based Vchtypes
                    Rs.Open("SELECT SUBSTRING(( Select  distinct ',' + CAST(isBarcode AS VARCHAR) FROM tblReportXML where isBarcode in(0,2,3) and VchtypeID=" & vchtypeID & " FOR XML PATH('')), 2,10000)  AS Csv ")
                    If Not Rs.eof Then
                        Csv = Rs("Csv") & "" ' returns  1,2,3
                    End If
                    ' Each code is tested with InStr on that string. For example, Csv '0,2' lacks
                    ' '3', so only the FlexiPrint and ChequePrint rows are added. An empty Csv
                    ' fails every test, so all formats are inserted. The codes are single digits,
                    ' so a substring test cannot mistake one code for another.
                    If InStr(Csv, "0") = 0 Then
                        cn.Execute(" Insert into tblReportXML(ReportName,VchtypeID,isBarcode,ReportData,DesignData,CharWidthSerialNo, BlnShowSerialNo,blnShowDescription) Values ('Windows'," & vchtypeID & ",0,'','',0,0,0)")
                        blnNeedWindowsEntry = True
                    End If
                    If InStr(Csv, "2") = 0 Then
                        cn.Execute(" Insert into tblReportXML(ReportName,VchtypeID,isBarcode,ReportData,DesignData,CharWidthSerialNo, BlnShowSerialNo,blnShowDescription) Values ('DOS'," & vchtypeID & ",2,'','',0,0,0)")
                        blnNeedWindowsEntry = True
                    End If
                    If InStr(Csv, "3") = 0 Then
                        cn.Execute(" Insert into tblReportXML(ReportName,VchtypeID,isBarcode,ReportData,DesignData,CharWidthSerialNo, BlnShowSerialNo,blnShowDescription) Values ('FlexiPrint'," & vchtypeID & ",3,'','',0,0,0)")
                        ' ChequePrint is added only for ledger-based types and shares code 3 with
                        ' FlexiPrint. It is therefore created only when no code-3 row exists yet.
                        cn.Execute(" Insert into tblReportXML(ReportName,VchtypeID,isBarcode,ReportData,DesignData,CharWidthSerialNo, BlnShowSerialNo,blnShowDescription) Values ('ChequePrint'," & vchtypeID & ",3,'','',0,0,0)")
                        blnNeedWindowsEntry = True
                    End If
                    ' Ledger-based types keep no BarCode format. Any code-1 rows are removed on
                    ' every call, and the deletion does not affect the return value.
                    cn.Execute(" Delete from tblReportXML where isBarcode=1 and vchtypeID=" & vchtypeID)
                ' Types 2, 20 and 1005 also keep a BarCode (code 1) format. Their query includes
                ' code 1 so that its presence is detected.
                Case 2, 20, 1005
                    Rs.Open("SELECT SUBSTRING(( Select  distinct ',' + CAST(isBarcode AS VARCHAR) FROM tblReportXML where isBarcode in(1,0,2,3) and VchtypeID=" & vchtypeID & " FOR XML PATH('')), 2,10000)  AS Csv ")
                    If Not Rs.eof Then
                        Csv = Rs("Csv") & "" ' returns  1,2,3
                    End If
                    If InStr(Csv, "0") = 0 Then
                        cn.Execute(" Insert into tblReportXML(ReportName,VchtypeID,isBarcode,ReportData,DesignData,CharWidthSerialNo, BlnShowSerialNo,blnShowDescription) Values ('Windows'," & vchtypeID & ",0,'','',0,0,0)")
                        blnNeedWindowsEntry = True
                    End If
                    If InStr(Csv, "1") = 0 Then
                        cn.Execute(" Insert into tblReportXML(ReportName,VchtypeID,isBarcode,ReportData,DesignData,CharWidthSerialNo, BlnShowSerialNo,blnShowDescription) Values ('BarCode'," & vchtypeID & ",1,'','',0,0,0)")
                        blnNeedWindowsEntry = True
                    End If
                    If InStr(Csv, "2") = 0 Then
                        cn.Execute(" Insert into tblReportXML(ReportName,VchtypeID,isBarcode,ReportData,DesignData,CharWidthSerialNo, BlnShowSerialNo,blnShowDescription) Values ('DOS'," & vchtypeID & ",2,'','',0,0,0)")
                        blnNeedWindowsEntry = True
                    End If
                    If InStr(Csv, "3") = 0 Then
                        cn.Execute(" Insert into tblReportXML(ReportName,VchtypeID,isBarcode,ReportData,DesignData,CharWidthSerialNo, BlnShowSerialNo,blnShowDescription) Values ('FlexiPrint'," & vchtypeID & ",3,'','',0,0,0)")
                        blnNeedWindowsEntry = True
                    End If
                ' All other types get Windows, DOS and FlexiPrint, and lose any BarCode rows as in
                ' the ledger case.
                Case Else
                    Rs.Open("SELECT SUBSTRING(( Select  distinct ',' + CAST(isBarcode AS VARCHAR) FROM tblReportXML where isBarcode in(0,2,3) and VchtypeID=" & vchtypeID & " FOR XML PATH('')), 2,10000)  AS Csv ")
                    If Not Rs.eof Then
                        Csv = Rs("Csv") & "" ' returns  1,2,3
                    End If
                    If InStr(Csv, "0") = 0 Then
                        cn.Execute(" Insert into tblReportXML(ReportName,VchtypeID,isBarcode,ReportData,DesignData,CharWidthSerialNo, BlnShowSerialNo,blnShowDescription) Values ('Windows'," & vchtypeID & ",0,'','',0,0,0)")
                        blnNeedWindowsEntry = True
                    End If
                    If InStr(Csv, "2") = 0 Then

                        cn.Execute(" Insert into tblReportXML(ReportName,VchtypeID,isBarcode,ReportData,DesignData,CharWidthSerialNo, BlnShowSerialNo,blnShowDescription) Values ('DOS'," & vchtypeID & ",2,'','',0,0,0)")
                        blnNeedWindowsEntry = True
                    End If
                    If InStr(Csv, "3") = 0 Then

                        cn.Execute(" Insert into tblReportXML(ReportName,VchtypeID,isBarcode,ReportData,DesignData,CharWidthSerialNo, BlnShowSerialNo,blnShowDescription) Values ('FlexiPrint'," & vchtypeID & ",3,'','',0,0,0)")
                        blnNeedWindowsEntry = True
                    End If
                    cn.Execute(" Delete from tblReportXML where isBarcode=1 and vchtypeID=" & vchtypeID)

            End Select

            ' This is True if any insert ran; deletes alone never set it.
            Return blnNeedWindowsEntry
        Catch ex As Exception
            ' After the message the function ends without a Return, so it yields False and the
            ' caller does not retry.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    Private Sub LblShowGridColor_Click(sender As Object, e As EventArgs) Handles LblShowGridColor.Click
        Try
            ' The shared gblCount is set to 2 before the colour picker opens with the label's
            ' current text, so anything that reads gblCount while the picker runs sees 2.
            gblCount = 2
            ShowColorPicker(LblShowGridColor.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
