Partial Module mdlMain
    ''' <summary>
    ''' Loads active voucher types into the parallel arrays of mytblVchtype, one index per row in
    ''' SortOrder then VchType order, and returns the row count plus one; on error it shows the
    ''' message and returns 0, the Long default.
    ''' </summary>
    Function inittblvchtype() As Long
        Try
            ' This text is concatenated straight after "41" inside the IN list, so each extra ID
            ' it carries must start with a comma for the SQL to parse.
            Dim varOptionalID As String = getoptionalvoucherIDlist()

            Dim objCon As New sqlControl
            objCon.Open("Select [VchTypeID]       ,[VchType]      ,[ShortKey]      ,[EasyKey]      ,[ActiveStatus]      ,[ParentID]      ,[BlnTouchScreen]  from tblVchType where ActiveStatus=1 and ParentID in(1,2,3,4,7,8,18,41" & varOptionalID & ",1005)   order By SortOrder,VchType")
            ' Example: 5 rows give 6, so each ReDim makes indices 0 to 6; rows fill 0 to 4, and
            ' slots 5 and 6 keep any values Preserve carried over from an earlier, larger load.
            Dim intCountListCur As Integer = objCon.RecordCount + 1
            ReDim Preserve mytblVchtype.VchTypeID(intCountListCur)
            ReDim Preserve mytblVchtype.VchType(intCountListCur)
            ReDim Preserve mytblVchtype.ShortKey(intCountListCur)
            ReDim Preserve mytblVchtype.EasyKey(intCountListCur)
            ReDim Preserve mytblVchtype.ActiveStatus(intCountListCur)
            ReDim Preserve mytblVchtype.ParentID(intCountListCur)
            ReDim Preserve mytblVchtype.BlnTouchScreen(intCountListCur)
            Dim intCountListNo As Long = 0
            While Not objCon.eof
                ' Val turns the numeric columns into numbers; the text and flag columns are
                ' assigned as returned.
                mytblVchtype.VchTypeID(intCountListNo) = Val(objCon("vchtypeID"))
                mytblVchtype.VchType(intCountListNo) = objCon("VchType")
                mytblVchtype.ShortKey(intCountListNo) = objCon("ShortKey")
                mytblVchtype.EasyKey(intCountListNo) = objCon("EasyKey")
                mytblVchtype.ActiveStatus(intCountListNo) = objCon("ActiveStatus")
                mytblVchtype.ParentID(intCountListNo) = Val(objCon("ParentID"))
                mytblVchtype.BlnTouchScreen(intCountListNo) = Val(objCon("BlnTouchScreen"))
                intCountListNo = intCountListNo + 1
                objCon.MoveNext()
            End While
            Return intCountListCur
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' ByRef lets the caller's variable receive the new connection object; if con is Nothing,
    ''' reading State throws, so the message is shown and False is returned.
    ''' </summary>
    Public Function OpenConnection(ByRef con As SqlClient.SqlConnection, connectionstring As String) As Boolean
        Try

            If con.State = ConnectionState.Open Then con.Close()
            con = New SqlClient.SqlConnection(connectionstring)
            con.Open()

            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' For SMS, FromMail goes to frmSendSMS and the form then opens modally; for WHATSAPP, FromMail
    ''' is started through the shell as a program or link; any other MessageType does nothing.
    ''' </summary>
    Public Sub SendSMSWHATSAPP(MessageType As String, FromMail As String, password As String, ToMail As String, Subject As String, Body As String, Optional attachmentpath As String = "")
        Try
            If MessageType = "SMS" Then
                frmSendSMS.SendSMS(FromMail)
                frmSendSMS.ShowDialog()
            ElseIf MessageType = "WHATSAPP" Then
                System.Diagnostics.Process.Start(FromMail)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
#Region "Animation Form"
#End Region
    ''' <summary>
    ''' Uses the fixed-point "f" format with DCSApp.Gdecimal digits, e.g. Gdecimal 2 turns 3.456
    ''' into "3.46"; on failure the plain string form is returned.
    ''' </summary>
    Public Function FormatAmt(myValue As Double, Optional MyFormat As String = "#0.00") As String
        Try
            Return Format(Val(myValue), "f" & DCSApp.Gdecimal.ToString())
        Catch ex As Exception
            Return CStr(myValue)
        End Try
    End Function

    ''' <summary>
    ''' strgraphQry holds six "~"-separated parts: SQL, series name, X column, Y column, chart name
    ''' and title, and chart type name, e.g. "select ...~Sales~InvDate~Amount~Daily Sales~Line";
    ''' fewer parts throw and the message is shown.
    ''' </summary>
    Public Sub GraphGenerated(Gr As Object, strgraphQry As String)
        Try
            Dim arrstrGraph() As String
            arrstrGraph = Split(strgraphQry, "~")
            Dim objCon As New sqlControl
            objCon.Open(arrstrGraph(0))
            Gr.DataSource = objCon.sqlDT
            Gr.DataBind()
            Gr.BackColor = My.Settings.MyBGColor
            ' Only a lone existing series is removed; when more than one exists, they all stay
            ' alongside the new one.
            If Gr.series.count = 1 Then
                Gr.series.removeAt(0)
            End If
            Gr.series.add(arrstrGraph(1))
            Gr.Series(arrstrGraph(1)).XValueMember = arrstrGraph(2)
            ' The X type follows the X column name, case-insensitively: "InvDate" gives Date, and
            ' "DATETIME" also gives Date because the DATE test runs first.
            If InStr(1, UCase(arrstrGraph(2)), "DATE") > 0 Then
                Gr.Series(arrstrGraph(1)).XValueType = DataVisualization.Charting.ChartValueType.Date
            ElseIf InStr(1, UCase(arrstrGraph(2)), "TIME") > 0 Then
                Gr.Series(arrstrGraph(1)).XValueType = DataVisualization.Charting.ChartValueType.Time
            Else
                Gr.Series(arrstrGraph(1)).XValueType = DataVisualization.Charting.ChartValueType.String
            End If
            Gr.Series(arrstrGraph(1)).YValueMembers = arrstrGraph(3)
            Gr.Series(arrstrGraph(1)).YValueType = DataVisualization.Charting.ChartValueType.Int32
            Gr.ChartAreas("ChartArea1").BackColor = My.Settings.MyBGColor
            ' Enum.Parse ignores case, so "line" and "Line" both give the Line chart type.
            Gr.Series(arrstrGraph(1)).ChartType = CType(System.Enum.Parse(GetType(DataVisualization.Charting.SeriesChartType), arrstrGraph(5), True), DataVisualization.Charting.SeriesChartType)
            Gr.Legends("Legend1").BackColor = My.Settings.MyBGColor
            Gr.Name = arrstrGraph(4)
            ' Replacing the first title keeps one title across repeated calls.
            If Gr.Titles.Count > 0 Then
                Gr.Titles.removeAt(0)
            End If
            Gr.Titles.Add("Title1")
            Gr.Titles("Title1").text = arrstrGraph(4)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

    End Sub
    ''' <summary>
    ''' Binds the query result, then builds one column series per distinct non-empty Action in
    ''' tblUserLog; each series takes X from the query's first column and Y from the column named
    ''' after that action, so the query must return one column per action.
    ''' </summary>
    Public Sub GraphGeneratedMulti(Gr As Object, strgraphQry As String, StrTitle As String)
        Try
            Dim objCon As New sqlControl

            Dim objCon1 As New sqlControl

            objCon.Open(strgraphQry)

            Gr.DataSource = objCon.sqlDT
            Gr.DataBind()

            Dim i As Integer

            If Gr.series.count > 0 Then
                ' Removing from the end keeps the remaining indexes valid while the collection
                ' shrinks.
                For i = Gr.series.count - 1 To 0 Step -1
                    Gr.series.removeAt(i)
                Next
            End If
            objCon1.Open("select distinct (Action) as Type  from tblUserLog  where isnull(action, '' ) <> '' order by action ")
            While Not objCon1.eof
                ' Series.Add returns the new series, so its chart type is set in the same
                ' statement.
                Gr.Series.Add(objCon1("Type")).ChartType = DataVisualization.Charting.SeriesChartType.Column
                Gr.Series(objCon1("Type")).XValueMember = objCon.FieldName(0)
                Gr.Series(objCon1("Type")).XValueType = DataVisualization.Charting.ChartValueType.String
                Gr.Series(objCon1("Type")).YValueMembers = objCon1("Type")
                Gr.Series(objCon1("Type")).YValueType = DataVisualization.Charting.ChartValueType.Int32
                objCon1.MoveNext()
            End While

            Gr.ChartAreas("ChartArea1").BackColor = My.Settings.MyBGColor
            Gr.Legends("Legend1").BackColor = My.Settings.MyBGColor

            If Gr.Titles.Count > 0 Then
                Gr.Titles.removeAt(0)
            End If
            Gr.Titles.Add("Title1")
            Gr.Titles("Title1").text = StrTitle

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

    End Sub

End Module
