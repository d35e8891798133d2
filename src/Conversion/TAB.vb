Namespace Conversion

    ''' <summary>
    ''' A MapInfo raster registration file: its path, its raster and its control points.
    ''' </summary>
    Public Class TAB
        Public Property Path As String
        Public Property TabImage As Image
        ' Holds RectificationPoint items.
        Public Property RectificationPoints As Collection
    End Class

End Namespace
