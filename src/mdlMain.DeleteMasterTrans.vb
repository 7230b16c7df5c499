' Deletes one master record or one voucher from the database, choosing the SQL by form name or by
' voucher type, and shows the outcome in message boxes. A single function does the work: when no
' voucher type is given it protects low default IDs and issues one delete, and otherwise it
' resolves the parent voucher type and clears the item, header, history, voucher and cash-desk
' rows for that type before calling stored procedures. Most transaction branches then confirm the
' removal through an integrity check. The function relies on sqlControl, GetTableValue,
' DeleteTransItemTable, DeleteAccDetailTable, CheckOfferUsed and CheckIntegrityonDelete.
Partial Module mdlMain

#Region " Delete Masters / Transactions "
    ''' <summary>
    ''' Returns True only when a delete is reported as done. Master deletes report success through
    ''' the affected-row count, and most voucher branches report it through CheckIntegrityonDelete.
    ''' Refused, unmatched and failed cases return False.
    ''' </summary>
    Public Function DeletemasterTrans(ByVal FormName As String, ByVal refID As Long, Optional ByVal VchtypeID As Long = 0, Optional ByVal ParentVchTypeID As Long = 0, Optional ByVal RoomID As Integer = -1, Optional ByVal blnNoStartTrans As Boolean = False) As Boolean
        ' The result starts as False, so every Exit Function before an explicit success reports
        ' failure.
        DeletemasterTrans = False

        Dim cnn As New sqlControl
        Dim sqlstr As String = ""

        Try
            DeletemasterTrans = False
            ' A zero voucher type selects the master path. Any other value is treated as a voucher
            ' and handled in the Else branch.
            If Val(VchtypeID.ToString) = 0 Then
                ' FormName is upper-cased and every label is upper case, so matching ignores case.
                ' For example, "Cost Centre" and "costcentre" both reach the cost centre branch.
                Select Case UCase(FormName.ToString.ToUpper)
                    Case "CURRENCY"
                        ' IDs at or below a per-table threshold count as defaults and are refused.
                        ' For example, currency refID 2 shows the message and leaves sqlstr empty,
                        ' so the check after the Select exits with False.
                        If refID > 2 Then
                            sqlstr = "Delete from tblcurrency where CURRENCYID=" & (refID)
                        Else
                            MsgBox("Can't Delete default " & FormName.ToString.ToUpper, MsgBoxStyle.Critical)
                        End If

                    Case "CURRENCYEXCHANGE", "CURRENCY EXCHANGE"
                        If refID > 2 Then
                            sqlstr = "Delete from tblCurrencyDetail where CURRENCYDETAILID=" & (refID)
                        Else
                            MsgBox("Can't Delete default " & FormName.ToString.ToUpper, MsgBoxStyle.Critical)
                        End If

                    Case "USER" ' To delete user from tbluserMaster
                        If refID > 2 Then
                            sqlstr = "Delete from tbluserMaster where USERID=" & (refID)
                        Else
                            MsgBox("Can't Delete default " & FormName.ToString.ToUpper, MsgBoxStyle.Critical)
                        End If

                    ' States keep the first 40 IDs as defaults, so refID 40 is refused and refID
                    ' 41 is deleted.
                    Case "State".ToUpper
                        If refID > 40 Then
                            sqlstr = "Delete from tblStates where StateId=" & (refID)
                        Else
                            MsgBox("Can't Delete default " & FormName.ToString.ToUpper, MsgBoxStyle.Critical)
                        End If

                    Case "TaxMode".ToUpper
                        If refID > 1 Then
                            sqlstr = "Delete from tblTaxMode where TaxModeID=" & (refID)
                        Else
                            MsgBox("Can't Delete default " & FormName.ToString.ToUpper, MsgBoxStyle.Critical)
                        End If
                    Case "HSNCODE"
                        If refID > 1 Then
                            ' HSN detail rows are deleted straight away, before the header delete
                            ' runs and before its result is known.
                            cnn.Execute("Delete from tblHSNCodeDetail where HSNID=" & (refID))
                            sqlstr = "Delete from tblhsncode where HSNID=" & (refID)
                        Else
                            MsgBox("Can't Delete default " & FormName.ToString.ToUpper, MsgBoxStyle.Critical)
                        End If

                    Case "LEDGER", "CUSTOMER", "SUPPLIER"
                        ' Ledger, customer and supplier share tblledger, with IDs up to 1001
                        ' protected.
                        If refID > 1001 Then
                            sqlstr = "Delete from tblledger where LID=" & (refID)
                        Else
                            MsgBox("Can't Delete default " & FormName.ToString.ToUpper, MsgBoxStyle.Critical)
                        End If


                    Case UCase("Cost Centre"), UCase("CostCentre")
                        If refID > 1 Then
                            sqlstr = "Delete from tblcostcentre where CCID=" & (refID)
                        Else
                            MsgBox("Can't Delete default " & FormName.ToString.ToUpper, MsgBoxStyle.Critical)
                        End If

                    Case "ITEMMASTER"
                        ' Items have no protected IDs. Stock rows are removed only after the
                        ' item delete below succeeds, so an item still in use keeps its stock.
                        sqlstr = "Delete from tblitemmaster where ITEMID=" & (refID)

                    Case "AGENT"
                        If refID > 1 Then
                            sqlstr = "Delete from tblagent where AGENTID=" & (refID)
                        Else
                            MsgBox("Can't Delete default " & FormName.ToString.ToUpper, MsgBoxStyle.Critical)
                        End If

                    Case "UNIT"
                        If refID > 1 Then
                            sqlstr = "Delete from tblUnit where UNITID=" & (refID)
                        Else
                            MsgBox("Can't Delete default " & FormName.ToString.ToUpper, MsgBoxStyle.Critical)
                        End If

                    Case UCase("CurrencyExchange")
                        If refID > 1 Then
                            sqlstr = "Delete from tblCurrencyDetail where CURRENCYDETAILID=" & (refID)
                        Else
                            MsgBox("Can't Delete default " & FormName.ToString.ToUpper, MsgBoxStyle.Critical)
                        End If

                    Case "EMPLOYEE"
                        If refID > 1 Then
                            sqlstr = "Delete from tblemployee where EMPID=" & (refID)
                        Else
                            MsgBox("Can't Delete default " & FormName.ToString.ToUpper, MsgBoxStyle.Critical)
                        End If
                    Case "EMPLOYEECATEGORY"
                        If refID > 1 Then
                            sqlstr = "Delete from tblPayCategories where CategoryId=" & (refID)
                        Else
                            MsgBox("Can't Delete default " & FormName.ToString.ToUpper, MsgBoxStyle.Critical)
                        End If

                    Case UCase("ProductGroup")
                        If refID > 1 Then
                            sqlstr = "Delete from tblproductgroup where PGID=" & (refID)
                        Else
                            MsgBox("Can't Delete default " & FormName.ToString.ToUpper, MsgBoxStyle.Critical)
                        End If

                    Case "MANUFACTURER", "MANUFACTURER"
                        If refID > 1 Then
                            sqlstr = "Delete from tblmanufacturer where MNFID=" & (refID)
                        Else
                            MsgBox("Can't Delete default " & FormName.ToString.ToUpper, MsgBoxStyle.Critical)
                        End If


                    Case "CATEGORY", "CATEGORY"
                        If refID > 1 Then
                            sqlstr = "Delete from tblcategories where CATEGORYID=" & (refID)
                        Else
                            MsgBox("Can't Delete default " & FormName.ToString.ToUpper, MsgBoxStyle.Critical)
                        End If

                    Case "DEPARTMENT"
                        If refID > 1 Then
                            sqlstr = "Delete from tblDepartment where DepartmentID=" & (refID)
                        Else
                            MsgBox("Can't Delete default " & FormName.ToString.ToUpper, MsgBoxStyle.Critical)
                        End If


                    ' Voucher types up to 1005 are protected.
                    Case "VOUCHERTYPE", "VCHTYPE", "VOUCHER TYPE", "VOUCHERTYPE"
                        If refID > 1005 Then
                            sqlstr = "Delete from tblvchtype where VCHTYPEID=" & (refID)
                        Else
                            MsgBox("Can't Delete default " & FormName.ToString.ToUpper, MsgBoxStyle.Critical)
                        End If


                    Case "TAXCLASS", "TAXCLASS"
                        If refID > 1 Then
                            sqlstr = "Delete from tbltaxclass where TAXCLASSID=" & (refID)
                        Else
                            MsgBox("Can't Delete default " & FormName.ToString.ToUpper, MsgBoxStyle.Critical)
                        End If

                    Case "ACCOUNTGROUP"
                        ' Account groups up to 100 are protected.
                        If refID > 100 Then
                            sqlstr = "Delete from tblaccountgroup where ACCOUNTGROUPID=" & (refID)
                        Else
                            MsgBox("Can't Delete default " & FormName.ToString.ToUpper, MsgBoxStyle.Critical)
                        End If


                    Case "USER GROUP"
                        If refID > 2 Then
                            sqlstr = "Delete from tblusergroupmaster where ID=" & (refID)
                        Else
                            MsgBox("Can't Delete default " & FormName.ToString.ToUpper, MsgBoxStyle.Critical)
                        End If

                    Case "AREA"
                        If refID > 1 Then
                            sqlstr = "Delete from tblarea where AREAID=" & (refID)
                        Else
                            MsgBox("Can't Delete default " & FormName.ToString.ToUpper, MsgBoxStyle.Critical)
                        End If
                    Case "GROUPITEM"
                        ' A group item is deleted only when no tblRepackingItem row refers to it.
                        ' A nonzero value from GetTableValue means such a row exists, and sqlstr
                        ' then stays empty.
                        If refID > 0 Then
                            If Val(GetTableValue("tblRepackingItem", "GroupItemId", " Where GroupItemId = " & refID)) <> 0 Then
                                MsgBox("Can't Delete Group Item " & FormName.ToString.ToUpper, MsgBoxStyle.Critical)
                            Else
                                sqlstr = "Delete from tblgroupItemmaster where ID=" & (refID)
                            End If
                        Else
                            MsgBox("Can't Delete default " & FormName.ToString.ToUpper, MsgBoxStyle.Critical)
                        End If
                    ' This name and any unmatched name build no SQL, so the function exits with
                    ' False and shows no message.
                    Case UCase("UnicodeLanguageEditor")

                    Case Else
                End Select
                ' An empty sqlstr covers both refused defaults and unmatched names, and nothing is
                ' executed for either.
                If sqlstr = "" Then Exit Function
                cnn.Execute(sqlstr)
                ' The code takes a RecordCount above zero after the delete to mean a row was
                ' removed. Zero is reported to the user as a record still in use.
                If cnn.RecordCount > 0 Then
                    ' Stock rows are cleared only on this success path, after the item row itself
                    ' is gone.
                    If UCase(FormName) = "ITEMMASTER" Then cnn.Execute("Delete from tblItemStock where ITEMID=" & (refID))
                    MsgBox("Deleted. Please click refresh to ensure removal.", MsgBoxStyle.Information, My.Settings.MainProductName)
                    DeletemasterTrans = True
                Else
                    MsgBox("Could Not Delete this. It may be associated with vouchers or nother masters", MsgBoxStyle.Critical, My.Settings.MainProductName)

                End If

            Else
                'For Transaction Items
                If ParentVchTypeID = 0 Then
                    ' When the caller gives no parent type, it is read from the ParentID of the
                    ' voucher type. That parent value picks the branch below.
                    ParentVchTypeID = Val(GetTableValue("tblvchtype", "ParentID", "Where VchTypeID=" & VchtypeID).ToString)
                End If
                ' Parent types map to table families: 1, 3 and 18 use sales tables; 2 and 4
                ' purchase; 5, 6, 16, 41 and 1005 stock journal; 14 and 15 orders; 20 repacking; 7
                ' to 10 account vouchers; 77 offers; 40 board rates.
                Select Case ParentVchTypeID
                    Case 1, 3, 18
                        ' The header, history and voucher rows are removed only when the
                        ' item-table helper returns True. The integrity check below runs either
                        ' way.
                        If DeleteTransItemTable("tblSalesitem", refID, ParentVchTypeID, VchtypeID) = True Then
                            cnn.Execute("Delete from tblSales where InvID=" & (refID))
                            cnn.Execute("Delete from tblitemhistory where RefID=" & (refID) & " and vchtypeID=" & VchtypeID)
                            cnn.Execute("Delete from tblvoucher where refid=" & Val(refID) & " and vchtypeID=" & VchtypeID)
                            ' SPVoucherHandling gets 'Delete', the voucher type, the application
                            ' date as dd/MMM/yyyy with its time, and refID. Every other argument
                            ' is a fixed literal.
                            cnn.Execute("exec SPVoucherHandling 'Delete' ," & VchtypeID & ",0 ,0, '" & Format(DCSApp.AppDate, "dd/MMM/yyyy") & "','" & Format(DCSApp.AppDate, "hh:mm:ss") & "' ,0, 3  ," & Val(refID) & " ,'',0,0,0,'',0,0,'15.2' ")

                            cnn.Execute("delete from tblcashDeskDetails where VchTypeID =" & Val(VchtypeID) & " and INVID=" & Val(refID))
                            ' sp_DeleteTranItems runs last, after the parent type has been
                            ' resolved, and receives refID and that parent type.
                            cnn.Execute("exec sp_DeleteTranItems " & Val(refID) & " , " & ParentVchTypeID)

                        End If
                        ' A zero from CheckIntegrityonDelete is reported as a partial delete and
                        ' returns False. Any other value returns True.
                        If CheckIntegrityonDelete(Val(refID), VchtypeID, ParentVchTypeID) = 0 Then
                            MsgBox("This voucher is not deleted fully", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Return True
                        End If
                    Case 2, 4
                        ' The purchase path removes tblvouchermaster rows and has no cash-desk
                        ' delete, unlike the sales and stock journal paths.
                        If DeleteTransItemTable("tblPurchaseItem", refID, ParentVchTypeID, VchtypeID) = True Then
                            cnn.Execute("Delete from tblPurchase where InvID=" & (refID))
                            cnn.Execute("Delete from tblitemhistory where RefID=" & (refID) & " and vchtypeID=" & VchtypeID)
                            cnn.Execute("Delete from tblvouchermaster where refid=" & Val(refID) & " and vchtypeID=" & VchtypeID)
                            cnn.Execute("exec SPVoucherHandling 'Delete' ," & VchtypeID & ",0 ,0, '" & Format(DCSApp.AppDate, "dd/MMM/yyyy") & "','" & Format(DCSApp.AppDate, "hh:mm:ss") & "' ,0, 3  ," & Val(refID) & " ,'',0,0,0,'',0,0,'15.2' ")

                            cnn.Execute("exec sp_DeleteTranItems " & Val(refID) & " , " & ParentVchTypeID)
                        End If
                        If CheckIntegrityonDelete(Val(refID), VchtypeID, ParentVchTypeID) = 0 Then
                            MsgBox("This voucher is not deleted fully", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Return True
                        End If
                    Case 5, 6, 16, 41, 1005
                        ' Stock journal vouchers follow the same sequence as sales, including the
                        ' cash-desk cleanup.
                        If DeleteTransItemTable("tblstockJournalItem", refID, ParentVchTypeID, VchtypeID) = True Then
                            cnn.Execute("Delete from tblstockJournal where InvID=" & (refID))
                            cnn.Execute("Delete from tblitemhistory where RefID=" & (refID) & " and vchtypeID=" & VchtypeID)
                            cnn.Execute("Delete from tblvoucher where refid=" & Val(refID) & " and vchtypeID=" & VchtypeID)
                            cnn.Execute("exec SPVoucherHandling 'Delete' ," & VchtypeID & ",0 ,0, '" & Format(DCSApp.AppDate, "dd/MMM/yyyy") & "','" & Format(DCSApp.AppDate, "hh:mm:ss") & "' ,0, 3  ," & Val(refID) & " ,'',0,0,0,'',0,0,'15.2' ")

                            cnn.Execute("delete from tblcashDeskDetails where VchTypeID =" & Val(VchtypeID) & " and INVID=" & Val(refID))
                            cnn.Execute("exec sp_DeleteTranItems " & Val(refID) & " , " & ParentVchTypeID)

                        End If
                        If CheckIntegrityonDelete(Val(refID), VchtypeID, ParentVchTypeID) = 0 Then
                            MsgBox("This voucher is not deleted fully", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Return True
                        End If

                    Case 14, 15
                        ' Orders have no item-table helper. Item rows and the header are deleted
                        ' directly, and then the integrity check decides the result.
                        cnn.Execute("Delete from tblOrderitem where InvID=" & (refID))
                        cnn.Execute("Delete from tblOrder where InvID=" & (refID))
                        If CheckIntegrityonDelete(Val(refID), VchtypeID, ParentVchTypeID) = 0 Then
                            MsgBox("This voucher is not deleted fully", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Return True
                        End If

                    Case 20
                        ' The helper's return value is not tested here. The deletes that follow
                        ' always run, and the branch returns True without an integrity check.
                        DeleteTransItemTable("tblRepackingItem", refID, ParentVchTypeID, VchtypeID)
                        cnn.Execute("Delete from tblRepacking where InvID=" & (refID))
                        cnn.Execute("Delete from tblitemhistory where RefID=" & (refID) & " and vchtypeID=" & VchtypeID)
                        cnn.Execute("Delete from tblvoucher where refid=" & Val(refID) & " and vchtypeID=" & VchtypeID)

                        cnn.Execute("exec SPVoucherHandling 'Delete' ," & VchtypeID & ",0 ,0, '" & Format(DCSApp.AppDate, "dd/MMM/yyyy") & "','" & Format(DCSApp.AppDate, "hh:mm:ss") & "' ,0, 3  ," & Val(refID) & " ,'',0,0,0,'',0,0,'15.2' ")

                        cnn.Execute("exec sp_DeleteTranItems " & Val(refID) & " , " & ParentVchTypeID)
                        Return True

                    Case 7, 8, 9, 10

                        ' Account vouchers clear their detail rows through DeleteAccDetailTable,
                        ' then the header and voucher rows. The branch returns True without an
                        ' integrity check.
                        DeleteAccDetailTable("tblAccVoucherItem", refID)
                        cnn.Execute("Delete from tblAccVoucher where InvID=" & (refID))
                        cnn.Execute("Delete from tblvoucher where refid=" & Val(refID) & " and vchtypeID=" & VchtypeID)


                        cnn.Execute("exec SPVoucherHandling 'Delete' ," & VchtypeID & ",0 ,0, '" & Format(DCSApp.AppDate, "dd/MMM/yyyy") & "','" & Format(DCSApp.AppDate, "hh:mm:ss") & "' ,0, 3  ," & Val(refID) & " ,'',0,0,0,'',0,0,'15.2' ")

                        Return True
                    Case 77
                        ' An offer is deleted only when CheckOfferUsed reports it unused.
                        ' Otherwise a message is shown and the function returns False.
                        If CheckOfferUsed(refID) = False Then


                            cnn.Execute(" delete from tbloffer  where ID=" & Val(refID))
                            ' The offer's item, gift and cumulative-item rows are removed only
                            ' after the offer header delete has affected at least one row.
                            If cnn.RecordCount > 0 Then
                                MsgBox("Deleted. Please click refresh to ensure removal.", MsgBoxStyle.Information, My.Settings.MainProductName)
                                DeletemasterTrans = True
                            Else
                                MsgBox("Could Not Delete this. It may be associated with vouchers or nother masters", MsgBoxStyle.Critical, My.Settings.MainProductName)
                                Exit Function
                            End If

                            cnn.Execute("delete from tblOfferItems where ID=" & Val(refID))
                            cnn.Execute("delete from tblOfferGift where ID=" & Val(refID))
                            cnn.Execute("delete from tblOfferCumilativeItems where ID=" & Val(refID))
                            Return True
                        Else
                            MsgBox("Could Not Delete this. It may be associated with vouchers or nother masters", MsgBoxStyle.Critical, My.Settings.MainProductName)
                            Exit Function
                        End If

                    Case 40
                        ' Board rate detail rows go before the master row, and the branch returns
                        ' True without checking counts.
                        cnn.Execute(" delete from tblBoardRateDetail  where invID=" & Val(refID))
                        cnn.Execute(" delete from tblBoardRateMaster  where invID=" & Val(refID))
                        Return True

                End Select

            End If


            ' The master path and any parent type without a Case arrive here. They return the
            ' value assigned so far, which is False for unmatched parent types.
            Exit Function

        Catch ex As Exception
            ' The cursor is reset and the error text is shown. The function then returns the value
            ' set before the exception, which is False except after an offer header delete has
            ' already set True.
            frmMDIParent.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function


#End Region

End Module
