' Loads ledger accounts into the ledger form, clears it for a new entry, and rebuilds
' opening-balance vouchers from the ledger table. Loadwindow either fills every control from one
' tblLedger row, plus a grid of its type 1005 vouchers grouped by cost centre, or hands off to
' ClearControl to reset the form. Both paths refill the account-group tree, and the edit path then
' finds the saved group in it through the recursive GetNode search. ResaveVouchers walks every
' ledger with a non-zero opening balance and writes one "OPENING" voucher per ledger through
' VoucherInsert, reporting progress on frmProgress. F5 anywhere on the form runs the save handler.
Imports System.Web.Script.Serialization
Imports System.Net.Http
Imports Newtonsoft.Json


Partial Public Class frmLedger
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds all type 1005 vouchers from tblLedger.OpBalance. The old ones are deleted first, so
    ''' running it twice does not double the entries.
    ''' </summary>
    Sub ResaveVouchers(ByVal VchtypeID As Long, ByVal ParentVchTypeID As Long)
        Dim mrs As New sqlControl
        Dim mrssub As New sqlControl
        Try
            mrs.Open("Delete from tblvoucher where VchTypeID=1005")
            mrs.Open("Delete from tblvoucher where VchTypeID=1005")
            ' Only ledgers with a non-zero opening balance are read, ordered by LID, so progress
            ' moves through ledgers in id order.
            mrs.Open("Select *  from tblledger where opbalance<>0 order by LID")
            frmProgress.Show()
            frmLedger_Load(Nothing, Nothing)
            Do While Not mrs.eof()
                Dim vchID As Long = GetMaxID("tblVoucher", "VChID", "")
                Dim VoucherAmount As Double = 0
                Dim DrAmount As Double = 0
                Dim drlID As Double
                Dim cRLID As Double
                ' The side is chosen by an exact match on the ledger's Type text, ignoring case;
                ' any other Type, empty included, goes to the else branch. For example, LID 42
                ' with OpBalance -500 and a credit type gives DrAmount 500, cRLID 42, drlID 0 and
                ' VoucherAmount 0.
                If mrs("TYpe").ToUpper = "DEBIT (CUSTOMERS, ASSETS)".ToUpper Then

                    ' Math.Abs drops the sign of OpBalance, so the side is taken from Type alone
                    ' and not from the sign of the stored amount.
                    VoucherAmount = Math.Abs(Val(mrs("Opbalance")))
                    DrAmount = 0
                    drlID = Val(mrs("LID"))
                    cRLID = 0


                Else
                    VoucherAmount = 0
                    DrAmount = Math.Abs(Val(mrs("Opbalance")))
                    drlID = 0
                    cRLID = Val(mrs("LID"))

                End If
                ' A row whose amounts both come out zero is skipped. With the query above this
                ' happens only when Val cannot read OpBalance as a number.
                If DrAmount <> 0 Or VoucherAmount <> 0 Then

                    ' The voucher is dated one day before the financial-year start. Exactly one of
                    ' drlID and cRLID is non-zero, so drlID + cRLID is the ledger's LID; in the
                    ' example above it is 42.
                    If Not VoucherInsert(Val(1), 1005, Format(DateAdd(DateInterval.Day, -1, DCSApp.FyStartDate), "dd/MMM/yyyy"), Now.ToLongTimeString().ToString(),
                                  Val(drlID.ToString), Val(cRLID.ToString), Val(drlID + cRLID), (drlID + cRLID), "OPENING", Val(VoucherAmount), DrAmount, 1, 1, 0, 0, False, "") Then
                        MsgBox("failed to update accounts ")
                    End If
                End If

                ' The status label shows the current ledger id, so a stalled run shows which
                ' ledger it stopped on.
                frmProgress.lblStatus.Text = mrs("lid")
                frmProgress.changeprgValue(0)
                mrs.MoveNext()
            Loop
            frmProgress.Close()
        Catch ex As Exception
            ' After an exception, the error is shown and the "Finished." message below is skipped.
            frmProgress.Close()
            MsgBox(ex.Message)
            Exit Sub


        End Try


        MsgBox("Finished. ")
        Exit Sub
    End Sub
    ''' <summary>
    ''' blnEditMode and groupname are stored in form fields before any data is read. RefId is the
    ''' LID to load and is used only in edit mode; groupname is used only when clearing.
    ''' </summary>
    Sub Loadwindow(ByRef blnEditMode As Boolean, Optional ByVal RefId As Integer = 0, Optional ByVal groupname As String = "")

        MblnEditMode = blnEditMode
        MGroupName = groupname
        ' The default offer card is selected first. If that leaves index 0 selected, the text is
        ' forced to "<NONE>" so the box never shows a blank or stale card.
        cboCustomerCard.SelectItem(DefaultOfferID)
        If cboCustomerCard.SelectedIndex = 0 Then
            cboCustomerCard.Text = "<NONE>"
        End If
        Try
            If MblnEditMode = True Then
                ' isnull in the query turns null flags into 0, and null text columns into '' or 0.
                ' The CDbl and ToString conversions below rely on this; blnBillWise is not wrapped
                ' and goes through Val instead.
                rs.Open("select LID,LName,CustomerCardID,LAliasName,StateID,GroupName,Type,OpBalance,AppearIn,Address,CreditDays,Phone,Fax," +
                "AccountGroupID,RouteID,Area,Notes,TargetAmt,SMSSchID,Email,MobileNo,DiscPer,InterestPer,DummyLName," +
                "isnull(BlnBank,0) as BlnBank,CurrencyID,AreaID,PLID,ActiveStatus,EmailAddress,EntryDate,blnBillWise,TDSPer," +
                      "isnull(DOB,'') as DOB,CCIDS,CurrentBalance,isnull(BlnWallet,0) as BlnWallet ,isnull(blnCoupon,0) as blnCoupon ,TransComn,isnull(BlnSmsWelcome,0) as BlnSmsWelcome,DLNO,TDS,aCCOUNTgROUPid,GROUPNAME," +
                      "LedgerNameUnicode,LedgerAliasNameUnicode,ContactPerson,HSNCODE,isnull(HSNID,1) as HSNID ,CGSTTaxPer,SGSTTaxPer,IGSTTaxPEr,taxparameter,taxparametertype," +
                      "Isnull(bankAccountNo,0) as bankAccountNo , Isnull(BankIFSCCode,'') as BankIFSCCode, Isnull(BankNote,'') as BankNote,Isnull(WhatsAppNo,0) as WhatsAppNo  from tblLedger where LID =" & RefId)
                Dim objTree As New Treeviewdatafil
                ' The full, unfiltered account tree is loaded in edit mode, so a ledger of any
                ' group can be found by GetNode below.
                objTree.FillTree(trvAccountGroup, "Select * from VWLEDGERTREE Order by CH1,CH2, CH3,CH4, CH5,CH6,CH7")
                If Not rs.eof Then

                    txtName.Tag = (rs.fields("LID"))
                    ' A LID of 0 marks a row that may not be edited here. The user is warned and
                    ' the close handler is called.
                    If Val(txtName.Tag) = 0 Then
                        MsgBox("You can't Edit the Opening balance", MsgBoxStyle.Critical)
                        CmdClose_Click(Nothing, Nothing)
                    End If
                    txtName.Text = rs.fields("Lname")
                    txtAliasName.Text = rs.fields("LaliasName")

                    txtCreditdays.Text = (rs.fields("CreditDays"))
                    txtCreditlimit.Text = (rs.fields("targetAmt"))
                    txtEmail.Text = rs.fields("EMAILADDRESS")
                    txtPhone.Text = rs.fields("PHONE")
                    txtmobile.Text = rs.fields("Mobileno")

                    txtOpen.Text = rs.fields("OpBalance")
                    txtDiscountBill.Text = (rs.fields("DiscPer"))
                    txtTaxNo.Text = rs.fields("Fax")
                    txtaddress.Text = rs.fields("Address")

                    ' Each flag becomes True for any non-zero stored value, so 1 and -1 both check
                    ' the toggle.
                    tgsblnBank.Checked = CBool(IIf(CDbl(rs.fields("blnbank").ToString()) = 0, False, True))
                    tgsblnCoupon.Checked = CBool(IIf(CDbl(rs.fields("blnCoupon").ToString()) = 0, False, True))
                    tgsBlnWallet.Checked = CBool(IIf(CDbl(rs.fields("blnWallet").ToString()) = 0, False, True))
                    tgsblnBillWise.Checked = CBool(IIf(Val(rs.fields("blnBillWise")) = 0, False, True))
                    txtTransComn.Text = (rs.fields("TransComn"))
                    TgsSmswelcom.Checked = CBool(IIf(CDbl(rs.fields("blnSmswelcome").ToString()) = 0, False, True))
                    txtDLNo.Text = rs.fields("DLNO")
                    txtTDS.Text = (rs.fields("TDS"))
                    txtLedgerAliasNameUnicode.Text = rs.fields("LedgerAliasNameUnicode")
                    txtLedgerNameUnicode.Text = rs.fields("LedgerNameUnicode")
                    txtContactPerson.Text = rs.fields("ContactPerson")
                    cboAccountGroup.Text = rs.fields("GROUPNAME")

                    CboArea.SelectItem(Convert.ToInt32(Val(rs.fields("AreaID"))))
                    cmbState.SelectItem(Convert.ToInt32(Val(rs.fields("StateId"))))
                    txtBankAccountNo.Text = rs.fields("BankAccountNo")


                    txtBankIFSCCode.Text = rs.fields("BankIFSCCode").ToString()


                    txtBankNote.Text = rs.fields("BankNote").ToString()
                    txtWhatsAppNo.Text = rs.fields("WhatsAppNo").ToString()

                    cboHNSCODE.SelectItem(Convert.ToInt32(Val(rs.fields("HSNID"))))
                    txtIGSTPer.Text = Val(rs("iGSTTaxPer"))
                    txtCGSTPer.Text = Val(rs("cGSTTaxPer"))
                    txtSGSTPer.Text = Val(rs("SGSTTaxPer"))

                    cboPriceList.SelectItem(Convert.ToInt32(Val(rs.fields("PLID"))))
                    ' An empty stored value becomes "" once null is joined with "", and then falls
                    ' back to the first item of cboTaxParameterType.
                    cboTaxParameter.Text = IIf(rs.fields("taxparameter") & "" = "", cboTaxParameterType.Items(0), rs.fields("taxparameter"))
                    cboTaxParameterType.Text = IIf(rs.fields("TaxParameterType") & "" = "", cboTaxParameterType.Items(0), rs.fields("TaxParameterType"))
                    cboDRCR.Text = (rs.fields("Type"))
                    Dim ll As String = (rs.fields("aCCOUNTGROUPID")).ToString

                    ' The saved group id is matched to a tree node named id + "KEY". An empty id
                    ' leaves the tree selection unchanged.
                    If Trim(ll) <> "" Then
                        trvAccountGroup.SelectedNode = GetNode(ll, trvAccountGroup.Nodes)
                        trvAccountGroup.Select()
                    End If


                    ' A failed card selection is ignored, so a bad or missing CustomerCardID does
                    ' not stop the rest of the load.
                    Try
                        cboCustomerCard.SelectItem(Convert.ToInt32(Val(rs.fields("CUSTOMERCARDID"))))
                    Catch ex As Exception

                    End Try

                    TGSActive.Checked = IIf(rs.fields("ActiveStatus") = 1, True, False)
                    ' A blank DOB, which the query returns as '', shows the application date
                    ' instead.
                    DTPDOB.Value = IIf(rs.fields("DOB").ToString() = "", Format(DCSApp.AppDate, "dd-MMM-yyyy"), rs.fields("DOB"))


                End If

                Dim index As Integer

                ' Opening entries are the type 1005 vouchers where this ledger is the debit
                ' ledger, one row per cost centre and date. The amount is total debit minus total
                ' credit.
                rs.Open(" Select  DISTINCT v.CCID, c.CCName, v.VchDate, SUM(v.AmountD) - SUM(v.AmountC) As aMOUNT From dbo.tblVoucher AS v INNER Join               dbo.tblCostCentre AS c ON v.CCID = c.CCID " +
            "Where (v.VchTypeID = 1005) And (v.DrLID = " & RefId & ") " +
            "Group By v.CCID, c.CCName, v.VchDate")
                index = 0
                Do While Not rs.eof()

                    ' Rows are added only once the grid has its columns. index still advances for
                    ' every record, so it must stay in step with the rows added.
                    If dgvOpening.ColumnCount > 1 Then

                        dgvOpening.Rows.Add()

                        dgvOpening.Rows(index).Cells(0).Value = rs.fields("ccname").ToString()
                        ' The cost-centre id is looked up again by name, with quotes doubled for
                        ' the SQL literal, and kept in the cell Tag.
                        dgvOpening.Rows(index).Cells(0).Tag = GetTableValue("tblCostCentre", "CCID", "where ccname='" & Replace(CStr(dgvOpening.Rows(index).Cells(0).Value), "'", "''") & "'")
                        dgvOpening.Rows(index).Cells(1).Value = Format(CDate(rs.fields("VchDate").ToString()), "dd-MMM-yyyy")



                        ' A negative net amount goes to column 2 and a positive or zero one to
                        ' column 3. For example, AmountD 0 and AmountC 300 give -300, so 300 lands
                        ' in column 2.
                        If Val(rs("aMOUNT")) < 0 Then
                            dgvOpening.Rows(index).Cells(2).Value = Math.Abs(Val(rs("aMOUNT")))
                            dgvOpening.Rows(index).Cells(3).Value = 0

                        Else
                            dgvOpening.Rows(index).Cells(2).Value = 0   ' fill Zero in debit column 
                            dgvOpening.Rows(index).Cells(3).Value = Math.Abs(Val(rs("aMOUNT")))
                        End If

                    End If

                    rs.MoveNext()
                    index = index + 1
                Loop

                ' Totals are recomputed only after the whole grid is filled.
                CalcTotalOpenAmount()
            Else
                ClearControl(groupname)


            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Depth-first search: a node's children are searched before its later siblings, and the first
    ''' node named text + "KEY" is returned. Nothing is returned when no node matches; on an
    ''' exception, whatever was found so far is returned after the message.
    ''' </summary>
    Private Function GetNode(ByVal text As String, ByVal parentCollection As TreeNodeCollection) As TreeNode
        GetNode = Nothing
        Try
            For Each childNode As TreeNode In parentCollection
                If childNode.Name = text + "KEY" Then
                    GetNode = childNode
                ElseIf childNode.GetNodeCount(False) > 0 Then
                    GetNode = GetNode(text, childNode.Nodes)
                End If
                ' The loop stops as soon as either a direct match or a recursive call finds a
                ' node. Without this, later siblings would overwrite the result with Nothing.
                If GetNode IsNot Nothing Then Exit For
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function
    ''' <summary>
    ''' groupName picks both the tree filter and the account-group combo index: "CUSTOMER" gives id
    ''' 10 and index 0, "SUPPLIER" gives 11 and 1, and anything else gives the full tree and index
    ''' 2. Matching ignores case.
    ''' </summary>
    Private Sub ClearControl(Optional ByVal groupName As String = "")
        Try
            Dim objTree As New Treeviewdatafil
            If groupName.ToUpper = "CUSTOMER" Then
                objTree.FillTree(trvAccountGroup, "Select * from VWLEDGERTREE where accountgroupid = 10 Order by CH1,CH2, CH3,CH4, CH5,CH6,CH7")
                cboAccountGroup.SelectedIndex = 0
            ElseIf groupName.ToUpper = "SUPPLIER" Then
                objTree.FillTree(trvAccountGroup, "Select * from VWLEDGERTREE where accountgroupid = 11 Order by CH1,CH2, CH3,CH4, CH5,CH6,CH7")
                cboAccountGroup.SelectedIndex = 1
            Else
                objTree.FillTree(trvAccountGroup, "Select * from VWLEDGERTREE Order by CH1,CH2, CH3,CH4, CH5,CH6,CH7")
                cboAccountGroup.SelectedIndex = 2

            End If
            txtName.Tag = 0

            txtName.Text = ""

            txtAliasName.Text = ""

            txtCreditdays.Text = (0)
            txtCreditlimit.Text = (0)
            txtEmail.Text = ""
            txtPhone.Text = ""
            txtmobile.Text = ""
            lblDiffOpn.Text = ""
            txtOpen.Text = (0)
            txtDiscountBill.Text = (0)
            txtTaxNo.Text = ""
            txtaddress.Text = ""

            ' An empty HSN combo gets a single "NOT APPLICABLE" item, so that selecting index 0
            ' does not fail.
            If cboHNSCODE.Items.Count = 0 Then
                cboHNSCODE.AddItem("NOT APPLICABLE", -1, "NOT APPLICABLE", -1)
                cboHNSCODE.SelectedIndex = 0

            Else
                cboHNSCODE.SelectedIndex = 0
            End If
            txtIGSTPer.Text = ""
            txtCGSTPer.Text = ""
            txtSGSTPer.Text = ""
            tgsblnBank.Checked = False

            tgsblnCoupon.Checked = False
            tgsBlnWallet.Checked = False
            TgsSmswelcom.Checked = False
            tgsblnBillWise.Checked = False
            ' These combos are reset only when they have items, because setting SelectedIndex 0 on
            ' an empty list throws.
            If CboArea.Items.Count > 0 Then CboArea.SelectedIndex = 0
            If cboPriceList.Items.Count > 0 Then cboPriceList.SelectedIndex = 0
            If cboTaxParameterType.Items.Count > 0 Then cboTaxParameterType.SelectedIndex = 0
            If cboTaxParameter.Items.Count > 0 Then cboTaxParameter.SelectedIndex = 0
            cboSMSSchID.SelectedIndex = -1
            ' The card selection is cleared before the default offer is selected, so a card left
            ' over from an earlier ledger is not kept.
            cboCustomerCard.SelectedIndex = -1
            cboCustomerCard.SelectItem(DefaultOfferID)
            txtDLNo.Text = ""
            txtTDS.Text = (0)
            cboDRCR.SelectedIndex = 0
            txtTransComn.Text = (0)
            TGSActive.Checked = True
            DTPDOB.Value = (Format(Now, "dd-MMM-yyyy"))

            txtLedgerAliasNameUnicode.Text = ""
            txtLedgerNameUnicode.Text = ""
            txtContactPerson.Text = ""
            txtBankAccountNo.Text = ""
            txtBankIFSCCode.Text = ""
            txtBankNote.Text = ""
            txtWhatsAppNo.Text = ""
            ' New ledgers start in the application's configured state.
            cmbState.SelectItem(CInt(Val(DCSApp.stateID)))

            ' The party name from frmtransaction is used as a starting name. The formpassed values
            ' are applied afterwards, so a non-empty formpassed name takes its place.
            If Not frmtransaction.txtpartyName.Text = "" Then

                txtName.Text = frmtransaction.txtpartyName.Text
            End If
            ' Each formpassed field is copied only when it is non-empty, so blank fields keep the
            ' cleared defaults.
            If Not formpassed Is Nothing Then
                If Not formpassed.txtpartyName.Text = "" Then
                    txtName.Text = formpassed.txtpartyName.Text
                End If
                If Not formpassed.txtpartyAddress.Text = "" Then txtaddress.Text = formpassed.txtpartyAddress.Text
                If Not formpassed.txtGSTNo.Text = "" Then txtTaxNo.Text = formpassed.txtGSTNo.Text
                If Not formpassed.txtMobileNo.Text = "" Then txtmobile.Text = formpassed.txtMobileNo.Text
            End If
            cboCustomerCard.SelectItem(DefaultOfferID)
            txtName.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' F5 triggers the same save as the save button. Form-level KeyDown sees keys typed into child
    ''' controls only when KeyPreview is on.
    ''' </summary>
    Private Sub frmLedger_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.F5 Then
                btnSave_Click(Me, e)

            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

End Class
