''' <summary>
''' Enumerates three placements of text relative to a path: over, centered, under.
''' </summary>
Public Enum TextPosition
    OverPath
    CenterPath
    UnderPath
End Enum
