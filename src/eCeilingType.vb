''' <summary>
''' Values of clsRoom.CeilingType.
''' </summary>
Public Enum eCeilingType
    Flat = 0
    Peaked = 1 'vaulted
    Sloped = 2 'sloped knees
End Enum
