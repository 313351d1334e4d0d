''' <summary>
''' One address as getAddress reads it from the order's Address table. A Structure, so a new value
''' has every field Nothing until it is set.
''' </summary>
Public Structure Address
    Public Address1 As String
    Public Address2 As String
    Public City As String
    Public ProvinceState As String
    Public PostalZipCode As String
    Public County As String
    Public Country As String
    Public Phone As String
    Public Fax As String
    Public Email As String
End Structure
