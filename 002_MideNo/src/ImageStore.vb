' Loads and saves Image objects using one process-wide pair of load and save option objects, which
' are applied to each image through CopyFrom just before the Load or Save call. Changing
' LoadOptions or SaveOptions therefore affects every later call from any caller.
Imports Leadtools

Public Class ImageStore

    Private Shared _LoadOptions As New ImageLoadOptions()
    Private Shared _SaveOptions As New ImageSaveOptions()

    Public Shared ReadOnly Property LoadOptions() As ImageLoadOptions
        Get
            Return _LoadOptions
        End Get
    End Property

    Public Shared ReadOnly Property SaveOptions() As ImageSaveOptions
        Get
            Return _SaveOptions
        End Get
    End Property

    Public Shared Function Load(ByVal path As String) As Image
        Dim image As New Image(path)

        ' Must come before image.Load so that the shared settings are in effect for this load.
        Image.LoadOptions.CopyFrom(_LoadOptions)
        image.Load()

        Return image
    End Function

    Public Shared Sub Save(ByVal image As Image, ByVal path As String)
        Image.SaveOptions.CopyFrom(_SaveOptions)
        image.Save(path)
    End Sub

    Public Shared Sub Save(ByVal image As Image, ByVal path As String, ByVal imageFormat As ImageFormat)
        ' If the ImageFormat has no row in the table, this returns RasterImageFormat.Unknown instead
        ' of throwing.
        Dim imageFormatInner As Leadtools.RasterImageFormat = ImageFiles.GetRasterImageFormat(imageFormat)
        Image.SaveOptions.CopyFrom(_SaveOptions)
        image.Save(path, imageFormatInner)
    End Sub

End Class
