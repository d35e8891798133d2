Namespace Conversion

    ''' <summary>
    ''' A NetCAD raster registration file: its suggested path, its raster and its control points.
    ''' </summary>
    Public Class DRE
        Public Property Path As String
        Public Property DREImage As Image
        ' Holds RectificationPoint items.
        Public Property RectificationPoints As Collection
    End Class

End Namespace
