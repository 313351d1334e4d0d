''' <summary>
''' Lists the kinds of special processing a value can receive, numbered implicitly from zero in
''' declaration order; None is zero, the default.
''' </summary>
Public Enum SpecialProcessing
    None
    OpeningType
    Width
    Height
    OverallWidth        'Final Frame Size
    OverallHeight
    NetWidth            'Final Netsize
    NetHeight
    NominalWidth
    NominalHeight
    ActiveLeafFlag
    Elevation
    NetSize
    Undercut
    TopClearance
    HingeClearance
    LockClearance
    Prep
    PrepQuantity
    Cutout
    ' See the CUTOUTTYPE table for the value assignment
    CutoutType
    CutoutLiteStyle
    CutoutWindowKitType
    CutoutLouverType
    CutoutSurround
    CutoutWindowPocketSize
    CutoutWindowStopHeight
    CutoutWindowFixedSide
    SpecialLocation
    GlazingGlassType
    GlazingExteriorDoorFlag
    PrepLeafFlag
    Throat
    HeadFace
    PrepSDILocation
    ''' <summary>
    ''' Add new members after this one; inserting earlier shifts every later member's number.
    ''' </summary>
    SpecialInformation
End Enum
