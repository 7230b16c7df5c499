' Handles company connection and reset, backward navigation between the migration wizard tabs, and
' a validation pass over the imported grid rows. Choosing a company replaces OldCn and
' OldConnectionString, and ClearCompany blanks that string and renews cn and cn1. MoveBackward
' picks the previous tab from mMigrationType and the current tab. ValidateItems walks dgvExcel top
' to bottom, marks bad rows through MarkDuplicateRow, and adds up item, batch, quantity and value
' totals that end up in lblImportStatus and the log.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports BarcodeFree
Imports Google.Apis.Drive.v3.Data
Imports ZensaNo.sqlConstants
Imports ZensaNo.clsCompanyList
Imports ZensaNo.ExcelDataReader
Imports System.Dynamic
Imports System.Linq.Expressions

Partial Public Class frmDataMigration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces cn and cn1 with new sqlControl instances and empties the company list, so a server
    ''' must be chosen again before any company can be picked.
    ''' </summary>
    Private Async Function ClearCompany() As Task

        Await AddLog("Cleared all connection and company login.", False)
        cmbCompany.Items.Clear()
        cn = New sqlControl
        cn1 = New sqlControl

        picServerConnect.Image = My.Resources.DB_Disconnect
        lblServerConnectionStatus.Text = "Server Not Connected"

        picCompanyConnect.Image = My.Resources.DB_Disconnect
        lblConnectionStatus.Text = "Not Connected"

        OldConnectionString = ""

    End Function

    Private Async Sub cmbCompany_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCompany.SelectedIndexChanged
        Try

            ' OldConnectionString is blanked first, so a failure below leaves no string from the
            ' earlier company.
            OldConnectionString = ""
            If OldCn IsNot Nothing AndAlso OldCn.connection.State <> ConnectionState.Closed Then
                OldCn.connection.Close()
                OldCn = Nothing
            End If

            picCompanyConnect.Image = My.Resources.DB_Connecting
            lblConnectionStatus.Text = "Connecting to Company"
            Await AddLog("Connecting to Company", False)

            ' DoEvents lets the connecting icon and label repaint before the connection attempt
            ' holds the UI thread.
            Application.DoEvents()

            If cmbCompany.SelectedIndex >= 0 Then
                ' The string is built from the server box text and the company code stored as item
                ' data of the selected entry, not from the displayed name.
                OldConnectionString = SettingsConnectionString(cmbServer.Text, cmbCompany.ItemDataString(cmbCompany.SelectedIndex))
                OldCn = New sqlControl(OldConnectionString)
                ' Success is judged by the connection state right after the sqlControl is
                ' constructed; on failure the string is cleared again.
                If OldCn.connection.State = ConnectionState.Open Then
                    picCompanyConnect.Image = My.Resources.DB_Connect
                    lblConnectionStatus.Text = "Connection established"
                    Await AddLog("Connection established to company <" & cmbCompany.SelectedItem.ToString & "> ; Company Code : " & cmbCompany.ItemDataString(cmbCompany.SelectedIndex), False)
                Else
                    picCompanyConnect.Image = My.Resources.DB_Disconnect
                    lblConnectionStatus.Text = "Not Connected"

                    Await AddLog("Not Connected", True)

                    OldConnectionString = ""
                End If
            End If

        Catch ex As Exception
            ' The log call here is not awaited, so the message box can appear before logging
            ' finishes.
            AddLog(ex.Message, True)
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Async Function MoveBackward() As Task

        If mMigrationType <> "" Then

            Await AddLog("Moved back to previous screen.", False)

            ' From the import tab, Excel migrations return to the Excel tab and each listed IBIZ
            ' type returns to the connection tab; any other type stays put.
            If tabMigration.SelectedTab Is tpgImportData Then
                Select Case mMigrationType
                    Case "ExcelMigration"
                        tabMigration.SelectedTab = tpgExcel
                        tpgExcel.Select()
                    Case "IBIZ STD 5.4", "IBIZ ERP 2.7", "IBIZ PRO", "IBIZ ERP 4.5"
                        tabMigration.SelectedTab = tpgConnection
                        tpgConnection.Select()
                    Case "IBIZ STD 5.4 Dubai"
                        tabMigration.SelectedTab = tpgConnection
                        tpgConnection.Select()
                    Case Else
                        MsgBox("Please select a valid migration type.", MsgBoxStyle.Critical)
                End Select
            ElseIf tabMigration.SelectedTab Is tpgMigrate Then
                tabMigration.SelectedTab = tpgImportData
                tpgImportData.Select()
            ElseIf tabMigration.SelectedTab Is tpgExcel Or tabMigration.SelectedTab Is tpgConnection Then
                tabMigration.SelectedTab = tpgWelcome
                tpgWelcome.Select()
                btnPrevious.Enabled = False
            End If

        Else
            MsgBox("Please select a valid migration type.", MsgBoxStyle.Critical)
        End If

        ' Coming back to the Excel tab from the import tab also disables Previous, just as
        ' reaching the welcome tab does.
        If tabMigration.SelectedTab Is tpgExcel Then btnPrevious.Enabled = False

    End Function
    Private Async Function ValidateItems() As Task
        Try
            Dim TempItemCount As Double = 0 'v.1.54
            Dim TempBatchCount As Double = 0 'v.1.54
            Dim TempQtyValue As Double = 0 'v.1.54
            Dim TempMrpValue As Double = 0 'v.1.571
            Dim TempPrateValue As Double = 0 'v.1.571
            Dim TempCrateValue As Double = 0 'v.1.571
            Dim tempICode As String = ""
            Dim tempBCode As String = ""
            Dim tempMrp As String = ""

            lblImportStatus.Text = "Verifying and Calculating Data"
            Application.DoEvents()

            ' MarkRecord tells the duplicate check below to skip a row already reported for a %
            ' character.
            Dim MarkRecord As Boolean = False

            For i As Integer = 0 To dgvExcel.Rows.Count - 1
                dgvExcel.Rows(i).Tag = ""
                MarkRecord = False
                ' With 100 rows, rows 20-24 set 60, rows 25-33 set 70, rows 34-49 set 80 and rows
                ' 50 onward set 90; rows below a fifth leave the bar unchanged.
                If i >= dgvExcel.Rows.Count / 2 Then pbTemp.Value = 90 _
               Else If i >= dgvExcel.Rows.Count / 3 Then pbTemp.Value = 80 _
               Else If i >= dgvExcel.Rows.Count / 4 Then pbTemp.Value = 70 _
               Else If i >= dgvExcel.Rows.Count / 5 Then pbTemp.Value = 60

                Application.DoEvents()

                ' Only the first cell with % in a row is reported, because the loop exits after
                ' marking it.
                For j As Integer = 0 To dgvExcel.Columns.Count - 1
                    If dgvExcel(j, i).Value IsNot Nothing Then
                        If dgvExcel(j, i).Value.ToString.Contains("%") Then
                            MarkRecord = True
                            'v.4.01
                            MarkDuplicateRow(i, "Invalid character % in column <" & dgvExcel.Columns(j).Name & "> item : '" & dgvExcel(j, i).Value.ToString & "' ; Row : " & i.ToString)
                            'v.2.42
                            Exit For
                        End If
                    End If
                Next

                If dgvExcel("ItemCode", i).Value IsNot Nothing Then

                    If Not MarkRecord Then
                        ' The row is compared only with the item, batch and MRP kept from the last
                        ' row that had an item code, so repeats are caught only when they sit next
                        ' to each other; both rows are marked.
                        If tempICode = dgvExcel("ItemCode", i).Value.ToString And tempBCode = dgvExcel("BatchCode", i).Value.ToString And tempMrp = dgvExcel("MRP", i).Value.ToString Then
                            'v.4.01
                            MarkDuplicateRow(i - 1, "Duplicate item / batch / mrp ; ItemCode : " & dgvExcel("ItemCode", i - 1).Value.ToString & " ; BatchCode : " & dgvExcel("BatchCode", i - 1).Value.ToString & " ; MRP : " & dgvExcel("MRP", i - 1).Value.ToString)
                            MarkDuplicateRow(i, "Duplicate item / batch / mrp ; ItemCode : " & dgvExcel("ItemCode", i).Value.ToString & " ; BatchCode : " & dgvExcel("BatchCode", i).Value.ToString & " ; MRP : " & dgvExcel("MRP", i).Value.ToString)
                            'v.2.42
                        End If
                    End If

                    ' The MRP is kept even for rows marked for %, so the next row is still
                    ' compared against this one.
                    tempMrp = dgvExcel("MRP", i).Value.ToString

                    ' A new item code resets the batch, so the first batch of each item is
                    ' counted. For example, rows A/B1, A/B1, A/B2, C/B1 give 2 items and 3
                    ' batches.
                    If tempICode <> dgvExcel("ItemCode", i).Value Then
                        tempICode = dgvExcel("ItemCode", i).Value
                        tempBCode = ""
                        TempItemCount += 1
                    End If
                    ' And binds tighter than Or, so each row with an empty batch code counts as a
                    ' new batch.
                    If tempBCode <> dgvExcel("BatchCode", i).Value.ToString And tempICode = dgvExcel("ItemCode", i).Value.ToString Or dgvExcel("BatchCode", i).Value.ToString = "" Then
                        tempBCode = dgvExcel("BatchCode", i).Value.ToString
                        TempBatchCount += 1
                    End If
                    If Not IsDBNull(dgvExcel("QOH", i).Value) Then TempQtyValue = TempQtyValue + Val(dgvExcel("QOH", i).Value)
                    ' Val takes the leading number of the text, so non-numeric cells add 0. For
                    ' example, QOH 10 with MRP 12.5 adds 125 to TempMrpValue.
                    If Not IsDBNull(dgvExcel("QOH", i).Value) And Not IsDBNull(dgvExcel("MRP", i).Value) Then TempMrpValue = TempMrpValue + (Val(dgvExcel("QOH", i).Value) * Val(dgvExcel("MRP", i).Value))
                    If Not IsDBNull(dgvExcel("QOH", i).Value) And Not IsDBNull(dgvExcel("Prate", i).Value) Then TempPrateValue = TempPrateValue + (Val(dgvExcel("QOH", i).Value) * Val(dgvExcel("Prate", i).Value))
                    If Not IsDBNull(dgvExcel("QOH", i).Value) And Not IsDBNull(dgvExcel("Crate", i).Value) Then TempCrateValue = TempCrateValue + (Val(dgvExcel("QOH", i).Value) * Val(dgvExcel("Crate", i).Value))
                End If

            Next

            pbTemp.Value = 100
            'v.2.38
            lblImportStatus.Text = "Items : " & TempItemCount & "; Batches : " & TempBatchCount & "; Qty : " & TempQtyValue & "; MRPValue : " & TempMrpValue & "; PRateValue : " & TempPrateValue & "; CRateValue : " & TempCrateValue
            Await AddLog(lblImportStatus.Text, False)
            'v.1.88

        Catch ex As Exception
            ' Err.Description carries the caught exception's message, and the log call is not
            ' awaited.
            AddLog(Err.Description, True)
            MsgBox(Err.Description)
        End Try
    End Function


End Class
