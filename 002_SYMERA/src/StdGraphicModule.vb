''' <summary>
''' Holds public, program-wide current coordinates and offset arrays as shared state.
''' </summary>
Module StdGraphicModule
    Public CurX As Double, CurY As Double, CurZ As Double
    ''' <summary>
    ''' Each array holds three elements, indexed 0 to 2.
    ''' </summary>
    Public CurArea(2) As Double, CurOffset(2) As Double, CurAreaMove(2) As Double
End Module
