Module StdGraphicModule
    Public CurX As Double
    Public CurY As Double
    Public CurZ As Double
    ''' <summary>
    ''' Upper bound 2 gives three elements, indices 0 to 2, here and below.
    ''' </summary>
    Public CurArea(2) As Double                         ' Current Drawing ARea
    Public CurOffset(2) As Double                       ' Current Drawing origin
    Public CurAreaMove(2) As Double                     ' Current Moving Area
End Module
