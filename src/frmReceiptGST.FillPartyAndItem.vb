' Looks up parties and ledgers for the GST receipt form and copies the matched row into the form's
' controls. FillParty finds a party by mobile number or alias and fills the party, GST, mobile and
' state fields. FillItem finds a ledger by id, code or batch code, shows its signed balance and
' details, stores its LedgerID in the Tag of txtSearch and txtLedgerName, then recalculates the
' amount. The GotFocus handler puts 0 in those Tags beforehand, so they hold a number rather than
' Nothing until a ledger is chosen.
Imports System.Drawing.Printing
Imports System.IO
Imports BarcodeFree
Imports Microsoft.Reporting.WinForms
Imports Newtonsoft.Json
Imports ZensaNo.Internal
Imports ZensaNo.IRD_API
Imports Microsoft.VisualBasic.Devices
Imports System.Text.RegularExpressions
Imports System.Security.Policy
Partial Public Class frmReceiptGST
    Inherits System.Windows.Forms.Form

    Private Sub headingPanel_MouseDown(sender As Object, e As MouseEventArgs) Handles headingPanel.MouseDown, mecaption.MouseDown
        If e.Button = MouseButtons.Left Then
            ' Mouse capture is released before the synthesized message goes to the default window
            ' procedure, so the panel does not keep taking mouse input.
            headingPanel.Capture = False
            Dim msgWindowDrag As System.Windows.Forms.Message = System.Windows.Forms.Message.Create(Me.Handle, &HA1, New System.IntPtr(2), System.IntPtr.Zero)
            DefWndProc(msgWindowDrag)
        End If
    End Sub

    Private Sub WindowClose_Click(sender As Object, e As EventArgs) Handles WindowClose.Click
        Me.Close()
    End Sub
    Public Function FillParty(ByVal SearchString As String, Optional MobileNUmber As String = "") As Boolean
        Try
            ' If both arguments are empty or blank, no query runs and the function returns False.
            If Trim(SearchString + MobileNUmber) <> "" Then
                ' A mobile number takes precedence over the alias. When several ledgers share a
                ' number, "top 1 ... Order by LaliasName" picks the alphabetically first alias.
                ' Single quotes are doubled, so O'Neil is sent as O''Neil.
                If MobileNUmber <> "" Then
                    ' SQL turns a NULL StateID into 32, so the Val and CInt conversion below
                    ' always gets a value.
                    rs.Open("Select top 1 LaliasName,PLID,LID,LName,address,address,FaX," &
                            "eMAILADDRESS,MobileNo,isnull(StateID,32)as StateID " &
                            "from tblLedger where MobileNo='" & MobileNUmber.Replace("'", "''") & "' Order by LaliasName")
                Else
                    rs.Open("Select LaliasName,PLID,LID,LName,address,address,FaX," &
                            "eMAILADDRESS,MobileNo,isnull(StateID,32)as StateID " &
                           "from tblLedger where LaliasName='" & SearchString.Replace("'", "''") & "'")
                End If
                If Not rs.eof Then
                    txtpartySearch.Text = rs("LaliasName")
                    txtMobileNo.Tag = rs("LID")
                    ' NULL fax or mobile values become empty strings before they reach the text
                    ' boxes.
                    txtGSTNo.Text = IIf(IsDBNull(rs("FaX")), "", rs("FaX"))
                    txtMobileNo.Text = IIf(IsDBNull(rs("MobileNo")), "", rs("MobileNo"))
                    cmbStateCode.SelectItem(CInt(Val(rs("StateID"))))
                    Return True
                End If
            End If
        Catch ex As Exception
            ' Errors are shown in a message box rather than raised, and the function then returns
            ' False.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
        Return False
    End Function

    Private Function FillItem(ByVal SearchStringLedgerCode As String, ByVal LedgerID As Integer, ByVal Itemstockid As Integer, ByVal BatchCode As String) As Boolean
        Try

            Dim strBATCHCode1 As String
            strBATCHCode1 = BatchCode
            ' The id's text is never empty ("0" at minimum), so this block always runs.
            If SearchStringLedgerCode & Itemstockid.ToString <> "" Then
                ' Lookup priority is Itemstockid, then LedgerID, then ledger code, then batch
                ' code. Itemstockid is matched against the LedgerID column.
                If Itemstockid > 0 Then
                    rs.Open("Select * from VwLedgerBalance where activestatus =1  and LedgerID=" & Itemstockid & "")

                ElseIf LedgerID > 0 Then
                    rs.Open("Select * from VwLedgerBalance where activestatus =1  and LedgerID=" & LedgerID & "")
                ElseIf SearchStringLedgerCode.Trim <> "" Then
                    rs.Open("Select * from VwLedgerBalance where activestatus =1  and LedgerCode='" & SearchStringLedgerCode.ToString.Replace("'", "''") & "'")

                ElseIf strBATCHCode1.Trim <> "" Then
                    txtSearch.Text = strBATCHCode1.ToString
                    rs.Open("Select * from VwLedgerBalance where activestatus =1  and BatchCode='" & strBATCHCode1.ToString.Replace("'", "''") & "'")
                End If

                dgvItemMaster.Rows.Clear()
                Dim rs1 As New sqlControl
                If Not rs.eof Then
                    ' NULL balances become 0.
                    lblQoh.Text = IIf(IsDBNull(rs("CurrentBalance")), 0, rs("CurrentBalance"))
                    lblQoh.Font = New Font(My.Settings.FontName, Convert.ToSingle(7), FontStyle.Bold)
                    ' A positive balance is labelled "Dr" and a zero or negative one "Cr", with
                    ' the absolute value shown. For example, -1250 becomes "Cr " followed by 1250
                    ' in the GBizAmt format.
                    If Val(lblQoh.Text) > 0 Then

                        lblQoh.Text = "Dr " & Format(Math.Abs(Val(lblQoh.Text)), DCSApp.GBizAmt)
                    Else
                        lblQoh.Text = "Cr " & Format(Math.Abs(Val(lblQoh.Text)), DCSApp.GBizAmt)
                    End If

                    ' Each detail is added as one row with the same value in its first two cells.
                    dgvItemMaster.Rows.Add(rs("LedgerName"), rs("LedgerName"))
                    dgvItemMaster.Rows.Add(rs("LedgerCode"), rs("LedgerCode"))
                    dgvItemMaster.Rows.Add(rs("HSNCode"), rs("HSNCode"))
                    dgvItemMaster.Rows.Add(rs("TaxPer"), rs("TaxPer"))
                    dgvItemMaster.Rows.Add(rs("AccountGroup"), rs("AccountGroup"))
                    dgvItemMaster.Rows.Add(rs("Area"), rs("Area"))
                    txtSearch.Text = rs("LedgerCode")
                    txtLedgerName.Tag = rs("LedgerID")
                    txtSearch.Tag = rs("LedgerID")
                    txtLedgerName.Text = rs("LedgerName")
                    FillItem = True
                    ' calcItemAmount runs only after the ledger fields and Tags are filled, so it
                    ' sees the newly chosen ledger.
                    calcItemAmount()
                    Exit Function
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

        Return False

    End Function

    Private Sub txtSearch_GotFocus(sender As Object, e As EventArgs) Handles txtSearch.GotFocus
        Try
            ' The Tags get a default of 0 only when unset, so a LedgerID already stored by
            ' FillItem is kept.
            If txtLedgerName.Tag Is Nothing Then
                txtLedgerName.Tag = 0
            End If
            If txtSearch.Tag Is Nothing Then
                txtSearch.Tag = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

End Class
