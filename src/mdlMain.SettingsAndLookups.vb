' Reads and writes application settings, formats text and SQL fragments, and exports or loads data
' for the rest of the program. Settings come from two places: AppSettings.ini beside the
' executable, read by GetSettings, and the tblAppSettings table, read and written by
' AppSettingsManage. Several functions build SQL text by joining caller strings and run it through
' sqlControl or a stored procedure. Many of them show errors in a message box and return an empty
' or default value, so callers get "", 0 or Nothing rather than an exception.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Security.Cryptography
Imports System.Net.WebRequestMethods
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Drawing.Imaging
Imports Google.Apis.Drive.v3
Imports System.IO.Path
Imports System.Web.Script.Serialization
Imports System.Reflection
Imports Google.Apis.Drive.v3.Data
Imports Google.Apis.Download
Imports System.Data.OleDb

Partial Module mdlMain
    ''' <summary>
    ''' Returns the value for a key from lines shaped "Key^^^Value", matched without regard to case;
    ''' for example the line "Port^^^COM1" gives "COM1" for "port". A line without "^^^" has the
    ''' value "", and anything after a second "^^^" is ignored.
    ''' </summary>
    Public Function GetSettings(ByVal SettingsName As String) As String
        Dim LNGLOOP As Int64
        ' Each non-blank line before the match takes one row, so the array holds up to 1001 such
        ' lines.
        Dim strParams(1000, 3) As String
        Dim strsize() As String
        Dim ArrString() As String
        strParams(0, 0) = "0"
        Dim varFilePath As String
        Dim StrU As String
        LNGLOOP = 0
        varFilePath = Application.StartupPath + "\Resources\AppSettings.ini"
        If System.IO.File.Exists(varFilePath) Then
            Using oRead As New System.IO.StreamReader(varFilePath)
                Do While oRead.Peek() >= 0
                    StrU = oRead.ReadLine().ToString
                    If Trim(StrU.ToString) <> "" Then
                        strsize = Split(StrU, "^^^")
                        If strsize.GetUpperBound(0) >= 0 Then
                            strParams(LNGLOOP, 0) = strsize(0)
                            If strsize.GetUpperBound(0) > 0 Then
                                strParams(LNGLOOP, 1) = strsize(1)
                            Else
                                strParams(LNGLOOP, 1) = ""
                            End If
                        Else
                            strParams(LNGLOOP, 0) = ""
                        End If
                        If SettingsName.ToString.ToUpper = strParams(LNGLOOP, 0).ToString.ToUpper Then
                            GetSettings = strParams(LNGLOOP, 1)
                            ' LNGLOOP is not advanced on a match, so the check after the loop
                            ' reads this same row again and returns the same value.
                            Exit Do
                        End If
                        LNGLOOP = LNGLOOP + 1
                    End If
                Loop
                oRead.Close()
                oRead.Dispose()
            End Using
        End If
        ' With no match, LNGLOOP points one past the last filled row, whose value is still
        ' Nothing, so the result is "". A missing file gives "" the same way.
        If strParams(LNGLOOP, 1) Is Nothing Then
            GetSettings = ""
        Else
            GetSettings = strParams(LNGLOOP, 1)
        End If
        Exit Function
    End Function
    Public Sub SetDateTime(StrDate As Date, Strtime As String)

        Dim ObjFile As New ClsFileOperation
        ' The batch file is written only once and later reused, so it always takes the date as its
        ' first argument and the time as its second.
        If My.Computer.FileSystem.FileExists("c:\Date.bat") = False Then ObjFile.FileOperation("c:\Date.bat", False, "Date %1" & vbCrLf & "Time %2", False)
        ' The date is passed as two-digit day, month and year, for example dd/MM/yy, followed by
        ' the time.
        Shell("c:\date.bat " & Format(StrDate, "dd/MM/yy") & " " & Format(Strtime, "HH:nn:ss"), vbHide)

    End Sub


    ''' <summary>
    ''' Returns the quantity for one stock item in one cost centre from the first matching row, or 0
    ''' when there is no row or the query fails.
    ''' </summary>
    Public Function getQtyCCIDwise(ByVal ItemStockID As Long, ByVal CCID As Long) As Double
        Try
            Dim sqlCtrl As New sqlControl
            sqlCtrl.Open("Select  QtyUnitWise as QOH from tblItemStockCostCentre where      ItemStockID='" & ItemStockID & "' and CCID =" & CCID)
            If Not sqlCtrl.eof Then
                getQtyCCIDwise = Val(sqlCtrl("QOH"))
            Else
                getQtyCCIDwise = Val(0)
            End If
        Catch ex As Exception
            getQtyCCIDwise = Val(0)
        End Try


    End Function

    ''' <summary>
    ''' Returns the first row's value of any field or expression, aliased as Field1. The caller
    ''' supplies the whole WHERE or ORDER BY text in Condition. A failed query shows the error and
    ''' returns no value.
    ''' </summary>
    Public Function GetTableValue(ByVal tableName As String, ByVal FieldToSearch As String, Optional ByVal Condition As String = "")
        On Error GoTo L0
        Dim sqlCtrl As New sqlControl
        Dim FieldVal As String = ""
        sqlCtrl.Open("Select " & FieldToSearch & " as Field1 from " & tableName & " " & Condition)
        If Not sqlCtrl.eof Then
            FieldVal = sqlCtrl.fields("field1").ToString()
        End If
        If FieldVal = "" Then
            Return ""
        Else
            Return FieldVal
        End If
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Exit Function
    End Function
    ''' <summary>
    ''' Returns the first column of the last row produced by the GetMaxID stored procedure. With no
    ''' rows or an error, the result stays at the Int64 default of 0.
    ''' </summary>
    Public Function GetMaxID(ByVal tableName As String, ByVal Field As String, Optional ByVal Condition As String = "") As Int64

        Try
            Dim connectionString As String = My.Settings.ConnectionString
            Using connection As New SqlConnection(connectionString)
                connection.Open()
                Dim command As New SqlCommand("GetMaxID",
                    connection)
                command.CommandType = CommandType.StoredProcedure
                command.Parameters.AddWithValue("@TableName", tableName)
                command.Parameters.AddWithValue("@Field", Field)
                command.Parameters.AddWithValue("@condition", Condition)
                Dim reader As SqlDataReader =
                    command.ExecuteReader()
                While reader.Read()
                    GetMaxID = reader(0)
                End While
                reader.Close()
                connection.Close()
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try


    End Function

    ''' <summary>
    ''' Pads or cuts text to intLen characters. Align 0 puts spaces after the text, 1 before it, and
    ''' 2 on both sides; for example "AB" in width 6 with align 2 gives "  AB  ".
    ''' </summary>
    Public Function Aligntext(ByVal textVal As String, ByVal intLen As Integer, ByVal align As Integer, Optional ByVal BlnDoubleWidth As Boolean = False) As String
        On Error GoTo L0

        Dim i As Long
        Dim j As Long
        Dim strNew As String
        Dim strLoop() As String
        If InStr(1, textVal, vbCrLf) > 0 Then
            strLoop = Split(textVal, vbCrLf)
        Else
            ' This gives the two-element array {"1", ""}, so the test below sees an empty second
            ' element and takes the single-line branch.
            strLoop = Split("1:", ":")
        End If
        i = Len(textVal)
        strNew = ""

        If BlnDoubleWidth Then
            ' Double width halves the available columns, so a width of 40 allows 20 characters.
            intLen = intLen / 2
            i = i
            If i > intLen Then
                i = intLen
            End If
        End If
        ' i is the original length. Capping it at intLen keeps the padding from going negative
        ' once the text is cut by Left, so "ABCDEFGH" in width 5 becomes "ABCDE" with no spaces.
        If intLen - i < 0 Then
            i = intLen
        End If

        If Trim(strLoop(1)) = "" Then
            textVal = Left(textVal, intLen)
            If align = 0 Then
                strNew = textVal & Space(intLen - i)
            ElseIf align = 1 Then
                strNew = Space(intLen - i) & textVal
            ElseIf align = 2 Then
                strNew = Space((intLen - i) / 2) & textVal & Space((intLen - i) / 2)
                strNew = Left(strNew, intLen)
            End If
            If BlnDoubleWidth Then
                strNew = Chr(27) & Chr(14) & strNew
            End If
        Else
            ' Each line is cleaned of CR and LF, cut to intLen and aligned on its own.
            ' Left-aligned lines get no trailing spaces here, unlike the single-line branch.
            For j = 0 To UBound(strLoop)
                textVal = Replace(strLoop(j), vbLf, "")
                textVal = Replace(textVal, vbCr, "")
                textVal = Left(textVal, intLen)
                i = Len(textVal)
                If align = 0 Then
                    strNew = strNew & textVal
                ElseIf align = 1 Then
                    strNew = strNew & Space(intLen - i) & textVal
                ElseIf align = 2 Then
                    strNew = strNew & Space((intLen - i) / 2) & textVal & Space((intLen - i) / 2)
                Else

                End If
                If j <> UBound(strLoop) Then
                    strNew = strNew & vbCrLf
                End If
                If BlnDoubleWidth Then
                    strNew = Chr(27) & Chr(14) & strNew
                End If
            Next
        End If
        Aligntext = strNew
        Exit Function
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Exit Function
Resume
    End Function


    ''' <summary>
    ''' Returns a SQL expression that turns a zero field into NULL and casts anything else to a
    ''' decimal with DCSApp.Gdecimal places; with 2 places it reads "convert(decimal(20,2), Field)".
    ''' </summary>
    Public Function FormatSQL(ByVal StrField As String)
        On Error GoTo L0
        Dim intPoint As Integer = DCSApp.Gdecimal
        Return " case " & StrField & " when 0.0 then null else  convert(decimal(20," & intPoint & "), " & StrField & ") end"
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Exit Function
    End Function

    ''' <summary>
    ''' With IblnSave, writes Value under Key and returns "". Without it, returns the stored value,
    ''' or Value as a default when no row exists or the stored value is empty. Single quotes are
    ''' doubled before the text goes into the SQL.
    ''' </summary>
    Public Function AppSettingsManage(Key As String, IblnSave As Boolean, Optional Value As String = "") As String
        On Error GoTo L0
        Dim sqlCtrl As New sqlControl
        Dim StrVal As String = ""
        If IblnSave = True Then
            sqlCtrl.Execute("update tblAppSettings set valueName = '" & Replace(Value, "'", "''") & "' where KeyName='" & Replace(Key, "'", "''") & "'")
            ' When the update reports no rows, the key does not exist yet, so it is inserted.
            If sqlCtrl.RecordCount = 0 Then
                sqlCtrl.Execute("insert into tblAppSettings (KeyName,valueName) values ('" & Replace(Key, "'", "''") & "','" & Replace(Value, "'", "''") & "')")
            End If
            Return ""
        Else
            sqlCtrl.Open("Select valueName from tblAppSettings where  KeyName='" & Replace(Key, "'", "''") & "'")
            If Not sqlCtrl.eof Then
                StrVal = sqlCtrl.fields("ValueName").ToString()
            End If
            If StrVal = "" Then
                StrVal = Value
            End If
            Return StrVal
        End If

L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Exit Function
    End Function

    ''' <summary>
    ''' Saves the server name, report server address and cloud code joined by "///" under the
    ''' company code. This happens only in the server role with a cloud code set, and errors are
    ''' ignored.
    ''' </summary>
    Public Sub savecloudsettingsvalues()
        Try
            If DCSApp.MyWorkingRole = WorkingRoles.SERVER_WITH_LIMITEDCLIENTS Then

                ' Update the setting
                If Not DCSApp.CLOUDCOMPANYCODE = "" Then
                    SaveCloudSettings(DCSApp.CompanyCode, DCSApp.SqlServerName & "///" & My.Settings.ReportServerIP & "///" & DCSApp.CLOUDCOMPANYCODE)
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Writes the visible columns of the grid to a CSV file in the temp folder and then opens it in
    ''' Excel. Nothing is written or opened when the grid has no rows.
    ''' </summary>
    Public Sub exportGridToCSV(ByVal dgv As DataGridView, ByVal heading1 As String, ByVal heading2 As String, ByVal heading3 As String)
        Dim destinationFolder = frmBackupManager.LocalPath("c:\DCSData\Temp")
        If Not System.IO.Directory.Exists(destinationFolder) Then
            System.IO.Directory.CreateDirectory(destinationFolder)
        End If
        ' The name is built from the current date with separators removed. If that file exists,
        ' the time of day is added before the date so a second export on the same day gets a new
        ' name.
        Dim fileName = destinationFolder + "\" + "Exportedcsv" + Date.Today.ToString.Replace(":", "").Replace("-", "").Replace(" ", "").Replace("/", "") + ".csv"
        If System.IO.File.Exists(fileName) Then
            fileName = destinationFolder + "\" + "Exportedcsv" + Now.TimeOfDay.ToString.Replace(":", "").Replace("-", "").Replace(" ", "") + Date.Today.ToString.Replace(":", "").Replace("-", "").Replace(" ", "").Replace("/", "") + ".csv"
        End If
        Try
            If dgv.Rows.Count > 0 Then
                Dim dr As DataGridViewRow = New DataGridViewRow
                Using w As New IO.StreamWriter(fileName)
                If Not heading1 = "" Then
                    w.Write(heading1 & "," & vbCrLf)
                End If
                If Not heading2 = "" Then
                    w.Write(heading2 & "," & vbCrLf)
                End If
                If Not heading3 = "" Then
                    w.Write(heading3 & "," & vbCrLf)
                End If
                For cn = 0 To dgv.Columns.Count - 1
                    If dgv.Columns(cn).Visible Then
                        w.Write(dgv.Columns(cn).HeaderText)
                        w.Write(",")
                    End If
                Next
                w.WriteLine()

                ' A line break is written before every row except the first, so the file does not
                ' end with a newline.
                For r = 0 To dgv.Rows.Count - 1
                    If r > 0 Then
                        w.WriteLine()
                    End If
                    dr = dgv.Rows(r)
                    For c = 0 To dgv.Columns.Count - 1
                        If dgv.Columns(c).Visible Then
                            Dim val As String = ""
                            If Not IsDBNull(dgv.Rows(r).Cells(c).Value) Then
                                If dgv.Rows(r).Cells(c).Value IsNot Nothing Then
                                    val = dgv.Rows(r).Cells(c).Value.ToString
                                    ' Commas and newlines inside a value become spaces so the
                                    ' value stays in one field. Empty and null cells still write
                                    ' their trailing comma, which keeps the columns aligned.
                                    val = val.Replace(",", " ")
                                    val = val.Replace(Environment.NewLine, " ")
                                    w.Write(val)
                                End If
                            End If
                            w.Write(",")
                        End If
                    Next
                Next

                End Using
                With New System.Diagnostics.Process
                    .StartInfo.FileName = "Excel"
                    .StartInfo.Arguments = fileName
                    .Start()
                End With
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Loads up to six currencies into Mycurrency at indexes 1 to 6. Index 0 is never filled.
    ''' </summary>
    Public Sub FillCurrencyStructure()
        Try
            ' Preserve keeps earlier entries, so when fewer than six rows come back, the higher
            ' slots keep their previous values.
            ReDim Preserve Mycurrency.CurrencyID(6)
            ReDim Preserve Mycurrency.CurrencyName(6)
            ReDim Preserve Mycurrency.ExchangeRate(6)
            Dim sqlCtrl As New sqlControl
            Dim i As Integer
            sqlCtrl.Open("SELECT TOP 6 [ID]       ,[CurrencyName]      ,[Exchangerate]      ,[CurrencyValue]  FROM [tblCurrencyConversion] Order by ID")
            i = 1
            While Not sqlCtrl.eof
                Mycurrency.CurrencyID(i) = sqlCtrl("ID")
                Mycurrency.CurrencyName(i) = sqlCtrl("CurrencyName")
                Mycurrency.ExchangeRate(i) = sqlCtrl("Exchangerate")
                i += 1
                sqlCtrl.MoveNext()
            End While
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub
End Module
