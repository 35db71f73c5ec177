''' <summary>
''' Search Video Quality Type
''' </summary>
Public Enum SearchVideoQualityType
    ''' <summary>
    ''' Null is zero, the value of an unset field of this type.
    ''' </summary>
    Null = 0
    AnyQuality = 1
    HighQuality = 2
End Enum
