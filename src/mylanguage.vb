''' <summary>
''' Shows a form in the current language (DCSApp.Strlanguage): the captions, inline texts, tool
''' tips and on/off texts of its controls come from the form's table in the language file
''' (AccessControl). English is the forms' own language and needs no file.
''' </summary>
Public Class mylanguage

    Private Shared Function IsEnglish() As Boolean
        Return DCSApp.Strlanguage = "" OrElse DCSApp.Strlanguage.Equals("English", StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>Puts the language's texts on frm; nothing changes for English or when the language has no file.</summary>
    Public Sub SetLanguageinForm(ByVal frm As Form)
        If IsEnglish() OrElse Not IO.File.Exists(AccessControl.FilePath) Then Exit Sub
        Dim ac As New AccessControl
        ac.Open("Select ControlName,LCaption,LinlineText,LTooltiptext,LEnabledText,LdisabledText From " & frm.Name)
        For Each r As DataRow In ac.sqlDT.Rows
            Dim c As Control = If(r("ControlName") & "" = frm.Name, frm, frm.Controls.Find(r("ControlName") & "", True).FirstOrDefault)
            If c Is Nothing Then Continue For
            SetText(c, "Text", r("LCaption"))
            SetText(c, "InlineText", r("LinlineText"))
            SetText(c, "OnText", r("LEnabledText"))
            SetText(c, "OffText", r("LdisabledText"))
            If r("LTooltiptext") & "" <> "" Then
                For Each t In ToolTips(frm)
                    t.SetToolTip(c, r("LTooltiptext") & "")
                Next
            End If
        Next
    End Sub

    ''' <summary>Adds to the language file a table for frm (if it has none) and a row with the English texts of each of its named controls not yet listed.</summary>
    Public Sub CreateLanguageFile(ByVal frm As Form)
        If IsEnglish() Then Exit Sub
        Dim ac As New AccessControl
        Try
            ac.Open("Select ControlName From " & frm.Name)
        Catch ex As Exception
            ac.Execute("Create Table " & frm.Name & " (ID COUNTER PRIMARY KEY, ControlName TEXT(255), ControlCaption TEXT(255), ControlToolTip TEXT(255), ControlEnabledText TEXT(255), " &
                       "ControlDisabledText TEXT(255), ControlInlineText TEXT(255), Maxlength LONG, LCaption TEXT(255), LinlineText TEXT(255), LTooltiptext TEXT(255), LEnabledText TEXT(255), LdisabledText TEXT(255))")
        End Try
        Dim listed As New HashSet(Of String)(ac.sqlDT.Rows.Cast(Of DataRow).Select(Function(r) r("ControlName") & ""), StringComparer.OrdinalIgnoreCase)
        For Each c As Control In {frm}.Concat(AllControls(frm))
            If c.Name = "" OrElse listed.Contains(c.Name) Then Continue For
            Dim tip As String = ToolTips(frm).Select(Function(t) t.GetToolTip(c)).FirstOrDefault(Function(s) s <> "")
            ac.Execute("Insert Into " & frm.Name & " (ControlName,ControlCaption,ControlToolTip,ControlEnabledText,ControlDisabledText,ControlInlineText,Maxlength) Values (?,?,?,?,?,?,?)",
                       c.Name, GetText(c, "Text"), If(tip, ""), GetText(c, "OnText"), GetText(c, "OffText"), GetText(c, "InlineText"), If(TypeOf c Is TextBoxBase, CType(c, TextBoxBase).MaxLength, 0))
            listed.Add(c.Name)
        Next
    End Sub

    Private Shared Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    Private Shared Function ToolTips(ByVal frm As Form) As IEnumerable(Of ToolTip)
        Return frm.GetType.GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).
            Where(Function(f) GetType(ToolTip).IsAssignableFrom(f.FieldType)).Select(Function(f) CType(f.GetValue(frm), ToolTip)).Where(Function(t) t IsNot Nothing).ToList
    End Function

    Private Shared Function TextProperty(ByVal c As Control, ByVal Name As String) As PropertyInfo
        Return c.GetType.GetProperties.FirstOrDefault(Function(p) p.Name = Name AndAlso p.PropertyType Is GetType(String) AndAlso p.GetIndexParameters.Length = 0)
    End Function

    Private Shared Function GetText(ByVal c As Control, ByVal Name As String) As String
        Dim p As PropertyInfo = TextProperty(c, Name)
        Return If(p Is Nothing, "", If(p.GetValue(c, Nothing), "").ToString)
    End Function

    Private Shared Sub SetText(ByVal c As Control, ByVal Name As String, ByVal Value As Object)
        Dim p As PropertyInfo = TextProperty(c, Name)
        If p IsNot Nothing AndAlso p.CanWrite AndAlso Value & "" <> "" Then p.SetValue(c, Value & "", Nothing)
    End Sub
End Class
