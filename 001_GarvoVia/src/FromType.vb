''' <summary>
''' Where is the url get from?
''' </summary>
Public Enum FromType
    ''' <summary>
    ''' Only Download makes the page helpers read a title and thumbnail.
    ''' </summary>
    Search = 0
    Download = 1
    Record = 2
End Enum
