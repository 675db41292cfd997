''' <summary>
''' Sizes of the imported model and the heat-rate factor. The array sizes are upper bounds: a
''' report with more trays, towers, streams or cuts than these does not fit.
''' </summary>
Public Module SimConstants
    Public Const intMAX_TRAYS_IN_TWR As Short = 200
    Public Const NumberOfTraysInSimFiles As Short = 200
    Public Const NumberOfCutsInSimFiles As Short = 20
    Public Const intMAX_TOWERS As Short = 20
    Public Const intMAX_STRIPPERS As Short = 10
    Public Const intMAX_STREAMS As Short = 500
    ''' <summary>
    ''' Rate times specific enthalpy, both already in the program's units, gives the heat rate.
    ''' </summary>
    Public Const HEAT_RATE_FACTOR As Double = 1
End Module
