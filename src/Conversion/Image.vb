Namespace Conversion

    ''' <summary>
    ''' The raster named by a registration file, with its size in pixels once it is loaded.
    ''' </summary>
    Public Class Image
        Public Property Path As String
        Public Property Height As Integer
        Public Property Width As Integer
    End Class

End Namespace
