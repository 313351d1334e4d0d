' Resolves values for the dialog from tables held on the form, and adds Ctrl+C copying to the
' status list. The getValuePrep overloads narrow down step by step: a mapping row supplies the
' default and converter, the data row supplies the prep id, and the last overload queries the
' door, frame-component or elevation-part position table for that product type.
' getSpecialLocationFromTo maps fixed position ids to a pair of undercut codes. The address and
' country helpers read the form's address and country tables through Utility.GetValue, so those
' tables must be loaded before these helpers are called.
Imports System.Text

Partial Public Class PrilaRoDialog
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' The default comes from the mapping row's default column when it has one, otherwise it stays
  ''' Nothing, and the work is passed to the overload that also reads the converter.
  ''' </summary>
  Private Function getValuePrep(mappingRow As DataRow, dr As DataRow, productType As ProductType) As String
    Dim defaultValue As String = Nothing

    If IsSomething(mappingRow, DefaultValueColName) Then
      defaultValue = mappingRow(DefaultValueColName).ToString
    End If

    Return getValuePrep(mappingRow, dr, defaultValue, productType)

  End Function

  ''' <summary>
  ''' The prep-id column read from dr depends on the product type: EdiProductDoorPrepId for doors,
  ''' EdiProductFrameComponentPrepId for frames, and EdiProductElevationPrepPartId for anything
  ''' else. The converter stays Converter.None unless the mapping row sets one.
  ''' </summary>
  Private Function getValuePrep(mappingRow As DataRow, dr As DataRow, defaultValue As String, productType As ProductType) As String
    Dim mappedConverter As Converter = Converter.None

    If IsNotNothing(mappingRow, ConverterColName) Then
      mappedConverter = DirectCast(mappingRow(ConverterColName), Converter)
    End If

    Return getValuePrep(CInt(mappingRow(EdiPositionIdColName)), dr.Field(Of Integer)(IIf(productType = ProductType.Door, "EdiProductDoorPrepId", IIf(productType = ProductType.Frame, "EdiProductFrameComponentPrepId", "EdiProductElevationPrepPartId"))), mappedConverter, defaultValue, productType)

  End Function

  ''' <summary>
  ''' Used when the caller already has both ids, so no conversion is applied.
  ''' </summary>
  Private Function getValuePrep(ediPositionId As Integer, ediProductPrepId As Integer, defaultValue As String, productType As ProductType) As String
    Return getValuePrep(ediPositionId, ediProductPrepId, Converter.None, defaultValue, productType)
  End Function

  ''' <summary>
  ''' The value is looked up first, the default is used if none is found, and only then is the
  ''' converter applied, so a default is converted as well.
  ''' </summary>
  Private Function getValuePrep(ediPositionId As Integer, ediProductPrepId As Integer, converter As Converter, defaultValue As String, productType As ProductType) As String
    Dim value As String = Nothing

    Select Case productType
      Case ProductType.Door
        If IsNotNothing(ediProductDoorPrepEdiPosition) Then
          ' When several rows match the same position and prep, ordering by the row's own id makes
          ' First return the lowest one. For example, rows with ids 7 and 3 give the value of row
          ' 3.
          Dim q = From ediProductDoorPrepEdiPositionRow In ediProductDoorPrepEdiPosition
                  Where ediProductDoorPrepEdiPositionRow.Field(Of Integer)("EdiPositionId") = ediPositionId _
                  AndAlso ediProductDoorPrepEdiPositionRow.Field(Of Integer)("EdiProductDoorPrepId") = ediProductPrepId
                  Order By ediProductDoorPrepEdiPositionRow.Field(Of Integer)("EdiProductDoorPrepEdiPositionId")
                  Select ediProductDoorPrepEdiPositionRow.Field(Of String)("Value")
          If IsSomething(q) Then
            value = q.First
          End If
        End If

      Case ProductType.Frame
        If IsNotNothing(ediProductFrameComponentPrepEdiPosition) Then
          Dim q = From ediProductFrameComponentPrepEdiPositionRow In ediProductFrameComponentPrepEdiPosition
                  Where ediProductFrameComponentPrepEdiPositionRow.Field(Of Integer)("EdiPositionId") = ediPositionId _
                  AndAlso ediProductFrameComponentPrepEdiPositionRow.Field(Of Integer)("EdiProductFrameComponentPrepId") = ediProductPrepId
                  Order By ediProductFrameComponentPrepEdiPositionRow.Field(Of Integer)("EdiProductFrameComponentPrepEdiPositionId")
                  Select ediProductFrameComponentPrepEdiPositionRow.Field(Of String)("Value")

          If IsSomething(q) Then
            value = q.First
          End If
        End If

      Case ProductType.Elevation
        If IsNotNothing(ediProductElevationPrepPartEdiPosition) Then
          Dim q = From ediProductElevationPrepPartEdiPositionRow In ediProductElevationPrepPartEdiPosition
                  Where ediProductElevationPrepPartEdiPositionRow.Field(Of Integer)("EdiPositionId") = ediPositionId _
                  AndAlso ediProductElevationPrepPartEdiPositionRow.Field(Of Integer)("EdiProductElevationPrepPartId") = ediProductPrepId
                  Order By ediProductElevationPrepPartEdiPositionRow.Field(Of Integer)("EdiProductElevationPrepPartEdiPositionId")
                  Select ediProductElevationPrepPartEdiPositionRow.Field(Of String)("Value")

          If IsSomething(q) Then
            value = q.First
          End If
        End If
    End Select

    ' If the product type has no case here, or its table is Nothing, value stays Nothing and the
    ' caller's default is returned.
    If IsNothing(value) Then
      value = defaultValue
    End If

    If IsSomething(value) AndAlso IsNotNothing(converter) Then
      Select Case converter
        Case Converter.MMToInches
          Dim mmValue As Decimal = Nothing
          ' A value that parses, such as "25.4", is passed to MillimetersToInches as 25.4D. One
          ' that does not parse, such as "N/A", is returned unchanged.
          If IsDecimal(value, mmValue) Then
            value = MillimetersToInches(mmValue)
          End If

      End Select
    End If

    Return value

  End Function

  ''' <summary>
  ''' Two independent Select Case blocks set the location (Key) and the direction (Value). An id can
  ''' match both, one or neither, and an unmatched half stays "". For example, 2245 gives ("TD",
  ''' "BP"), 2285 gives ("TMP", "TMP"), and 2325 gives ("", "").
  ''' </summary>
  Private Function getSpecialLocationFromTo(ediPositionId As Integer) As KeyValuePair(Of String, String)
    Dim undercutLocation = ""
    Dim undercutDirection = ""

    Select Case ediPositionId
      Case 2321, 2322, 2323, 2324, 2327, 2328, 2329, 2330, 2331, 2332, 2333
        undercutLocation = "AFF"

        '[57379] [Prep Info] Logic change for Undercuts - Prep Info needs to check whether undercut locations are AFF, HED, HJL, etc.
      Case 2261, 2262, 2263, 2264, 2265, 2266, 2267, 2268, 2277, 2278, 2279, 2280, 2281, 2282, 2283, 2284
        undercutLocation = "HED"

      Case 2334, 2335, 2338, 2339
        undercutLocation = "HJL"

      Case 2253, 2254, 2255, 2256, 2257, 2258, 2259, 2260, 2269, 2270, 2271, 2272, 2273, 2274, 2275, 2276
        undercutLocation = "LED"

      Case 2336, 2337, 2340, 2341
        undercutLocation = "SJL"

      Case 2237, 2238, 2239, 2240, 2241, 2242, 2243, 2244, 2245, 2246, 2247, 2248, 2249, 2250, 2251, 2252, 2305, 2306, 2307, 2308, 2309, 2310, 2311, 2312
        undercutLocation = "TD"

      Case 2313, 2314, 2315, 2316, 2317, 2318, 2319, 2320, 2396, 2397, 2398, 2399, 2400, 2401, 2402, 2403
        undercutLocation = "TF"

      Case 2285, 2286, 2287, 2288
        undercutLocation = "TMP"

      ' Undercut ABD
      Case 2406, 2407
        undercutLocation = "ABD"
    End Select

    ' Some ids in this block have a direction but no location above, for example 2338 gives
    ' ("HJL", "EP") while 2253 gives ("LED", "EP"); keep the two lists in step when adding ids.
    Select Case ediPositionId
        '[57379] [Prep Info] Logic change for Undercuts - Prep Info needs to check whether undercut locations are AFF, HED, HJL, etc.
      Case 2245, 2246, 2247, 2248, 2249, 2250, 2251, 2252, 2321, 2322, 2323, 2324 'Undercuts Where Undercut Direction = (BP) - Note direction 'from' BP
        undercutDirection = "BP"

      Case 2269, 2270, 2271, 2272, 2273, 2274, 2275, 2276, 2277, 2278, 2279, 2280, 2281, 2282, 2283, 2284, 2305, 2306, 2307, 2308, 2309, 2310, 2311, 2312, 2331, 2332, 2333, 2334, 2335, 2336, 2337, 2396, 2397, 2398, 2399, 2400, 2401, 2402, 2403, 2406, 2407
        undercutDirection = "CLP"

        '2261-2268 - To EP
      Case 2253, 2254, 2255, 2256, 2257, 2258, 2259, 2260, 2261, 2262, 2263, 2264, 2265, 2266, 2267, 2268, 2338, 2339, 2340, 2341 'Undercuts Where Undercut Direction = (EP) - Note to 'EP
        undercutDirection = "EP"

      Case 2285, 2286, 2287, 2288
        undercutDirection = "TMP"

      Case 2237, 2238, 2239, 2240, 2241, 2242, 2243, 2244, 2313, 2314, 2315, 2316, 2317, 2318, 2319, 2320, 2327, 2328, 2329, 2330
        undercutDirection = "TP"
    End Select

    Return New KeyValuePair(Of String, String)(undercutLocation, undercutDirection)

  End Function

#Region "Address"

  ''' <summary>
  ''' A null or empty id gives Nothing. Any other string is converted with CInt before the integer
  ''' lookup.
  ''' </summary>
  Private Function getAddress(addressId As String) As [Address]
    Dim result As [Address] = Nothing

    If IsSomething(addressId) Then
      result = getAddress(CInt(addressId))
    End If

    Return result
  End Function

  Private Function getAddress(addressId As Integer) As [Address]
    Dim result As [Address] = Nothing

    ' Every field of the address is read separately with the same "AddressId = n" filter on
    ' Me.address.
    Dim value = Utility.GetValue(Me.address, "Address", 1, "AddressId = " & addressId, Nothing, Nothing)

    If IsSomething(value) Then
      ' A multi-line address is split on CrLf. The first line becomes Address1 and the rest are
      ' joined with spaces, so "A", "B", "C" give Address1 "A" and Address2 "B C".
      Dim lines = Utility.Split(value, Utility.vbCrLf)

      If lines.Length > 0 Then
        result.Address1 = lines(0)
      End If
      If lines.Length > 1 Then
        result.Address2 = String.Join(" ", lines, 1, lines.Length - 1)
      End If
    End If

    ' These fields are set even when the Address column was empty, so a missing street still
    ' leaves city and contact data filled.
    result.City = Utility.GetValue(Me.address, "City", 1, "AddressId = " & addressId, Nothing, Nothing)
    result.ProvinceState = Utility.GetValue(Me.address, "ProvinceState", 1, "AddressId = " & addressId, Nothing, Nothing)
    result.PostalZipCode = Utility.GetValue(Me.address, "PostalZipCode", 1, "AddressId = " & addressId, Nothing, Nothing)
    result.County = Utility.GetValue(Me.address, "County", 1, "AddressId = " & addressId, Nothing, Nothing)
    result.Country = Utility.GetValue(Me.address, "Country", 1, "AddressId = " & addressId, Nothing, Nothing)
    result.Phone = Utility.GetValue(Me.address, "Phone", 1, "AddressId = " & addressId, Nothing, Nothing)
    result.Fax = Utility.GetValue(Me.address, "Fax", 1, "AddressId = " & addressId, Nothing, Nothing)
    result.Email = Utility.GetValue(Me.address, "Email", 1, "AddressId = " & addressId, Nothing, Nothing)

    Return result

  End Function

#End Region

#Region "Country"

  Private Function getCountry2(country As String) As String
    Dim country2 As String = Nothing

    ' Quotes in the name are doubled so the name stays a single string literal inside the filter
    ' expression. A null or empty name, or an unloaded country table, returns Nothing.
    If IsSomething(country) AndAlso IsNotNothing(Me.country) Then
      country2 = Utility.GetValue(Me.country, "Country2", 1, "Country = '" & country.Replace("'", "''") & "'", Nothing, Nothing)
    End If

    Return country2

  End Function

#End Region

  ''' <summary>
  ''' Ctrl+C copies every selected status line to the clipboard, each followed by a line break, in
  ''' selection order.
  ''' </summary>
  Private Sub statusListBoxKeyDown(sender As Object, e As KeyEventArgs) Handles StatusListBox.KeyDown

    If e.Control AndAlso e.KeyCode = Keys.C AndAlso IsSomething(StatusListBox.SelectedItems) Then
      Dim sb = New StringBuilder

      For Each item As String In StatusListBox.SelectedItems
        sb.AppendLine(item)
      Next

      Clipboard.SetText(sb.ToString)
    End If
  End Sub

End Class
