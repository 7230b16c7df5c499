' Lets the borderless form be dragged by its heading and closed, and looks up a party ledger to
' fill the transaction's party fields. FillParty runs up to three queries in turn through the
' shared recordset rs, stopping at the first that returns a row. On a hit it copies the alias,
' balance, FaX value, mobile, discount and state into the form and returns True. With no hit it
' resets the discount and state to defaults and returns False.
Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

    Private Sub headingPanel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles headingPanel.MouseDown, mecaption.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Mouse capture has to be released first, or the pressed control keeps the mouse and the drag
            ' never starts.
            CType(sender, Control).Capture = False
            ' Sends the window a non-client left-button-down on its caption (WM_NCLBUTTONDOWN with
            ' HTCAPTION), so Windows runs its own move loop and the form follows the mouse.
            Dim wmg As Message = Message.Create(Me.Handle, &HA1, New IntPtr(2), IntPtr.Zero)
            Me.DefWndProc(wmg)
        End If
    End Sub

    Private Sub WindowClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WindowClose.Click
        Me.Close()
    End Sub
    Public Function FillParty(SearchString As String, Optional MobileNUmber As String = "") As Boolean
        Try
            ' With both inputs blank the function returns its default False and leaves the form
            ' untouched.
            If Trim(SearchString & MobileNUmber) = "" Then Exit Function
            If MobileNUmber <> "" Then
                ' A mobile number takes precedence over the search text. When several ledgers
                ' share the number, the first by alias wins.
                rs.Open("Select top 1 CustomerCardID,LaliasName,PLID,LID,LName,address,address,FaX,eMAILADDRESS,MobileNo,CurrentBalance,isnull(StateID,32)as StateID,DiscPer , dbo.tblOffer.blnSaleCateWise FROM dbo.tblLedger LEFT OUTER JOIN dbo.tblOffer ON dbo.tblLedger.CustomerCardID = dbo.tblOffer.ID where MobileNo='" & MobileNUmber.Replace("'", "''") & "' Order by LaliasName")
            Else
                ' Exact alias match with no TOP clause, so only the first returned row is read.
                rs.Open("Select CustomerCardID,LaliasName,PLID,LID,LName,address,address,FaX,eMAILADDRESS,MobileNo,CurrentBalance,isnull(StateID,32)as StateID,DiscPer , dbo.tblOffer.blnSaleCateWise FROM dbo.tblLedger LEFT OUTER JOIN dbo.tblOffer ON dbo.tblLedger.CustomerCardID = dbo.tblOffer.ID where LaliasName='" & SearchString.Replace("'", "''") & "'")
            End If
            ' Fallback: the search text is treated as a mobile number. This also runs after an
            ' unmatched mobile lookup whenever SearchString is non-empty.
            If rs.eof Then
                If SearchString <> "" Then rs.Open("Select top 1 CustomerCardID,LaliasName,PLID,LID,LName,address,address,FaX,eMAILADDRESS,CurrentBalance,MobileNo,isnull(StateID,32)as StateID,DiscPer , dbo.tblOffer.blnSaleCateWise FROM dbo.tblLedger LEFT OUTER JOIN dbo.tblOffer ON dbo.tblLedger.CustomerCardID = dbo.tblOffer.ID where MobileNo='" & SearchString.Replace("'", "''") & "' Order by LaliasName")
            End If
            If rs.eof Then
                ' Last fallback matches the search text against the FaX column.
                If SearchString <> "" Then rs.Open("Select top 1 CustomerCardID,LaliasName,PLID,LID,LName,address,address,FaX,eMAILADDRESS,CurrentBalance,MobileNo,isnull(StateID,32)as StateID,DiscPer , dbo.tblOffer.blnSaleCateWise FROM dbo.tblLedger LEFT OUTER JOIN dbo.tblOffer ON dbo.tblLedger.CustomerCardID = dbo.tblOffer.ID where FaX='" & SearchString.Replace("'", "''") & "' Order by LaliasName")
            End If
            If Not rs.eof Then
                ' A NULL here means the left join found no offer row. NULL and 0 both select
                ' bill-wise points, and any other value turns them off.
                If Not IsDBNull(rs("blnSaleCateWise")) Then
                    If Val(rs("blnSaleCateWise")) = 0 Then MyOfferDetails.CustomerPointsBillWise = True Else MyOfferDetails.CustomerPointsBillWise = False
                Else
                    MyOfferDetails.CustomerPointsBillWise = True
                End If
                ' Tag keeps the matched alias alongside the editable text.
                txtpartySearch.Text = rs("LaliasName") : txtpartySearch.Tag = rs("LaliasName")
                lblLedgerBalance.Text = Format(Val(IIf(IsDBNull(rs("CurrentBalance")), 0, rs("CurrentBalance"))), DCSApp.GBizAmt)
                txtMobileNo.Tag = rs("LID") : txtGSTNo.Text = IIf(IsDBNull(rs("FaX")), "", rs("FaX")) : txtMobileNo.Text = IIf(IsDBNull(rs("MobileNo")), "", rs("MobileNo"))


                ' The discount is only filled when this setting is 1 and the box is enabled. A
                ' NULL, zero or negative DiscPer gives 0.
                If mytrans.IntFillBillDiscountNoneCA = 1 Then
                    If txtDiscper.Enabled Then
                        If Val(IIf(IsDBNull(rs("DiscPer")), 0, rs("DiscPer"))) > 0 Then
                            txtDiscper.Text = IIf(IsDBNull(rs("DiscPer")), 0, rs("DiscPer"))
                        Else
                            txtDiscper.Text = 0
                        End If
                    End If
                End If
                ' The query already substitutes 32 for a NULL StateID.
                cmbStateCode.SelectItem(CInt(Val(rs("StateID"))))
                Return True
            Else
                If mytrans.IntFillBillDiscountNoneCA = 1 Then
                    txtDiscper.Text = 0
                End If
                ' With no match, the state falls back to DCSApp.stateID.
                cmbStateCode.SelectItem(CInt(Val(DCSApp.stateID)))
            End If
            Return False
        Catch ex As Exception
            ' Errors are shown to the user, and the function then returns False.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
        Return False
    End Function

End Class
