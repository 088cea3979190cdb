''' <summary>
''' The clsOpening.Meets value a standard opening gets: doors meet the floor only, windows
''' neither floor nor ceiling.
''' </summary>
Public Enum eOp
    Window = 0
    Door = 2
End Enum
