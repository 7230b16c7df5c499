' Saves the company profile entered on the settings form, and provides a recursive control search.
' The save first checks the company name. Inside one transaction on the shared cn connection, it
' then clears tblcompanyMAster, tries an update, and falls back to inserting a single row. It
' commits or rolls back based on cn.Exception, and then also writes the company name to
' DCSStartup.dbo.tblcompany. FindControlRecursive walks a control tree depth-first into a list the
' caller supplies, which CreateTable uses to gather the form's text boxes.
Imports BarcodeLib.Barcode
Imports System.Security.Cryptography
Imports System.IO.Compression
Imports System.Web.Script.Serialization ' for JavaScriptSerializer

Partial Public Class frmsettings
    Inherits System.Windows.Forms.Form

#Region " Declaration "

#End Region

#Region " Insert Company Details "
    Sub insertcompanydetails()
        Try
            ' An empty or whitespace-only name stops the save before any database work, and focus
            ' returns to the name field.
            If Trim(txtCompanyName.Text.ToString) = "" Then
                MessageBox.Show("Please Enter CompanyName")
                txtCompanyName.Focus()
                Exit Sub
            End If

            cn.BeginTrans = True
            ' This runs inside the transaction begun above, so a rollback brings the deleted rows
            ' back.
            cn.Execute("delete from tblcompanyMAster")
            ' Single quotes in every text value are doubled so the value stays inside its SQL
            ' string literal; for example, O'Neil becomes O''Neil. Dates are written as
            ' dd-MMM-yyyy text. There is no WHERE clause, so any row present would be updated.
            Dim sql As String = "update tblcompanyMAster  set CompanyName='" & Replace(txtCompanyName.Text.ToString, "'", "''") & "',Address='" & Replace(txtaddress.Text.ToString, "'", "''") & "',City='" & Replace(txtCity.Text.ToString, "'", "''") & "',StateOrProvince='" & Replace(cmbState.Text, "'", "''") & "',PostalCode='" & Replace(txtPostalCode.Text.ToString, "'", "''") & "',Country='" & Replace(cmbCountry.Text.ToString, "'", "''") & "',PhoneNumber='" & Replace(txtLandPhoneNumber.Text.ToString, "'", "''") & "',MobileNumber='" & Replace(txtMobileNumbers.Text.ToString, "'", "''") & "',FaxNumber='" & Replace(txtFax.Text.ToString, "'", "''") & "',Email_id='" & Replace(txtEmail.Text.ToString, "'", "''") & "',cst='" & Replace(txtCStNum.Text.ToString, "'", "''") & "',kgst='" & Replace(txtGStNumber.Text.ToString, "'", "''") & "',CompanyCode='" & Replace(DCSApp.CompanyName, "'", "''") & "',FystartDate='" & Format(dtpfyStart.Value, "dd-MMM-yyyy") & "',FyEndDate='" & Format(dtpfyEnd.Value, "dd-MMM-yyyy") & "',RegNo='" & Replace(txtRegistrationNumbers.Text.ToString, "'", "''") & "',ContactPersonName='" & Replace(txtcontactPersonName.Text.ToString, "'", "''") & "',ContactPersonUnicodeName='" & Replace(txtContactPersonUnicodeName.Text.ToString, "'", "''") & "' "

            cn.Execute(sql)

            ' The insert runs only when cn reports zero affected rows. CompanyId is always 1, so
            ' this path adds at most one row.
            If cn.RecordCount = 0 Then
                sql = "insert into tblcompanyMAster (CompanyId,CompanyName,Address,City,StateOrProvince,PostalCode,Country,PhoneNumber,MobileNumber,FaxNumber,Email_id,cst,kgst,CompanyCode,FystartDate,FyEndDate,RegNo,ContactPersonName,ContactPersonUnicodeName) " & " values('" & Val(1) & "','" & Replace(txtCompanyName.Text.ToString, "'", "''") & "','" & Replace(txtaddress.Text.ToString, "'", "''") & "','" & Replace(txtCity.Text.ToString, "'", "''") & "','" & Replace(cmbState.Text, "'", "''") & "','" & Replace(txtPostalCode.Text.ToString, "'", "''") & "','" & Replace(cmbCountry.Text.ToString, "'", "''") & "','" & Replace(txtLandPhoneNumber.Text.ToString, "'", "''") & "','" & Replace(txtMobileNumbers.Text.ToString, "'", "''") & "','" & Replace(txtFax.Text.ToString, "'", "''") & "','" & Replace(txtEmail.Text.ToString, "'", "''") & "','" & Replace(txtCStNum.Text.ToString, "'", "''") & "','" & Replace(txtGStNumber.Text.ToString, "'", "''") & "','" & Replace(DCSApp.CompanyName, "'", "''") & "','" & Format(dtpfyStart.Value, "dd-MMM-yyyy") & "','" & Format(dtpfyEnd.Value, "dd-MMM-yyyy") & "','" & Replace(txtRegistrationNumbers.Text.ToString, "'", "''") & "','" & Replace(txtcontactPersonName.Text.ToString, "'", "''") & "','" & Replace(txtContactPersonUnicodeName.Text.ToString, "'", "''") & "')"
                cn.Execute(sql)
            End If
            ' Commit or rollback is chosen by whether cn recorded error text, not by a thrown
            ' exception.
            If cn.Exception <> "" Then cn.RollbackTrans = True Else cn.CommitTrans = True
            ' This runs after the transaction has ended, so a later failure does not undo it. Only
            ' the name is copied, to the row matching DCSApp.CompanyCode.
            cn.Execute("update DCSStartup.dbo.tblcompany set CompanyName='" & txtCompanyName.Text.Replace("'", "''") & "' where CompanyCode='" & DCSApp.CompanyCode & "'")

        Catch ex As Exception
            ' Any thrown error rolls back the open transaction, shows the message and restores the
            ' default cursor.
            cn.RollbackTrans = True
            MessageBox.Show(ex.Message)
            Me.Cursor = Cursors.Default
        End Try

    End Sub

#End Region

#Region "Other function"
    Shared Function FindControlRecursive(ByVal list As List(Of Control), ByVal parent As Control, ByVal ctrlType As Type) As List(Of Control)
        Try


            ' A null parent returns the list unchanged and ends that branch of the walk.
            If parent Is Nothing Then
                Return list
            End If

            ' The type comparison is exact, so a control whose type only derives from ctrlType is
            ' not added.
            If parent.GetType() Is ctrlType Then
                list.Add(parent)
            End If

            ' Each parent is checked before its children, giving pre-order; the same list instance
            ' is filled by every recursive call.
            For Each child As Control In parent.Controls
                FindControlRecursive(list, child, ctrlType)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        ' The list is returned even after an error, holding whatever had been gathered so far.
        Return list

    End Function

    Private Sub CreateTable(ByVal TableName As Object)
        Try

            Dim uCtrlList As New List(Of Control)

            ' The cast to TextBox holds because only controls whose exact type is TextBox are
            ' collected.
            For Each ctrl As TextBox In FindControlRecursive(uCtrlList, Me, GetType(TextBox))
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
#End Region

End Class
