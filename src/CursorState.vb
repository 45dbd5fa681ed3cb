''' <summary>
''' Holds a single cursor-state member with the fixed numeric value 11.
''' </summary>
Public Enum CursorState
    CursorStateHourGlass = 11
End Enum
