' A form for creating and editing tax class rows in tblTaxClass. Loadwindow sets the mode: a new
' entry clears the controls, while an edit reads one row by ID into them and keeps the ID in
' txtTaxName.Tag. cmdSave_Click, run by the Save button or F5, checks permission and blanks the
' fields of the tax mode hidden at load. It then updates or inserts the row, depending on the mode
' flag that Loadwindow stored. After an insert, the new class is added to a caller's combo box if
' one was passed, or the form resets for another entry.
Imports System.Data.SqlClient
Public Class frmTaxClass

    ''' <summary>
    ''' Set only by Loadwindow. It decides whether save updates or inserts, and whether the form
    ''' closes straight after saving.
    ''' </summary>
    Dim MblnEditMode As Boolean


    ''' <summary>
    ''' cn runs the update and insert statements; rs reads the row that Loadwindow loads.
    ''' </summary>
    Dim cn As New sqlControl
    Dim rs As New sqlControl
    ''' <summary>
    ''' When a caller sets this, a newly inserted tax class is added to it and selected, and then
    ''' the form closes.
    ''' </summary>
    Public ControlPassed As DCSCustomControls.ComboBoxDCS 'ADDED 22.6.2017

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click

        Dim intid As Integer

        ' The permission checked follows the mode: UpdateEntry when editing, new_Entry otherwise.
        ' A False result leaves without saving.
        If CheckUserPermission(CType(IIf(MblnEditMode, mdlMain.UserActivity.UpdateEntry, mdlMain.UserActivity.new_Entry), UserActivity), "TaxClass", False, "") = False Then Exit Sub
        Try
            If Trim(txtTaxName.Text.ToString) = "" Then
                MessageBox.Show("Please enter taxclass to continue.")
                txtTaxName.Focus()
                Exit Sub
            End If
            ' Only one tax mode's fields are visible, so the hidden set is blanked and Val writes
            ' it as 0. For example, when txtVatPer is visible, SGST, CGST, IGST and flood cess are
            ' all saved as 0. txtCess and txtCompCessQty are not cleared in either case.
            If txtVatPer.Visible = True Then
                txtSGSTTaxPer.Text = ""
                txtCGSTTaxPer.Text = ""
                txtIGSTTaxPer.Text = ""
                txtFloodCess.Text = ""
            Else
                txtVatPer.Text = ""
            End If
            Cursor = System.Windows.Forms.Cursors.WaitCursor
            If MblnEditMode Then
                ' The row ID comes from the Tag that Loadwindow filled from TaxClassID.
                intid = CInt(Val(txtTaxName.Tag))
                ' Single quotes in the name are doubled. Numeric fields go through Val, so blank
                ' or non-numeric text becomes 0. Check boxes are stored as 1 or 0, and
                ' ActiveStatus is the inverse of chkDeactivate. The date is written as dd/MMM/yyyy
                ' and the time as HH:mm:ss, both from Now.
                cn.Execute("update tblTaxClass set floodcessper=" & Val(txtFloodCess.Text) & ",CompCessQty=" & Val(txtCompCessQty.Text) & ", TaxName='" & Replace(txtTaxName.Text, "'", "''") & "',SGSTTaxPer=" & Val(txtSGSTTaxPer.Text) & ",CGSTTaxPer=" & Val(txtCGSTTaxPer.Text) & ",IGSTTaxPer=" & Val(txtIGSTTaxPer.Text) & ",RateInclusive=" & Val(IIf(chkRateInclusiveOfTax.Checked = True, 1, 0)) & ",VAT=" & Val(txtVatPer.Text) & ",CessPer=" & Val(txtCess.Text) & ",RateInclusivePurchase=" & Val(IIf(chkRateInclusiveOfTaxPurchase.Checked = True, 1, 0)) & ",blnCessOntax=" & Val(IIf(chkCessOnTax.Checked = True, 1, 0)) & ",ActiveStatus=" & Val(IIf(chkDeactivate.Checked = False, 1, 0)) & " , UserID  = " & DCSApp.strUserID & ",SystemName ='" & DCSApp.StrComputerName & "',LastUpdateDate ='" & Format(Now, "dd/MMM/yyyy") & "' ,LastUpdateTime ='" & Format(Now, "HH:mm:ss") & "' where TaxClassID = " & intid)

            Else
                ' The new ID comes from GetMaxID on TaxClassID and is kept in Tag. It is read back
                ' into intid for the insert and for ControlPassed.
                txtTaxName.Tag = GetMaxID("tblTaxClass", "TaxClassID", "")
                If intid = 0 Then txtTaxName.Tag = GetMaxID("tblTaxClass", "TaxClassID", "")
                intid = CInt(Val(txtTaxName.Tag))
                ' Each value must stay in the same position as its column in the list. Note that
                ' here CGST comes before SGST, unlike in the update.
                cn.Execute(" insert into tblTaxClass(TaxClassID,TaxName,RateInclusive,VAT,RateInclusivePurchase,blnCessOntax,CGSTTaxPer,SGSTTaxPer , IGSTTaxPer, CessPer,ActiveStatus,CompCessQty,UserID,SystemName,LastUpdateDate,LastUpdateTime,floodCessper)   values (" & intid & ",'" & Replace(txtTaxName.Text, "'", "''") & "'," & Val(IIf(chkRateInclusiveOfTax.Checked = True, 1, 0)) & "," & Val(txtVatPer.Text) & "," & Val(IIf(chkRateInclusiveOfTaxPurchase.Checked = True, 1, 0)) & "," & Val(IIf(chkCessOnTax.Checked = True, 1, 0)) & "," & Val(txtCGSTTaxPer.Text) & "," & Val(txtSGSTTaxPer.Text) & "," & Val(txtIGSTTaxPer.Text) & "," & Val(txtCess.Text) & "," & Val(IIf(chkDeactivate.Checked = False, 1, 0)) & "," & Val(txtCompCessQty.Text) & "," & DCSApp.strUserID & " , '" & DCSApp.StrComputerName & "' , '" & Format(Now, "dd/MMM/yyyy") & "','" & Format(Now, "HH:mm:ss") & "'," & Val(txtFloodCess.Text) & ") ")


            End If

            Cursor = System.Windows.Forms.Cursors.Default
            ' An edit closes the form as soon as the update succeeds.
            If MblnEditMode Then
                MyBase.Dispose()
                Me.Close()
                Exit Sub
            End If
            If MblnEditMode = False Then
                If ControlPassed IsNot Nothing Then
                    ' The new name is added with its ID, and the item is then selected by that ID,
                    ' so the caller's combo box shows the class just created.
                    ControlPassed.AddItem(txtTaxName.Text, intid, "", -1)
                    ControlPassed.SelectItem(CInt(Val(intid)))
                    If ControlPassed.Enabled = True And ControlPassed.Visible = True Then
                        ControlPassed.Focus()
                    End If
                    Me.Close()
                Else
                    ' With no caller control, the form stays open and is cleared for another new
                    ' entry.
                    Loadwindow(False, 0)
                End If
            Else
                Me.Close()
            End If
            Exit Sub
        Catch ex As Exception
            Cursor = System.Windows.Forms.Cursors.Default
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' blnEditMode is only read here. RefId is used only in edit mode. If no row matches RefId, the
    ''' controls keep their previous values while the mode is still edit.
    ''' </summary>
    Public Sub Loadwindow(ByRef blnEditMode As Boolean, Optional ByVal RefId As Integer = 0)

        MblnEditMode = blnEditMode
        Try
            If blnEditMode = False Then
                ClearControl()
            Else
                rs.Open("Select * from tblTaxClass where TaxClassID=" & RefId)
                If Not rs.eof Then
                    txtTaxName.Text = rs("TaxName")
                    ' This Tag value becomes the where-clause ID when an edit is saved.
                    txtTaxName.Tag = IIf(IsNothing(rs("TaxClassID")), 0, rs("TaxClassID"))
                    ' Appending "" turns a null field into an empty string, which Val reads as 0.
                    ' Only a stored value of exactly 1 checks the box.
                    chkRateInclusiveOfTax.Checked = IIf(Val(rs("rateInClusive") & "") = 1, True, False)
                    chkRateInclusiveOfTaxPurchase.Checked = IIf(Val(rs("RateInclusivePurchase") & "") = 1, True, False)
                    chkCessOnTax.Checked = IIf(Val(rs("blnCessOnTax") & "") = 1, True, False)
                    txtCGSTTaxPer.Text = CStr(Val(rs("CGSTTaxPer") & ""))
                    txtSGSTTaxPer.Text = CStr(Val(rs("SGSTTaxPer") & ""))
                    ' Setting IGST fires txtIGSTTaxPer_TextChanged when the text changes. That
                    ' handler replaces the SGST and CGST just loaded with half the IGST value.
                    txtIGSTTaxPer.Text = CStr(Val(rs("IGSTTaxPer") & ""))
                    txtCess.Text = CStr(Val(rs("CessPer") & ""))
                    txtFloodCess.Text = CStr(Val(rs("FloodCessPer") & ""))
                    txtCompCessQty.Text = CStr(Val(rs("CompCessQty") & ""))
                    txtVatPer.Text = CStr(Val(rs("VAT") & ""))
                    ' Only an ActiveStatus of 0 marks the class as deactivated; null or any other
                    ' value leaves the box unchecked.
                    chkDeactivate.Checked = False
                    If Not IsNothing(rs("ActiveStatus")) Then
                        If Val(rs("ActiveStatus")) = 0 Then
                            chkDeactivate.Checked = True
                        End If
                    End If

                End If
            End If
            If txtTaxName.Enabled = True And txtTaxName.Visible = True Then
                txtTaxName.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub frmTaxClass_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' F5 runs the same save as the button, as its tooltip says.
            Case Keys.F5

                cmdSave_Click(Me, e)

        End Select
    End Sub

    Private Sub frmTaxClass_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim Mylangg As New mylanguage
        Try
            Mylangg.SetLanguageinForm(Me)

            ' Mode 1 hides the GST and flood cess fields, and mode 2 hides the VAT field. With any
            ' other value everything stays visible, so save (which keys off txtVatPer.Visible)
            ' keeps VAT and blanks the GST and flood cess fields.
            If DCSApp.IntTaxmodeNONEVATGST = 1 Then
                txtCGSTTaxPer.Visible = False
                txtSGSTTaxPer.Visible = False
                txtIGSTTaxPer.Visible = False
                lblCGSTPer.Visible = False
                lblSGSTPer.Visible = False
                lblIGSTPer.Visible = False
                lblFloodCess.Visible = False
                txtFloodCess.Visible = False
            ElseIf DCSApp.IntTaxmodeNONEVATGST = 2 Then
                txtVatPer.Visible = False
                lblVat.Visible = False
                lblFloodCess.Visible = True
                txtFloodCess.Visible = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Dim mstyle As New mdlMain.WindowStyles
        mstyle.changewindowColor(Me)

    End Sub

    ''' <summary>
    ''' IGST and CompCessQty are reset to "0" rather than blank. If IGST actually changes, its
    ''' TextChanged handler rewrites SGST and CGST as "0".
    ''' </summary>
    Private Sub ClearControl()
        Try
            txtTaxName.Text = ""
            txtTaxName.Tag = ""
            txtCGSTTaxPer.Text = ""
            txtSGSTTaxPer.Text = ""
            txtVatPer.Text = ""
            txtCess.Text = ""
            txtFloodCess.Text = ""
            chkDeactivate.Checked = False
            chkRateInclusiveOfTax.Checked = False
            chkRateInclusiveOfTaxPurchase.Checked = False
            chkCessOnTax.Checked = False
            txtIGSTTaxPer.Text = CStr(0)
            txtCompCessQty.Text = CStr(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub CmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try

            ' Opens the shared search window over every tax class, ordered by name, with no
            ' starting filter.
            mdlMain.ShowSearch(Me, "SELECT TaxClassID,TaxName,Vat,CGSTTaxPer,SGSTTaxPer,IGSTTaxPer,CessPer,CompCessQty,RateInclusive as SalesInclusive,RateInclusivePurchase as PurchaseInclusive,blnCessOntax CessOnTax,ActiveStatus FROM tblTaxClass Order by TaxName", "TaxClass", 0, "", "", Date.MinValue, Date.MinValue)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Confirmation is asked only when a name has been typed; an empty form closes at once.
        If txtTaxName.Text = "" Then
            Me.Close()
        Else
            If MsgBox("You Are About To Close The Window.Are You Sure?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                Me.Close()
            Else
                txtTaxName.Focus()
            End If
        End If

    End Sub

    Private Sub cmdSave_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtIGSTTaxPer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIGSTTaxPer.TextChanged
        Try
            ' IGST is split evenly between SGST and CGST, so 18 gives 9 each and 5 gives 2.5. Any
            ' SGST or CGST typed by hand is overwritten whenever IGST changes, and blank or
            ' non-numeric IGST gives 0.
            txtSGSTTaxPer.Text = (Val(txtIGSTTaxPer.Text) / 2).ToString
            txtCGSTTaxPer.Text = (Val(txtIGSTTaxPer.Text) / 2).ToString
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub chkRateInclusiveOfTax_KeyDown(sender As Object, e As KeyEventArgs) Handles chkRateInclusiveOfTax.KeyDown
        ' Key handling for the check boxes is passed to the shared mdlMain.KeyDownCode routine.
        mdlMain.KeyDownCode(e)
    End Sub

    Private Sub chkRateInclusiveOfTaxPurchase_KeyDown(sender As Object, e As KeyEventArgs) Handles chkRateInclusiveOfTaxPurchase.KeyDown
        mdlMain.KeyDownCode(e)
    End Sub

    Private Sub chkCessOnTax_KeyDown(sender As Object, e As KeyEventArgs) Handles chkCessOnTax.KeyDown
        mdlMain.KeyDownCode(e)
    End Sub

    Private Sub txtTaxName_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTaxName.KeyDown
        Try
            ' The Down arrow opens the tax class search. If a name is present it is passed as the
            ' starting text, otherwise the search opens unfiltered.
            If e.KeyCode = Keys.Down Then
                If txtTaxName.Text <> "" Then
                    mdlMain.ShowSearch(Me, "SELECT TaxClassID,TaxName,Vat,CGSTTaxPer,SGSTTaxPer,IGSTTaxPer,CessPer,CompCessQty,RateInclusive as SalesInclusive,RateInclusivePurchase as PurchaseInclusive,blnCessOntax CessOnTax,ActiveStatus FROM tblTaxClass Order by TaxName", "TaxClass", 0, txtTaxName.Text, "", Date.MinValue, Date.MinValue)
                Else
                    mdlMain.ShowSearch(Me, "SELECT TaxClassID,TaxName,Vat,CGSTTaxPer,SGSTTaxPer,IGSTTaxPer,CessPer,CompCessQty,RateInclusive as SalesInclusive,RateInclusivePurchase as PurchaseInclusive,blnCessOntax CessOnTax,ActiveStatus FROM tblTaxClass Order by TaxName", "TaxClass", 0, "", "", Date.MinValue, Date.MinValue)
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub txtTaxName_TextChanged(sender As Object, e As EventArgs) Handles txtTaxName.TextChanged

    End Sub

    Private Sub btnSearch_MouseHover(sender As Object, e As EventArgs) Handles btnSearch.MouseHover
        ' The tooltip text is set on each hover, so it is in place before it is shown.
        ToolTip1.SetToolTip(btnSearch, "Click here to open search window of available TaxClass")
    End Sub

    Private Sub cmdSave_MouseHover(sender As Object, e As EventArgs) Handles cmdSave.MouseHover
        ToolTip1.SetToolTip(cmdSave, "Click here to save this TaxClass.F5 is the keyboard shortcut")
    End Sub

    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        ToolTip1.SetToolTip(btnClose, "Click here to close the this window")
    End Sub

    Private Sub txtFloodCess_TextChanged(sender As Object, e As EventArgs) Handles txtFloodCess.TextChanged

    End Sub
End Class
