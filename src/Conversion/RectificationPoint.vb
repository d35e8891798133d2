Namespace Conversion

    ''' <summary>
    ''' A control point: its name, its map coordinates and its pixel coordinates on the raster.
    ''' </summary>
    Public Class RectificationPoint
        Public Property PointName As String
        Public Property WorldX As Double
        Public Property WorldY As Double
        Public Property ImageX As Double
        Public Property ImageY As Double
    End Class

End Namespace
