''' <summary>
''' Edits a fixed set of six currency rows in tblCurrencyConversion, each holding an exchange rate
''' and a currency value. On load, loadwindow reads all rows in ID order and routes each one by its
''' ID to a pair of text boxes. Typing in a value box recomputes the paired rate as its reciprocal.
''' Save writes each currency back by name, inserting the row with its fixed ID when the update
''' reports no records. It then calls FillCurrencyStructure, shows a notification and closes the
''' form.
''' </summary>
Public Class frmCurrencyConversion

    ''' <summary>
    ''' Fills the six pairs of boxes from the table. Rows whose ID is outside 1 to 6 are read but
    ''' ignored, and a currency with no row keeps whatever its boxes already held. Setting a value
    ''' box here fires its TextChanged handler, but that handler returns early unless the box has
    ''' focus, so the loaded rate is not overwritten by a recomputed one.
    ''' </summary>
    Public Sub loadwindow(ByVal blneditmode As Boolean, ByVal refid As Long)
        Dim objsql As New sqlControl
        Dim recstr As String
        recstr = " Select * from [tblCurrencyConversion]  " & _
                 " Order by ID"

        objsql.Open(recstr)

        ' MoveNext at the end of each pass is what advances the cursor, so every path through the
        ' Select must reach it or the loop never ends.
        While Not objsql.eof
            ' The ID, passed through LCase, is matched against the numbers 1 to 6. Each number
            ' stands for one currency's pair of boxes, using the same IDs that Save writes.
            Select Case LCase(objsql.Item("ID"))
                Case 1
                    txtUSDExchangeRates.Text = objsql.Item("Exchangerate")
                    txtUSDCurrencyValue.Text = objsql.Item("CurrencyValue")
                Case 2
                    txtSARExchangeRates.Text = objsql.Item("Exchangerate")
                    txtSARCurrencyValue.Text = objsql.Item("CurrencyValue")
                Case 3
                    txtBHDExchangeRates.Text = objsql.Item("Exchangerate")
                    txtBHDCurrencyValue.Text = objsql.Item("CurrencyValue")
                Case 4
                    txtAEDExchangeRates.Text = objsql.Item("Exchangerate")
                    txtAEDCurrencyValue.Text = objsql.Item("CurrencyValue")
                Case 5
                    txtKWDExchangeRates.Text = objsql.Item("Exchangerate")
                    txtKWDCurrencyValue.Text = objsql.Item("CurrencyValue")
                Case 6
                    txtOMRExchangeRate.Text = objsql.Item("Exchangerate")
                    txtOMRCurrencyValue.Text = objsql.Item("CurrencyValue")

            End Select

            objsql.MoveNext()
        End While


    End Sub
    ''' <summary>
    ''' Each currency is saved in two steps: an update keyed on CurrencyName that also sets its ID,
    ''' then an insert with the same ID when RecordCount is zero afterwards. Numbers come from Val,
    ''' which reads leading digits with a period as the decimal point and gives 0 for blank or
    ''' non-numeric text. So "3.75" saves 3.75, "12,5" saves 12 and "" saves 0.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Dim objsql As New sqlControl
            ' USD is ID 1. The IDs written here must match the cases in loadwindow, or a saved row
            ' will not show up when the form is reopened.
            objsql.Execute(" Update [tblCurrencyConversion]   " &
                           " SET [ID] = 1" &
                           "      ,[CurrencyName] = 'USD'" &
                           ",[Exchangerate] =" & Val(txtUSDExchangeRates.Text) & _
                           "      ,[CurrencyValue] = " & Val(txtUSDCurrencyValue.Text) & _
                           " WHERE CurrencyName='USD'")
            ' The insert runs only when the preceding update leaves RecordCount at zero. A first
            ' save therefore creates the row, and later saves change it in place.
            If objsql.RecordCount = 0 Then
                objsql.Execute(" INSERT INTO [dbo].[tblCurrencyConversion] " &
                               "([ID],[CurrencyName],[Exchangerate] ,[CurrencyValue])" &
                               " VALUES(1,'USD'," & Val(txtUSDExchangeRates.Text) & "," & Val(txtUSDCurrencyValue.Text) & ")")
            End If
            objsql.Execute(" Update [tblCurrencyConversion]   " &
                           " SET [ID] = 2" &
                           "      ,[CurrencyName] = 'SAR'" &
                           ",[Exchangerate] =" & Val(txtSARExchangeRates.Text) & _
                           "      ,[CurrencyValue] = " & Val(txtSARCurrencyValue.Text) & _
                           " WHERE CurrencyName='SAR'")
            If objsql.RecordCount = 0 Then
                objsql.Execute(" INSERT INTO [dbo].[tblCurrencyConversion] " &
                               "([ID],[CurrencyName],[Exchangerate] ,[CurrencyValue])" &
                               " VALUES(2,'SAR'," & Val(txtSARExchangeRates.Text) & "," & Val(txtSARCurrencyValue.Text) & ")")
            End If
            objsql.Execute(" Update [tblCurrencyConversion]   " &
                           " SET [ID] = 3" &
                           "      ,[CurrencyName] = 'BHD'" &
                           ",[Exchangerate] =" & Val(txtBHDExchangeRates.Text) & _
                           "      ,[CurrencyValue] = " & Val(txtBHDCurrencyValue.Text) & _
                           " WHERE CurrencyName='BHD'")
            If objsql.RecordCount = 0 Then
                objsql.Execute(" INSERT INTO [dbo].[tblCurrencyConversion] " &
                               "([ID],[CurrencyName],[Exchangerate] ,[CurrencyValue])" &
                               " VALUES(3,'BHD'," & Val(txtBHDExchangeRates.Text) & "," & Val(txtBHDCurrencyValue.Text) & ")")
            End If
            objsql.Execute(" Update [tblCurrencyConversion]   " &
                           " SET [ID] = 4" &
                           "      ,[CurrencyName] = 'AED'" &
                           ",[Exchangerate] =" & Val(txtAEDExchangeRates.Text) & _
                           "      ,[CurrencyValue] = " & Val(txtAEDCurrencyValue.Text) & _
                           " WHERE CurrencyName='AED'")
            If objsql.RecordCount = 0 Then
                objsql.Execute(" INSERT INTO [dbo].[tblCurrencyConversion] " &
                               "([ID],[CurrencyName],[Exchangerate] ,[CurrencyValue])" &
                               " VALUES(4,'AED'," & Val(txtAEDExchangeRates.Text) & "," & Val(txtAEDCurrencyValue.Text) & ")")
            End If
            objsql.Execute(" Update [tblCurrencyConversion]   " &
                           " SET [ID] = 4" &
                           "      ,[CurrencyName] = 'AED'" &
                           ",[Exchangerate] =" & Val(txtAEDExchangeRates.Text) & _
                           "      ,[CurrencyValue] = " & Val(txtAEDCurrencyValue.Text) & _
                           " WHERE CurrencyName='AED'")
            If objsql.RecordCount = 0 Then
                objsql.Execute(" INSERT INTO [dbo].[tblCurrencyConversion] " &
                               "([ID],[CurrencyName],[Exchangerate] ,[CurrencyValue])" &
                               " VALUES(4,'AED'," & Val(txtAEDExchangeRates.Text) & "," & Val(txtAEDCurrencyValue.Text) & ")")
            End If
            objsql.Execute(" Update [tblCurrencyConversion]   " &
                           " SET [ID] = 5" &
                           "      ,[CurrencyName] = 'KWD'" &
                           ",[Exchangerate] =" & Val(txtKWDExchangeRates.Text) & _
                           "      ,[CurrencyValue] = " & Val(txtKWDCurrencyValue.Text) & _
                           " WHERE CurrencyName='KWD'")
            If objsql.RecordCount = 0 Then
                objsql.Execute(" INSERT INTO [dbo].[tblCurrencyConversion] " &
                               "([ID],[CurrencyName],[Exchangerate] ,[CurrencyValue])" &
                               " VALUES(5,'KWD'," & Val(txtKWDExchangeRates.Text) & "," & Val(txtKWDCurrencyValue.Text) & ")")
            End If
            objsql.Execute(" Update [tblCurrencyConversion]   " &
                           " SET [ID] = 6" &
                           "      ,[CurrencyName] = 'OMR'" &
                           ",[Exchangerate] =" & Val(txtOMRExchangeRate.Text) & _
                           "      ,[CurrencyValue] = " & Val(txtOMRCurrencyValue.Text) & _
                           " WHERE CurrencyName='OMR'")
            If objsql.RecordCount = 0 Then
                objsql.Execute(" INSERT INTO [dbo].[tblCurrencyConversion] " &
                               "([ID],[CurrencyName],[Exchangerate] ,[CurrencyValue])" &
                               " VALUES(6,'OMR'," & Val(txtOMRExchangeRate.Text) & "," & Val(txtOMRCurrencyValue.Text) & ")")
            End If
            ' Reached only when every write above succeeded, so FillCurrencyStructure runs after
            ' the last currency is stored.
            FillCurrencyStructure()
            NotifyasBaloon("Currency Settings", "Saved")
            Me.Close()
        Catch ex As Exception
            ' An exception from any write jumps here, skipping the refresh, the notification and
            ' the close. Writes made before the failure stay in the table, and the form stays open
            ' with the message shown.
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub frmCurrencyConversion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load always passes True and 0, so the form opens showing the currently stored rows.
        loadwindow(True, 0)
    End Sub

    Private Sub txtUSDExchangeRates_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUSDExchangeRates.TextChanged

    End Sub

    ''' <summary>
    ''' Keeps the rate equal to the reciprocal of the value the user types: entering 3.75 sets the
    ''' rate to 1 / 3.75, about 0.2667. The focus check skips the recalculation when the value box
    ''' is filled from code, as loadwindow does. On Error Resume Next carries on past errors, so if
    ''' no control is active the guard line fails and the rate is still recomputed. Val of blank
    ''' text is 0, and dividing a Double by zero gives an infinite value rather than an error.
    ''' </summary>
    Private Sub txtUSDCurrencyValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUSDCurrencyValue.TextChanged
        On Error Resume Next
        If Me.ActiveControl.Name <> txtUSDCurrencyValue.Name Then Exit Sub
        txtUSDExchangeRates.Text = 1 / Val(txtUSDCurrencyValue.Text)
    End Sub

    ''' <summary>
    ''' Same focus guard and reciprocal rule as the USD handler, applied to SAR.
    ''' </summary>
    Private Sub txtSARCurrencyValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSARCurrencyValue.TextChanged
        On Error Resume Next
        If Me.ActiveControl.Name <> txtSARCurrencyValue.Name Then Exit Sub
        txtSARExchangeRates.Text = 1 / Val(txtSARCurrencyValue.Text)
    End Sub

    ''' <summary>
    ''' Same rule for BHD: a value of 0.5 gives a rate of 2.
    ''' </summary>
    Private Sub txtBHDCurrencyValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBHDCurrencyValue.TextChanged
        On Error Resume Next
        If Me.ActiveControl.Name <> txtBHDCurrencyValue.Name Then Exit Sub
        txtBHDExchangeRates.Text = 1 / Val(txtBHDCurrencyValue.Text)
    End Sub

    ''' <summary>
    ''' Same focus guard and reciprocal rule, applied to AED.
    ''' </summary>
    Private Sub txtAEDCurrencyValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAEDCurrencyValue.TextChanged
        On Error Resume Next
        If Me.ActiveControl.Name <> txtAEDCurrencyValue.Name Then Exit Sub
        txtAEDExchangeRates.Text = 1 / Val(txtAEDCurrencyValue.Text)
    End Sub

    ''' <summary>
    ''' Same rule for KWD: a value of 0.25 gives a rate of 4.
    ''' </summary>
    Private Sub txtKWDCurrencyValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKWDCurrencyValue.TextChanged
        On Error Resume Next
        If Me.ActiveControl.Name <> txtKWDCurrencyValue.Name Then Exit Sub
        txtKWDExchangeRates.Text = 1 / Val(txtKWDCurrencyValue.Text)
    End Sub

    ''' <summary>
    ''' Same rule for OMR, whose rate box is txtOMRExchangeRate.
    ''' </summary>
    Private Sub txtOMRCurrencyValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOMRCurrencyValue.TextChanged
        On Error Resume Next
        If Me.ActiveControl.Name <> txtOMRCurrencyValue.Name Then Exit Sub
        txtOMRExchangeRate.Text = 1 / Val(txtOMRCurrencyValue.Text)
    End Sub

    ''' <summary>
    ''' Closes without writing anything. Edits in the boxes are lost, because only btnSave_Click
    ''' stores values.
    ''' </summary>
    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub
End Class
