' Writes one batch-shift voucher to the table named by StrMastertableName, carrying both the new
' and the old batch code, rates, MRP and expiry side by side. The insert is used for a new voucher
' and the update for an edit. btnSave_Click awaits the Boolean result and clears and reloads the
' form only on True. The write runs inside a transaction that this code opens unless
' mblnNoStartTrans is set; a zero row count or an exception rolls it back.
Imports System.Threading.Tasks

Partial Public Class frmBatchShifting
    Inherits System.Windows.Forms.Form

    Enum LinkIDs
        QtyTotal = 1
        AgentCommission = 2
        Coolie = 3
        GrossAmt = 4
        NetAmount = 5
    End Enum

    ''' <summary>
    ''' Returns True only when the write reports affected rows and, if this method opened the
    ''' transaction, the commit has been set. Every False path shows its own message, so the caller
    ''' adds none. HoldorCancel is not read.
    ''' </summary>
    Private Async Function SaveToDatabase(ByVal HoldorCancel As String) As Task(Of Boolean)
        Dim lngInvID As Long
        Dim lngTotalRecordsAffected As Long = 0 'RecordsAffected variable to whether update failed or succeeded. Any negative number then update failed hence need to rollback
        Dim lngRecordsAffected As Long = 0
        Dim lngAutoNum As Long
        Dim strBatchUnique As String
        Try
            rs = New sqlControl
            ' Commit and rollback later check rs.BeginTrans, so they act only on a transaction
            ' started here.
            If Not mblnNoStartTrans Then rs.BeginTrans = True
            ' In edit mode the existing invoice id comes from txtVchNo.Tag. If that tag is empty
            ' or zero, the next id from GetMaxID is used instead.
            If Me.mblnEditMode = True Then
                lngInvID = Val(txtVchNo.Tag)
                lngAutoNum = Val(mDataField)
                If lngInvID = 0 Then
                    lngInvID = GetMaxID(StrMastertableName, "InvID", "")
                End If
            Else
                ' For a new voucher both the id and the number come from GetMaxID, and the number
                ' is scoped to this voucher type. The displayed number is replaced only while it
                ' still equals mDataField. When GetMaxID gives an AutoNum of 1, the typed number
                ' is kept.
                lngInvID = GetMaxID(StrMastertableName, "InvID", "")
                lngAutoNum = GetMaxID(StrMastertableName, "AutoNum", "vchtypeID=" & MVchTypeID & "")
                txtVchNo.Tag = lngInvID
                If (Val(txtVchNo.Text) = Val(mDataField)) Then
                    txtVchNo.Text = lngAutoNum
                End If
                txtVchNo.Tag = lngInvID
                If Val(lngAutoNum) = 1 Then
                    lngAutoNum = Val(txtVchNo.Text)
                End If
                ' The id is fetched again. Whenever it exceeds 1, the displayed number is
                ' overwritten by GetMaxID's AutoNum for this voucher type. That number is what
                ' gets written to InvNo, AutoNum and SortNumber.
                lngInvID = GetMaxID(StrMastertableName, "InvID", "")
                txtVchNo.Tag = lngInvID
                If lngInvID > 1 Then
                    txtVchNo.Text = GetMaxID(StrMastertableName, "AutoNum", " VchTypeID=" & MVchTypeID & " ")
                End If
            End If

            If lngInvID = 0 Then
                lngInvID = GetMaxID(StrMastertableName, "InvID", "")
            End If
            ' In an unregistered copy the invoice id is the only limit checked. For example, id
            ' 120 shows a five-second warning and saves, while id 151 rolls back and returns
            ' False.
            If DCSApp.BlnRegistered = False Then
                If (lngInvID > 150) Then
                    MsgBox("Trial Period Expired. Kindly Register your application.", MsgBoxStyle.Critical)
                    If rs.BeginTrans = True Then
                        rs.RollbackTrans = True
                    End If
                    Return False
                ElseIf (lngInvID > 100) Then
                    Call NotifyIcon("Registration Warning", "Your trial period is about to expire. Please purchase your CD key and register. Call 555-0100", 5000)
                End If
            End If

            ' The new batch key is built from the new code, MRP and expiry. The old key is read
            ' from lblOldBarcode.Tag.
            strBatchUnique = getbatchunique(txtBatchCode.Text, txtMRP.Text, dtpExpiryDate.Value)

            If mblnEditMode = False Then
                ' Text values have single quotes doubled, dates are formatted as dd/MMM/yyyy, and
                ' numbers pass through Val, so non-numeric text becomes 0. InvNo is the prefix
                ' followed by the number, for example "BS" and "12" give "BS12". The ItemData
                ' lookups need the selections that btnSave_Click checks beforehand.
                rs.Execute("insert into " & StrMastertableName & " (InvId,InvNo,AutoNum,Prefix,InvDate,Cancelled,SalesManID,UserNarration,SortNumber,VchTypeID,CCID,UserID,RefNo,BillTime,Narration,ItemStockID,BatchUnique,BatchCode,MRP,Prate,Crate,Srate1,Srate2,Srate3,Srate4,Srate5,Expirydate,OldBatchUnique,OldBatchCode,OldMRP,OldPrate,OldCrate,OldSrate1,OldSrate2,OldSrate3,OldSrate4,OldSrate5,OldExpirydate,ItemID,Unit,ItemStockGroupId,BatchID) " & _
                           " values (" & lngInvID & ",'" & txtvchnoPrefix.Text.ToString.Replace("'", "''") & txtVchNo.Text.ToString().Replace("'", "''") & "'," & Val(txtVchNo.Text.ToString()) & ",'" & Trim(txtvchnoPrefix.Text).Replace("'", "''") & "','" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "',0," & cmbStaff.ItemData(cmbStaff.SelectedIndex) & ",'" & Replace(txtNarration.Text.ToString(), "'", "''") & "'," & Val(txtVchNo.Text) & "," & Val(mytrans.MVchTypeID) & "," & cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex) & "," & DCSApp.strUserID & ",'" & Replace(txtRefNo.Text.ToString(), "'", "''") & "','" & Format(dtpVchTime.Value, "HH:mm:ss") & "','" & txtNarration.Text.Replace("'", "''") & "'," & Val(txtSearch.Tag) & ",'" & Replace(strBatchUnique, "'", "''") & "','" & txtBatchCode.Text.Replace("'", "''") & "'," & Val(txtMRP.Text) & "," & Val(txtPrate.Text) & "," & Val(txtCrate.Text) & "," & Val(txtSRate1.Text) & "," & Val(txtSRate2.Text) & "," & Val(txtSRate3.Text) & "," & Val(txtSRate4.Text) & "," & Val(txtSRate5.Text) & ",'" & Format(dtpExpiryDate.Value, "dd/MMM/yyyy") & "','" & lblOldBarcode.Tag.ToString().Replace("'", "''") & "','" & txtOldBarcode.Text.Replace("'", "''") & "'," & Val(txtOldMRP.Text) & "," & Val(txtOldPrate.Text) & "," & Val(txtOldCrate.Text) & "," & Val(txtOldSRate1.Text) & "," & Val(txtOldSRate2.Text) & "," & Val(txtOldSRate3.Text) & "," & Val(txtOldSRate4.Text) & "," & Val(txtOldSRate5.Text) & ",'" & Format(dtpOldExpiry.Value, "dd/MMM/yyyy") & "'," & Val(txtItemName.Tag) & ",'" & cmbUnit.Text.Replace("'", "''") & "'," & Val(txtOldBarcode.Tag) & "," & Val(txtBatchCode.Tag) & ") ")
                ' RecordCount is taken as the affected row count that decides success below.
                lngRecordsAffected = rs.RecordCount
                lngTotalRecordsAffected = lngTotalRecordsAffected + lngRecordsAffected
            Else
                ' Every column is rewritten, including the old-value columns, on the row whose
                ' InvId matches txtVchNo.Tag.
                rs.Execute("update " & StrMastertableName & " set InvNo='" & txtvchnoPrefix.Text.ToString().Replace("'", "''") & txtVchNo.Text.ToString().Replace("'", "''") & "',AutoNum=" & Val(txtVchNo.Text.ToString()) & ",Prefix='" & Trim(txtvchnoPrefix.Text).Replace("'", "''") & "',InvDate='" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "',Cancelled=0,SalesManID=" & cmbStaff.ItemData(cmbStaff.SelectedIndex) & ",UserNarration='" & Replace(txtNarration.Text.ToString(), "'", "''") & "',SortNumber=" & Val(txtVchNo.Text) & ",VchTypeID=" & Val(mytrans.MVchTypeID) & ",CCID=" & cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex) & ",UserID=" & DCSApp.strUserID & ",RefNo='" & Replace(txtRefNo.Text.ToString(), "'", "''") & "',BillTime='" & Format(dtpVchTime.Value, "HH:mm:ss") & "',Narration='" & txtNarration.Text.Replace("'", "''") & "',ItemStockID=" & Val(txtSearch.Tag) & ",BatchUnique='" & Replace(strBatchUnique, "'", "''") & "',BatchCode='" & txtBatchCode.Text.Replace("'", "''") & "',MRP=" & Val(txtMRP.Text) & ",Prate=" & Val(txtPrate.Text) & ",Crate=" & Val(txtCrate.Text) & ",Srate1=" & Val(txtSRate1.Text) & ",Srate2=" & Val(txtSRate2.Text) & ",Srate3=" & Val(txtSRate3.Text) & ",Srate4=" & Val(txtSRate4.Text) & ",Srate5=" & Val(txtSRate5.Text) & ",Expirydate='" & Format(dtpExpiryDate.Value, "dd/MMM/yyyy") & "',OldBatchUnique='" & lblOldBarcode.Tag.ToString().Replace("'", "''") & "',OldBatchCode='" & txtOldBarcode.Text.Replace("'", "''") & "',OldMRP=" & Val(txtOldMRP.Text) & ",OldPrate=" & Val(txtOldPrate.Text) & ",OldCrate=" & Val(txtOldCrate.Text) & ",OldSrate1=" & Val(txtOldSRate1.Text) & ",OldSrate2=" & Val(txtOldSRate2.Text) & ",OldSrate3=" & Val(txtOldSRate3.Text) & ",OldSrate4=" & Val(txtOldSRate4.Text) & ",OldSrate5=" & Val(txtOldSRate5.Text) & ",OldExpirydate='" & Format(dtpOldExpiry.Value, "dd/MMM/yyyy") & "',ItemID=" & Val(txtItemName.Tag) & ",Unit='" & cmbUnit.Text.Replace("'", "''") & "',ItemStockGroupId=" & Val(txtOldBarcode.Tag) & ",BatchID=" & Val(txtBatchCode.Tag) & " Where InvId=" & Val(txtVchNo.Tag.ToString) & "")
                lngRecordsAffected = rs.RecordCount
                lngTotalRecordsAffected = lngTotalRecordsAffected + lngRecordsAffected
            End If
            ' When no row was affected, the transaction opened here is rolled back and the user is
            ' asked to save again.
            If lngTotalRecordsAffected = 0 Then
                If rs.BeginTrans = True Then
                    rs.RollbackTrans = True
                End If
                MsgBox("Please Save again", MsgBoxStyle.Critical)
                Return False
            End If
            ' When this method owns the transaction, the row count decides between commit and
            ' rollback, and control does not go further.
            If mblnNoStartTrans = False Then
                If (lngTotalRecordsAffected > 0) Then
                    rs.CommitTrans = True
                    Return True
                Else
                    rs.RollbackTrans = True
                    MsgBox("No data Saved", MsgBoxStyle.Critical, My.Settings.MainProductName)
                    Return False
                End If
            End If

            ' This point is reached only with mblnNoStartTrans set. It returns True without a
            ' commit or rollback being issued here.
            If lngTotalRecordsAffected = 0 Then
                MsgBox("No data Saved", MsgBoxStyle.Critical, My.Settings.MainProductName)
                Return False
            End If
            Return True
        Catch ex As Exception
            ' Any failure in numbering, the trial check or the SQL rolls back a transaction opened
            ' here and shows the exception text.
            If rs.BeginTrans = True Then
                rs.RollbackTrans = True
            End If
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, My.Settings.MainProductName)
            Return False
        End Try
    End Function
End Class
