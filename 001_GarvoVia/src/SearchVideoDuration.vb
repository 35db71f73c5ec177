''' <summary>
''' Search Video Duration Type
''' </summary>
Public Enum SearchVideoDuration
    Any = 0
    ''' <summary>
    ''' Brackets let the Visual Basic keywords Short and Long be member names.
    ''' </summary>
    [Short] = 1
    Medium = 2
    [Long] = 3
End Enum
