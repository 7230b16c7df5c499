''' <summary>A section (page header, body, page footer) of the report designer's page.</summary>
Public Class ReportPanelDCS
    Inherits Panel
End Class

''' <summary>A text box of the page header or footer of the report designer: a caption, a tag such as &lt;InvNo&gt; or an expression.</summary>
Public Class ReportTextBoxDCS
    Inherits TextBox

    ''' <summary>Printed in a Code 128 barcode font.</summary>
    Public Property IsBarcode As Boolean
End Class

''' <summary>A column of the item rows in the body of the report designer: named "txtFields" and the query's column.</summary>
Public Class ReportItemTextBoxDCS
    Inherits TextBox
End Class

''' <summary>A control of the report designer's page as clsReportDesigner turns it into the report.</summary>
Public Class clsReportControls
    Public Enum ControlDef
        TextBox
    End Enum

    Public Enum Sections
        PageHeader
        Body
        PageFooter
    End Enum

    Public ReadOnly Kind As ControlDef
    Public ReadOnly Section As Sections
    Public ReadOnly Control As Control
    ''' <summary>Top and left of the control's section on the page and the section's height, in pixels.</summary>
    Public ReadOnly SectionTop, SectionLeft, SectionHeight As Long

    Public Sub New(ByVal Kind As ControlDef, ByVal Section As Sections, ByVal Control As Control, ByVal SectionTop As Long, ByVal SectionLeft As Long, ByVal SectionHeight As Long)
        Me.Kind = Kind : Me.Section = Section : Me.Control = Control
        Me.SectionTop = SectionTop : Me.SectionLeft = SectionLeft : Me.SectionHeight = SectionHeight
    End Sub
End Class
