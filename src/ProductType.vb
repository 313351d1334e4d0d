''' <summary>
''' Hardware is the first member and so the value 0 and the default of an unset ProductType.
''' </summary>
Public Enum ProductType
    Hardware
    Door
    Frame
    Part
    Elevation
    'Door Parts
    DPART
    'Frame Parts
    FPART
End Enum
