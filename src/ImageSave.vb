''' <summary>
''' Pictures kept in the database (tblImageData): an item's or employee's photo, a report
''' layout's images. A row is found by TemplateID (the item, employee or report ID), ImageName
''' (the item or employee code, or the image key of a report layout) and SourceWindow ("Item",
''' "Employee", "ReportDesigner"); ImageData holds the picture as PNG.
''' </summary>
Public Module ImageSave

    Private Function ImageBytes(ByVal pic As PictureBox) As Byte()
        Using ms As New MemoryStream
            pic.Image.Save(ms, ImageFormat.Png)
            Return ms.ToArray
        End Using
    End Function

    Private Function ImageCommand(ByVal TemplateID As Long, ByVal ImageName As String, ByVal SourceWindow As String, ByVal pic As PictureBox, ByVal Sql As String) As Integer
        If pic.Image Is Nothing Then Return 0
        Using cn As New sqlControl
            cn.AddParam("@TemplateID", TemplateID)
            cn.AddParam("@ImageName", ImageName)
            cn.AddParam("@SourceWindow", SourceWindow)
            cn.AddParam("@ImageData", ImageBytes(pic))
            cn.Execute(Sql)
            Return cn.RecordCount
        End Using
    End Function

    ''' <summary>Stores the picture of pic as a new row; returns the rows written.</summary>
    Public Function SaveImageBinary(ByVal TemplateID As Long, ByVal ImageName As String, ByVal SourceWindow As String, ByVal pic As PictureBox) As Integer
        Return ImageCommand(TemplateID, ImageName, SourceWindow, pic, "Insert Into tblImageData (TemplateID, ImageName, SourceWindow, ImageData) Values (@TemplateID, @ImageName, @SourceWindow, @ImageData)")
    End Function

    ''' <summary>Replaces the stored picture; returns the rows changed, 0 when none was stored yet.</summary>
    Public Function UpdateImageBinary(ByVal TemplateID As Long, ByVal ImageName As String, ByVal SourceWindow As String, ByVal pic As PictureBox) As Integer
        Return ImageCommand(TemplateID, ImageName, SourceWindow, pic, "Update tblImageData Set ImageData=@ImageData Where TemplateID=@TemplateID And ImageName=@ImageName And SourceWindow=@SourceWindow")
    End Function

    ''' <summary>
    ''' Shows the stored picture in pic and marks it "YESIMAGE" in pic.Tag; returns False, leaving
    ''' pic as it is, when nothing is stored.
    ''' </summary>
    Public Function RetriveBinaryImage(ByVal TemplateID As Long, ByVal ImageName As String, ByVal SourceWindow As String, ByVal pic As PictureBox) As Boolean
        Using cn As New sqlControl
            cn.AddParam("@TemplateID", TemplateID)
            cn.AddParam("@ImageName", ImageName)
            cn.AddParam("@SourceWindow", SourceWindow)
            cn.Open("Select ImageData From tblImageData Where TemplateID=@TemplateID And ImageName=@ImageName And SourceWindow=@SourceWindow")
            If cn.eof OrElse IsDBNull(cn("ImageData")) Then Return False
            Using ms As New MemoryStream(CType(cn("ImageData"), Byte()))
                pic.Image = New Bitmap(Image.FromStream(ms))
            End Using
            pic.Tag = "YESIMAGE"
            Return True
        End Using
    End Function

End Module
