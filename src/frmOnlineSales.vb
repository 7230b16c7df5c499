' Builds a JSON document of product categories and items from SQL Server, posts it to the address
' in txtUri, and shows the server's reply. rptShowJson_click first calls categoriesJson, which
' writes the opening of the document into TextBoxDCS1, and then appends the items and the closing
' brace. btnUploadToweb_Click sends that text through SendRequest and puts the reply in
' TextBoxDCS2. TextBoxDCS1 is how the build step hands its result to the upload step, and lblError
' is where most failures are reported. chkDaily switches both queries between all rows and only
' rows with item history on dtpdate's date. Timer1 repeats the build and then the upload.
Imports System.Data.Sqlclient
Imports System.Net
Imports System.Text
Imports System.IO
Imports Newtonsoft.Json
Imports DCSCustomControls
Public Class frmOnlineSales

    ''' <summary>
    ''' Sends whatever text TextBoxDCS1 holds without checking it, so it depends on
    ''' rptShowJson_click having filled the box first.
    ''' </summary>
    Private Sub btnUploadToweb_Click(sender As Object, e As EventArgs) Handles btnUploadToweb.Click
        Try
            ' sending data
            Dim jsontext As String = TextBoxDCS1.Text
            Dim byteArray() As Byte = Encoding.UTF8.GetBytes(jsontext)
            ' A malformed or relative address makes the Uri constructor throw. That is caught
            ' below and shown in a message box, so nothing is sent.
            Dim uri = New Uri(txtUri.Text.ToString)
            ' getting response back to vb 

            Dim jsondata As String = SendRequest(uri, byteArray, "application/json", "POST")
            ' If SendRequest failed, it already wrote the error to lblError and returned Nothing,
            ' so the reply box is left empty.
            TextBoxDCS2.Text = jsondata
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the body, then reads the whole response as one string. On any failure it puts the
    ''' message in lblError and falls out of the function, which returns Nothing.
    ''' </summary>
    Private Function SendRequest(ByVal uri As Uri, ByVal jsonDataBytes() As Byte, ByVal contentType As String, ByVal method As String) As String
        Try
            Dim response As String
            Dim request As WebRequest = WebRequest.Create(uri)
            ' ServicePointManager settings apply to the whole process, so they also affect every
            ' later request the application makes.
            ServicePointManager.UseNagleAlgorithm = False
            ServicePointManager.Expect100Continue = True
            ' For https addresses this allows TLS 1.0, 1.1 and 1.2.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls

            ' determine the content type
            request.ContentLength = jsonDataBytes.Length
            request.ContentType = contentType
            ' use the method that was passed as a parameter
            request.Method = method


            request.Headers.Add("Token", "YOUR_API_TOKEN")

            ' The body must be fully written and the request stream closed before GetResponse is
            ' called. An error status from the server makes GetResponse throw, and the catch below
            ' handles it.
            Using reqStream = request.GetRequestStream()
                reqStream.Write(jsonDataBytes, 0, jsonDataBytes.Length)
                reqStream.Close()

                'getting response from API 
                Using resStream = request.GetResponse().GetResponseStream()
                    Using reader = New StreamReader(resStream)
                        response = reader.ReadToEnd()

                    End Using
                End Using
            End Using
            Return response

        Catch ex As Exception
            lblError.Text = ex.Message
        End Try


    End Function

    ''' <summary>
    ''' categoriesJson must run first: it writes the opening brace and the categories array, or
    ''' leaves the box empty if it fails. The connection is opened outside the Try, so a failure to
    ''' connect reaches the caller.
    ''' </summary>
    Private Sub rptShowJson_click(sender As Object, e As EventArgs) Handles rptShowJson.Click
        Me.Cursor = Cursors.AppStarting
        categoriesJson()
        Dim cn As New SqlConnection
        cn.ConnectionString = My.Settings.ConnectionString
        cn.Open()
        Dim sql As String
        Try
            ' Unchecked returns one row per item stock row. Checked keeps only items with a
            ' history row on the chosen date. Under the WHERE clause every VchDate equals the
            ' parameter, so DISTINCT merges an item's several history rows on that date into a
            ' single row. An item with two stock batches still appears twice, once for each
            ' BatchUnique.
            If chkDaily.CheckState = Windows.Forms.CheckState.Unchecked Then
                sql = "SELECT    Distinct    dbo.tblItemMaster.ItemID, dbo.tblItemMaster.ItemCode, dbo.tblItemMaster.ItemName, dbo.tblItemMaster.CategoryID, dbo.tblItemMaster.Description, dbo.tblItemMaster.UPC, dbo.tblHSNCode.HSNCODE, " _
              & "dbo.tblTaxClass.RateInclusive, dbo.tblTaxClass.RateInclusivePurchase, dbo.tblTaxClass.blnCessOnTax, dbo.tblTaxClass.CGSTTaxPer, dbo.tblTaxClass.SGSTTaxPer, dbo.tblTaxClass.IGSTTaxPer, dbo.tblTaxClass.VAT, dbo.tblTaxClass.FloodCessPer, " _
              & " dbo.tblProductGroup.PGName, dbo.tblUnit.UnitName, dbo.tblUnit.DefaultUnitName, dbo.tblCategories.Category, dbo.tblManufacturer.MnfID, dbo.tblManufacturer.MnfName, dbo.tblItemMaster.ProductTypeID, dbo.tblItemMaster.ActiveStatus, " _
              & "dbo.tblItemMaster.Rack, dbo.tblItemMaster.LastUpdateDate, dbo.tblItemMaster.LastUpdateTime, dbo.tblItemStock.BatchUnique, dbo.tblItemStock.MRP, dbo.tblItemStock.Srate1, dbo.tblItemStock.Srate2, dbo.tblItemStock.Srate3, dbo.tblItemStock.Srate4, dbo.tblItemStock.Srate5, " _
              & "dbo.tblItemStock.PieceQty, dbo.tblItemMaster.PLUNo " _
              & " FROM            dbo.tblItemMaster INNER JOIN " _
              & "                         dbo.tblHSNCode ON dbo.tblItemMaster.HSNID = dbo.tblHSNCode.HSNID INNER JOIN " _
              & "  dbo.tblCategories ON dbo.tblItemMaster.CategoryID = dbo.tblCategories.CategoryID INNER JOIN " _
              & "  dbo.tblUnit ON dbo.tblItemMaster.UNITID = dbo.tblUnit.UnitID INNER JOIN " _
              & "  dbo.tblProductGroup ON dbo.tblItemMaster.PGID = dbo.tblProductGroup.PGID INNER JOIN " _
              & "  dbo.tblManufacturer ON dbo.tblItemMaster.MNFID = dbo.tblManufacturer.MnfID INNER JOIN " _
              & "  dbo.tblTaxClass ON dbo.tblHSNCode.TaxClassID = dbo.tblTaxClass.TaxClassID INNER JOIN " _
              & "                         dbo.tblItemStock ON dbo.tblItemMaster.ItemID = dbo.tblItemStock.ItemID"
            Else
                sql = "SELECT   Distinct     dbo.tblItemMaster.ItemID, dbo.tblItemMaster.ItemCode, dbo.tblItemMaster.ItemName, dbo.tblItemMaster.CategoryID, dbo.tblItemMaster.Description, dbo.tblItemMaster.UPC, dbo.tblHSNCode.HSNCODE, " _
               & "dbo.tblTaxClass.RateInclusive, dbo.tblTaxClass.RateInclusivePurchase, dbo.tblTaxClass.blnCessOnTax, dbo.tblTaxClass.CGSTTaxPer, dbo.tblTaxClass.SGSTTaxPer, dbo.tblTaxClass.IGSTTaxPer, dbo.tblTaxClass.VAT,  " _
               & "  dbo.tblTaxClass.FloodCessPer, dbo.tblProductGroup.PGName, dbo.tblUnit.UnitName, dbo.tblUnit.DefaultUnitName, dbo.tblCategories.Category, dbo.tblManufacturer.MnfID, dbo.tblManufacturer.MnfName,  " _
               & " dbo.tblItemMaster.ProductTypeID, dbo.tblItemMaster.ActiveStatus, dbo.tblItemMaster.Rack, dbo.tblItemMaster.LastUpdateDate, dbo.tblItemMaster.LastUpdateTime, dbo.tblItemStock.BatchUnique, dbo.tblItemStock.MRP,  " _
               & " dbo.tblItemStock.Srate1, dbo.tblItemStock.Srate2, dbo.tblItemStock.Srate3, dbo.tblItemStock.Srate4, dbo.tblItemStock.Srate5, dbo.tblItemStock.PieceQty, dbo.tblItemMaster.PLUNo, dbo.tblItemHistory.VchDate  " _
               & " FROM            dbo.tblItemMaster INNER JOIN " _
               & "                        dbo.tblHSNCode ON dbo.tblItemMaster.HSNID = dbo.tblHSNCode.HSNID INNER JOIN " _
               & "  dbo.tblCategories ON dbo.tblItemMaster.CategoryID = dbo.tblCategories.CategoryID INNER JOIN " _
               & "                         dbo.tblUnit ON dbo.tblItemMaster.UNITID = dbo.tblUnit.UnitID INNER JOIN " _
               & "  dbo.tblProductGroup ON dbo.tblItemMaster.PGID = dbo.tblProductGroup.PGID INNER JOIN " _
               & "                         dbo.tblManufacturer ON dbo.tblItemMaster.MNFID = dbo.tblManufacturer.MnfID INNER JOIN " _
               & "                         dbo.tblTaxClass ON dbo.tblHSNCode.TaxClassID = dbo.tblTaxClass.TaxClassID INNER JOIN " _
               & "  dbo.tblItemStock ON dbo.tblItemMaster.ItemID = dbo.tblItemStock.ItemID INNER JOIN " _
               & "                         dbo.tblItemHistory ON dbo.tblItemMaster.ItemID = dbo.tblItemHistory.ItemID " _
               & "WHERE        (dbo.tblItemHistory.VchDate =@VchDate)"
            End If
        Catch ex As Exception
            lblError.Text = ex.Message
        End Try
        Dim cmd = New SqlCommand(sql, cn)
        ' The date goes in as a date value with no time of day and is compared with VchDate.
        ' The parameter is added even for the undated item query, which
        ' never refers to it.
        cmd.Parameters.AddWithValue("@VchDate", dtpdate.Value.Date)
        Dim dr As SqlDataReader = cmd.ExecuteReader()
        Try
        Dim data As New List(Of ClsItems)
        Dim data1 As New ClsItems
        ' Each row becomes one ClsItems. Columns read with CType to String, Date or Double throw
        ' on a NULL, which stops the whole batch. PGName uses ToString and becomes empty instead.
        ' FloodCessPer and PieceQty become 0.
        While dr.Read()
            Dim data2 As New ClsItems
            ' CInt rounds to the nearest whole number and sends halves to the even one, so 12.5
            ' becomes 12 and 13.5 becomes 14.
            data2.ItemID = CInt(Val(dr("ItemID")))
            data2.ItemName = CType(dr("itemname"), String)
            data2.ItemCode = CType(dr("ItemCode"), String)
            data2.CategoryID = CInt(Val(dr("CategoryID")))
            data2.Description = CType(dr("Description"), String)
            data2.UPC = CType(dr("UPC"), String)
            data2.HSNCODE = CType(dr("HSNCODE"), String)
            data2.RateInclusive = CInt(Val(dr("RateInclusive")))
            data2.RateInclusivePurchase = CInt(Val(dr("RateInclusivePurchase")))
            data2.blnCessOnTax = CInt(Val(dr("blnCessOnTax")))
            data2.CGSTTaxPer = Val(dr("CGSTTaxPer"))
            data2.SGSTTaxPer = Val(dr("SGSTTaxPer"))
            data2.IGSTTaxPer = Val(dr("IGSTTaxPer"))
            data2.VAT = Val(dr("VAT"))
            data2.FloodCessPer = Val(IIf(IsDBNull(dr("FloodCessPer")), 0, dr("FloodCessPer")))
            data2.PGName = dr("PGName").ToString()
            data2.UnitName = CType(dr("UnitName"), String)
            data2.DefaultUnitName = CType(dr("DefaultUnitName"), String)
            data2.Category = CType(dr("Category"), String)
                data2.MnfID = CInt(Val(dr("MnfID")))
                data2.MnfName = CType(dr("MnfName"), String)
            data2.ProductTypeID = Val(dr("ProductTypeID"))
            data2.ActiveStatus = CInt(Val(dr("ActiveStatus")))
            data2.Rack = CType(dr("Rack"), String)
            data2.LastUpdateDate = CType(dr("LastUpdateDate"), Date)
            data2.LastUpdateTime = CType(dr("LastUpdateTime"), Date)
            data2.BatchUnique = CType(dr("BatchUnique"), String)
            data2.MRP = CType(dr("MRP"), Double)
            data2.Srate1 = Val(dr("Srate1"))
            data2.Srate2 = Val(dr("Srate2"))
            data2.Srate3 = Val(dr("Srate3"))
            data2.Srate4 = Val(dr("Srate4"))
            data2.Srate5 = Val(dr("Srate5"))
            data2.PieceQty = Val(IIf(IsDBNull(dr("PieceQty")), 0, dr("PieceQty")))
            data2.PLUNo = CType(dr("PLUNo"), String)

            data.Add(data2)
        End While

        ' Newtonsoft serializes the list as a JSON array. When there are no rows this gives [].
        Dim json_data As String = JsonConvert.SerializeObject(data)
        ' Adding "items"
            If TextBoxDCS1.Text = "" Then Throw New InvalidOperationException(lblError.Text)
            TextBoxDCS1.Text = TextBoxDCS1.Text & ",""Items"":" & json_data & "}"

            cn.Dispose()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            lblError.Text = ex.Message
            cn.Dispose()
            Me.Cursor = Cursors.Default
            If sender Is Timer1 Then Throw
        End Try
    End Sub
    ''' <summary>
    ''' Leaves TextBoxDCS1 as {"categories":[…] with no closing brace, because rptShowJson_click
    ''' adds the items and the brace. On any error it clears the box, which is how the caller finds
    ''' out.
    ''' </summary>
    Private Sub categoriesJson()
        Try
            Dim data As New List(Of ClsCategory)
            Dim data1 As New ClsCategory
            Using cn As New SqlConnection
            cn.ConnectionString = My.Settings.ConnectionString
            cn.Open()
            Dim sql As String = ""
            ' This tests Checked, while the item query tests Unchecked. If the box is ever
            ' indeterminate, the full category list is combined with the dated item list. VchDate
            ' is the same on every row here, so DISTINCT leaves one row per category.
            If chkDaily.CheckState = Windows.Forms.CheckState.Checked Then
                sql = "SELECT DISTINCT                           TOP (100) PERCENT dbo.tblCategories.CategoryID, dbo.tblCategories.Category, dbo.tblCategories.Remarks, " _
                  & "dbo.tblCategories.ParentID, dbo.tblCategories.HID, dbo.tblCategories.CatDiscPer, dbo.tblCategories.SystemName," _
                  & "                          dbo.tblCategories.UserID, dbo.tblCategories.LastUpdateDate, dbo.tblItemHistory.VchDate" _
                  & " FROM            dbo.tblCategories INNER JOIN " _
                  & "                         dbo.tblItemMaster ON dbo.tblCategories.CategoryID = dbo.tblItemMaster.CategoryID INNER JOIN " _
                  & "                         dbo.tblItemHistory ON dbo.tblItemMaster.ItemID = dbo.tblItemHistory.ItemID" _
                  & " WHERE        (dbo.tblItemHistory.VchDate = @VchDate) ORDER BY dbo.tblCategories.Category"
            Else
                sql = "Select * from tblcategories Order by Category "
            End If

            ' The second query has no @VchDate, so the parameter goes unused there.
            Dim cmd = New SqlCommand(sql, cn)
            cmd.Parameters.AddWithValue("@VchDate", dtpdate.Value.Date)
            Dim dr As SqlDataReader = cmd.ExecuteReader()
            While dr.Read()
                Dim data2 As New ClsCategory
                ' CInt fails on a NULL CategoryID. That failure is reported along with any other
                ' error here.
                data2.CategoryID = CInt(dr("CategoryID"))
                data2.CategoryName = CType(dr("Category"), String)

                data.Add(data2)
            End While
            Dim json_data As String = JsonConvert.SerializeObject(data)
            ' The box is written only after every row has been read, so a failure partway through
            ' never leaves a partial array in it.
            TextBoxDCS1.Text = "{""categories"":" & json_data
            End Using

        Catch ex As Exception
            lblError.Text = ex.Message
            TextBoxDCS1.Text = ""
        End Try
    End Sub

    Private Sub chkTimer_CheckedChanged(sender As Object, e As EventArgs) Handles chkTimer.CheckedChanged
        ' Any state other than Unchecked runs the timer.
        Timer1.Enabled = chkTimer.CheckState <> CheckState.Unchecked
    End Sub

    ''' <summary>
    ''' The timer is disabled first so that a tick cannot start a second run while this one is
    ''' blocked, for example behind a message box shown by the upload handler. Each exit path
    ''' enables it again.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Try
            lblError.Text = "Started to synch"
            Me.Cursor = Cursors.AppStarting
            Timer1.Enabled = False

            ' Passing Timer1 as the sender makes a failed build rethrow. The upload is then
            ' skipped, and the catch below enables the timer again while lblError keeps the build
            ' error.
            Call rptShowJson_click(Timer1, e)
            ' Upload errors appear in a message box and are not rethrown, so this tick finishes
            ' normally after the box is dismissed.
            Call btnUploadToweb_Click(sender, e)
            Me.Cursor = Cursors.Default
            Timer1.Enabled = True
            lblError.Text = "Timer activated . current synch finished"
        Catch ex As Exception
            Timer1.Enabled = True
        End Try
    End Sub

    Private Sub rptShowJson_CheckedChanged(sender As Object, e As EventArgs) Handles rptShowJson.CheckedChanged

    End Sub


    Private Sub txtUri_TextChanged(sender As Object, e As EventArgs) Handles txtUri.TextChanged

    End Sub

    Private Sub txtUri_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtUri.Validating
        ' Load reads the same EcommerceUri key back. The Boolean argument is the only difference
        ' between the two calls.
        Call AppSettingsManage("EcommerceUri", True, txtUri.Text)
    End Sub

    ''' <summary>
    ''' Any exception here is swallowed silently. For example, if the first build cannot connect to
    ''' the database, the form still opens and shows no message.
    ''' </summary>
    Private Sub frmOnlineSales_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Dim clsstyle As New WindowStyles
            clsstyle.changewindowColor(Me)
            TextBoxDCS1.CharacterCasing = CharacterCasing.Normal
            TextBoxDCS2.CharacterCasing = CharacterCasing.Normal
            TextBoxDCS1.TextFormat = TextBoxDCS.mTextFormat.TYPE_NORMAL
            TextBoxDCS2.TextFormat = TextBoxDCS.mTextFormat.TYPE_NORMAL
            txtUri.TextFormat = TextBoxDCS.mTextFormat.TYPE_NORMAL
            txtUri.Text = AppSettingsManage("EcommerceUri", False, "http://amazon.com/api/apireference/apicall")
            ' Formatting to day, month name and year and then parsing back drops any time of day
            ' from the application date.
            dtpdate.Value = CDate(Format(DCSApp.AppDate, "dd/MMM/yyyy"))
            ' The document is built before the question, so choosing Yes uploads data that was
            ' just read.
            Call rptShowJson_click(Nothing, Nothing)
            If MsgBox(" Do you want to upload data to Ecommerce and enbale timer for periodical data upload", vbYesNo + vbQuestion) = vbYes Then
                Call btnUploadToweb_Click(Nothing, Nothing)
                ' Setting Checked raises chkTimer_CheckedChanged, and that is what enables Timer1.
                chkTimer.Checked = True
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
