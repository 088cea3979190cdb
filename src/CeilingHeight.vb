''' <summary>
''' Values of clsRoom.CeilingType, as the report names them.
''' </summary>
Public Enum CeilingHeight
    AllHeightsSame = 0
    Peaked = 1
    Sloped = 2
End Enum
