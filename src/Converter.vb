''' <summary>
''' Lists the unit conversions a value can take; None is zero, the default.
''' </summary>
Public Enum Converter
    None
    MMToInches
End Enum
