''' <summary>
''' Kinds of EdiType, numbered from zero; None is the default value.
''' </summary>
Public Enum EdiType
    None
    Estimating
    Detailing
    Quote
    SalesOrder
    PurchaseOrder
End Enum
