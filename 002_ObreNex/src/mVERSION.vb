''' <summary>
''' Holds a base version number and its date as module-wide public fields.
''' </summary>
Public Module mVERSION
    Public CONST_VERSION_BASE As Integer = 73
    Public CONST_FECHA_VERSION_BASE As Date = #8/19/2014#
End Module
