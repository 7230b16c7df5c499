''' <summary>
''' Keeps the layout of a form's controls in an XML file: name, parent, place, size, visibility,
''' text, font, colour, alignment and the barcode flag of each named control. The report designer
''' stores that file as the DesignData of its layout and lays the page out again from it.
''' </summary>
Public Class ControlManager
    Implements IDisposable

    ''' <summary>Writes every named control of frm to FileName; the controls in Ignore are left out (not their children).</summary>
    Public Sub SaveProperties(ByVal frm As Form, ByVal Ignore As List(Of Control), ByVal FileName As String)
        Dim root As New XElement("Controls")
        AddControls(root, frm, Ignore)
        root.Save(FileName)
    End Sub

    Private Sub AddControls(ByVal root As XElement, ByVal parent As Control, ByVal ignore As List(Of Control))
        If Not ignore.Contains(parent) AndAlso parent.Name <> "" Then
            Dim e As New XElement("Control", New XAttribute("Name", parent.Name), New XAttribute("Parent", If(parent.Parent?.Name, "")),
                New XAttribute("Left", parent.Left), New XAttribute("Top", parent.Top), New XAttribute("Width", parent.Width), New XAttribute("Height", parent.Height),
                New XAttribute("Visible", parent.Visible), New XAttribute("Text", parent.Text),
                New XAttribute("Font", TypeDescriptor.GetConverter(GetType(Font)).ConvertToInvariantString(parent.Font)),
                New XAttribute("ForeColor", ColorTranslator.ToHtml(parent.ForeColor)), New XAttribute("BackColor", ColorTranslator.ToHtml(parent.BackColor)))
            If TypeOf parent Is TextBox Then e.Add(New XAttribute("TextAlign", CType(parent, TextBox).TextAlign.ToString))
            If TypeOf parent Is ReportTextBoxDCS Then e.Add(New XAttribute("IsBarcode", CType(parent, ReportTextBoxDCS).IsBarcode))
            root.Add(e)
        End If
        For Each c As Control In parent.Controls
            AddControls(root, c, ignore)
        Next
    End Sub

    ''' <summary>Gives the controls of frm the properties stored in FileName; controls not found, and a missing file, are passed over.</summary>
    Public Sub RestoreProperties(ByVal frm As Form, ByVal FileName As String)
        If Not IO.File.Exists(FileName) Then Exit Sub
        For Each e As XElement In XElement.Load(FileName).Elements("Control")
            Dim c As Control = If(e.@Name = frm.Name, frm, frm.Controls.Find(e.@Name, True).FirstOrDefault(Function(x) x.Name = e.@Name))
            If c Is Nothing Then Continue For
            Try
                c.SetBounds(CInt(e.@Left), CInt(e.@Top), CInt(e.@Width), CInt(e.@Height))
                c.Text = e.@Text
                c.Font = CType(TypeDescriptor.GetConverter(GetType(Font)).ConvertFromInvariantString(e.@Font), Font)
                c.ForeColor = ColorTranslator.FromHtml(e.@ForeColor)
                c.BackColor = ColorTranslator.FromHtml(e.@BackColor)
                If e.@TextAlign IsNot Nothing AndAlso TypeOf c Is TextBox Then CType(c, TextBox).TextAlign = [Enum].Parse(GetType(HorizontalAlignment), e.@TextAlign)
                If e.@IsBarcode IsNot Nothing AndAlso TypeOf c Is ReportTextBoxDCS Then CType(c, ReportTextBoxDCS).IsBarcode = CBool(e.@IsBarcode)
                c.Visible = CBool(e.@Visible)
            Catch ex As Exception
                ' A value the control does not take leaves its other properties as they are.
            End Try
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class
