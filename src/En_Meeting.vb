''' <summary>
''' Values of clsOpening.Meets (0 neither, 1 ceiling only, 2 floor only, 3 both). An opening with a
''' threshold meets the floor.
''' </summary>
Public Enum En_Meeting
    Threshold = 2
End Enum
