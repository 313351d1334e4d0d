Partial Public Class PrilaRoDialog
    Inherits Form

    Partial Friend NotInheritable Class PrepLocationFilter

        ''' <summary>
        ''' Picks the prep id column that IsLocation4Position to IsLocation8Position compare with
        ''' ediProductPrepId. Door and Frame each pick their own column, and every other value falls
        ''' through to the elevation prep part column.
        ''' </summary>
        Public productType As ProductType

        Public ediProductPrepId As Integer

        Public dialog As PrilaRoDialog

#Region " Methods "

        ''' <summary>
        ''' True when the row's prep id equals ediProductPrepId and its position code is in this fixed
        ''' set. DoorPrepLocationFilter.IsLocation4Position uses the same set, so a code added here
        ''' belongs there too.
        ''' </summary>
        Friend Function IsLocation4Position(ByVal ediPrepEdiPositionRow As DataRow) As Boolean
            ' AndAlso reads the position column only after the prep id matches. Field(Of Integer)
            ' throws on DBNull, so both columns must hold a value in every row passed here.
            Return ediPrepEdiPositionRow.Field(Of Integer)(Utility.IIf(Of String)(Me.productType = ProductType.Door, "EdiProductDoorPrepId", Utility.IIf(Of String)(Me.productType = ProductType.Frame, "EdiProductFrameComponentPrepId", "EdiProductElevationPrepPartId"))) = Me.ediProductPrepId AndAlso Utility.IsIn(Of Integer)(ediPrepEdiPositionRow.Field(Of Integer)(Me.dialog.EdiPositionIdColName), 2240, 2248, 2256, 2264, 2272, 2280, 2288, 2308, 2316, 2324, 2330, 2399)
        End Function

        ''' <summary>
        ''' Each set here starts one above the previous one, for example 2240 in IsLocation4Position,
        ''' 2241 here and 2242 in IsLocation6Position.
        ''' </summary>
        Friend Function IsLocation5Position(ByVal ediPrepEdiPositionRow As DataRow) As Boolean
            Return ediPrepEdiPositionRow.Field(Of Integer)(Utility.IIf(Of String)(Me.productType = ProductType.Door, "EdiProductDoorPrepId", Utility.IIf(Of String)(Me.productType = ProductType.Frame, "EdiProductFrameComponentPrepId", "EdiProductElevationPrepPartId"))) = Me.ediProductPrepId AndAlso Utility.IsIn(Of Integer)(ediPrepEdiPositionRow.Field(Of Integer)(Me.dialog.EdiPositionIdColName), 2241, 2249, 2257, 2265, 2273, 2281, 2309, 2317, 2400)
        End Function

        Friend Function IsLocation6Position(ByVal ediPrepEdiPositionRow As DataRow) As Boolean
            Return ediPrepEdiPositionRow.Field(Of Integer)(Utility.IIf(Of String)(Me.productType = ProductType.Door, "EdiProductDoorPrepId", Utility.IIf(Of String)(Me.productType = ProductType.Frame, "EdiProductFrameComponentPrepId", "EdiProductElevationPrepPartId"))) = Me.ediProductPrepId AndAlso Utility.IsIn(Of Integer)(ediPrepEdiPositionRow.Field(Of Integer)(Me.dialog.EdiPositionIdColName), 2242, 2250, 2258, 2266, 2274, 2282, 2310, 2318, 2401)
        End Function

        Friend Function IsLocation7Position(ByVal ediPrepEdiPositionRow As DataRow) As Boolean
            Return ediPrepEdiPositionRow.Field(Of Integer)(Utility.IIf(Of String)(Me.productType = ProductType.Door, "EdiProductDoorPrepId", Utility.IIf(Of String)(Me.productType = ProductType.Frame, "EdiProductFrameComponentPrepId", "EdiProductElevationPrepPartId"))) = Me.ediProductPrepId AndAlso Utility.IsIn(Of Integer)(ediPrepEdiPositionRow.Field(Of Integer)(Me.dialog.EdiPositionIdColName), 2243, 2251, 2259, 2267, 2275, 2283, 2311, 2319, 2402)
        End Function

        Friend Function IsLocation8Position(ByVal ediPrepEdiPositionRow As DataRow) As Boolean
            Return ediPrepEdiPositionRow.Field(Of Integer)(Utility.IIf(Of String)(Me.productType = ProductType.Door, "EdiProductDoorPrepId", Utility.IIf(Of String)(Me.productType = ProductType.Frame, "EdiProductFrameComponentPrepId", "EdiProductElevationPrepPartId"))) = Me.ediProductPrepId AndAlso Utility.IsIn(Of Integer)(ediPrepEdiPositionRow.Field(Of Integer)(Me.dialog.EdiPositionIdColName), 2244, 2252, 2260, 2268, 2276, 2284, 2312, 2320, 2403)
        End Function

#End Region

    End Class

    Friend NotInheritable Class DoorPrepLocationFilter

        Public ediProductDoorPrepId As Integer

        Public dialog As PrilaRoDialog

        ''' <summary>
        ''' Only ediProductDoorPrepId is copied. dialog stays Nothing, so it must be assigned before
        ''' IsLocation1Position to IsLocation4Position run, because they read
        ''' dialog.EdiPositionIdColName. When other is Nothing, ediProductDoorPrepId stays 0.
        ''' </summary>
        Public Sub New(ByVal other As DoorPrepLocationFilter)

            If other IsNot Nothing Then

                Me.ediProductDoorPrepId = other.ediProductDoorPrepId

            End If

        End Sub

#Region " Methods "

        ''' <summary>
        ''' Always compares against the door prep id column, whatever the product type, unlike
        ''' PrepLocationFilter. The sets step by one in the same way: IsLocation1Position starts at
        ''' 2237, IsLocation2Position at 2238 and IsLocation3Position at 2239.
        ''' </summary>
        Friend Function IsLocation1Position(ByVal ediProductDoorPrepEdiPositionRow As DataRow) As Boolean
            Return ediProductDoorPrepEdiPositionRow.Field(Of Integer)("EdiProductDoorPrepId") = Me.ediProductDoorPrepId AndAlso Utility.IsIn(Of Integer)(ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.dialog.EdiPositionIdColName), 2237, 2245, 2253, 2261, 2269, 2277, 2285, 2305, 2313, 2321, 2327, 2331, 2334, 2336, 2338, 2340, 2396, 2406)
        End Function

        Friend Function IsLocation2Position(ByVal ediProductDoorPrepEdiPositionRow As DataRow) As Boolean
            Return ediProductDoorPrepEdiPositionRow.Field(Of Integer)("EdiProductDoorPrepId") = Me.ediProductDoorPrepId AndAlso Utility.IsIn(Of Integer)(ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.dialog.EdiPositionIdColName), 2238, 2246, 2254, 2262, 2270, 2278, 2286, 2306, 2314, 2322, 2328, 2332, 2335, 2337, 2339, 2341, 2397, 2407)
        End Function

        Friend Function IsLocation3Position(ByVal ediProductDoorPrepEdiPositionRow As DataRow) As Boolean
            Return ediProductDoorPrepEdiPositionRow.Field(Of Integer)("EdiProductDoorPrepId") = Me.ediProductDoorPrepId AndAlso Utility.IsIn(Of Integer)(ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.dialog.EdiPositionIdColName), 2239, 2247, 2255, 2263, 2271, 2279, 2287, 2307, 2315, 2323, 2329, 2333, 2398)
        End Function

        ''' <summary>
        ''' Same code set as PrepLocationFilter.IsLocation4Position.
        ''' </summary>
        Friend Function IsLocation4Position(ByVal ediProductDoorPrepEdiPositionRow As DataRow) As Boolean
            Return ediProductDoorPrepEdiPositionRow.Field(Of Integer)("EdiProductDoorPrepId") = Me.ediProductDoorPrepId AndAlso Utility.IsIn(Of Integer)(ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.dialog.EdiPositionIdColName), 2240, 2248, 2256, 2264, 2272, 2280, 2288, 2308, 2316, 2324, 2330, 2399)
        End Function
#End Region

    End Class

    Friend NotInheritable Class ProductPositionFilter

        Public ediProductId As Integer

        ''' <summary>
        ''' When this is Nothing, no row can match, and every method below returns False.
        ''' </summary>
        Public ediPositionId As Integer?

        Public dialog As PrilaRoDialog

#Region " Methods "

        ' Returns True if the door prep row belongs to the product and has the given EDI position ID
        Friend Function IsDoorPrepPosition(ByVal e As DoorPrepPositionJoin(Of DoorPrepJoin(Of DataRow, DataRow), DataRow)) As Boolean
            ' Comparing with the nullable ediPositionId gives Nothing when ediPositionId is Nothing, and
            ' GetValueOrDefault turns that into False. A product id mismatch returns False before
            ' the position is read. For example, ediProductId = 5 with row product 5 and ediPositionId =
            ' Nothing gives False, and ediPositionId = 2240 with row position 2240 gives True.
            Return (e.doorPrepJoin.ediProductDoorRow.Field(Of Integer)("EdiProductId") = Me.ediProductId AndAlso (e.ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.dialog.EdiPositionIdColName) = Me.ediPositionId)).GetValueOrDefault()
        End Function

        ' Returns True if the door row belongs to the product and has the given EDI position ID
        Friend Function IsDoorPosition(ByVal e As DoorPositionJoin(Of DataRow, DataRow)) As Boolean
            Return (e.ediProductDoorRow.Field(Of Integer)("EdiProductId") = Me.ediProductId AndAlso (e.ediProductDoorEdiPositionRow.Field(Of Integer)(Me.dialog.EdiPositionIdColName) = Me.ediPositionId)).GetValueOrDefault()
        End Function

        ' Returns True if the component prep row belongs to the product and has the given EDI position ID
        Friend Function IsFrameComponentPrepPosition(ByVal e As FrameComponentPrepPositionJoin(Of FrameComponentPrepJoin(Of FrameComponentJoin(Of DataRow, DataRow), DataRow), DataRow)) As Boolean
            Return (e.frameComponentPrepJoin.frameComponentJoin.ediProductFrameRow.Field(Of Integer)("EdiProductId") = Me.ediProductId AndAlso (e.ediProductFrameComponentPrepEdiPositionRow.Field(Of Integer)(Me.dialog.EdiPositionIdColName) = Me.ediPositionId)).GetValueOrDefault()
        End Function

        ' Returns True if the frame row belongs to the product and has the given EDI position ID
        Friend Function IsFramePosition(ByVal e As FramePositionJoin(Of DataRow, DataRow)) As Boolean
            Return (e.ediProductFrameRow.Field(Of Integer)("EdiProductId") = Me.ediProductId AndAlso (e.ediProductFrameEdiPositionRow.Field(Of Integer)(Me.dialog.EdiPositionIdColName) = Me.ediPositionId)).GetValueOrDefault()
        End Function

        ' Returns True if the component row belongs to the product and has the given EDI position ID
        Friend Function IsFrameComponentPosition(ByVal e As FrameComponentPositionJoin(Of FrameComponentJoin(Of DataRow, DataRow), DataRow)) As Boolean
            Return (e.frameComponentJoin.ediProductFrameRow.Field(Of Integer)("EdiProductId") = Me.ediProductId AndAlso (e.ediProductFrameComponentEdiPositionRow.Field(Of Integer)(Me.dialog.EdiPositionIdColName) = Me.ediPositionId)).GetValueOrDefault()
        End Function

        ' Returns True if the elevation prep part row belongs to the product and has the given EDI position ID
        Friend Function IsElevationPrepPartPosition(ByVal e As ElevationPrepPartPositionJoin(Of ElevationPrepPartJoin(Of DataRow, DataRow), DataRow)) As Boolean
            Return (e.elevationPrepPartJoin.ediProductElevationRow.Field(Of Integer)("EdiProductId") = Me.ediProductId AndAlso (e.ediProductElevationPrepPartEdiPositionRow.Field(Of Integer)(Me.dialog.EdiPositionIdColName) = Me.ediPositionId)).GetValueOrDefault()
        End Function

        ' Returns True if the elevation component row belongs to the product and has the given EDI position ID
        Friend Function IsElevationComponentPosition(ByVal e As ElevationComponentPositionJoin(Of ElevationComponentJoin(Of DataRow, DataRow), DataRow)) As Boolean
            Return (e.elevationComponentJoin.ediProductElevationRow.Field(Of Integer)("EdiProductId") = Me.ediProductId AndAlso (e.ediProductElevationComponentEdiPositionRow.Field(Of Integer)(Me.dialog.EdiPositionIdColName) = Me.ediPositionId)).GetValueOrDefault()
        End Function

        ' Returns True if the product part row belongs to the product and has the given EDI position ID
        Friend Function IsPartPosition(ByVal e As PartPositionJoin(Of DataRow, DataRow)) As Boolean
            Return (e.ediProductPartRow.Field(Of Integer)("EdiProductId") = Me.ediProductId AndAlso (e.ediProductPartEdiPositionRow.Field(Of Integer)(Me.dialog.EdiPositionIdColName) = Me.ediPositionId)).GetValueOrDefault()
        End Function
#End Region

    End Class

    ''' <summary>
    ''' Matches one exact position code (ediPositionId) rather than a fixed set. Each method compares
    ''' ediProductPrepId with the prep id column its name gives.
    ''' </summary>
    Friend NotInheritable Class PrepPositionFilter

        Public ediProductPrepId As Integer

        Public ediPositionId As Integer

        Public dialog As PrilaRoDialog

#Region " Methods "

        ' Returns True if the DataRow (door prep) contains a given EDI position ID
        Friend Function IsDoorPrepPosition(ByVal ediProductDoorPrepEdiPositionRow As DataRow) As Boolean
            ' AndAlso skips the position column when the prep id differs. A DBNull in either
            ' column throws instead of giving False.
            Return ediProductDoorPrepEdiPositionRow.Field(Of Integer)("EdiProductDoorPrepId") = Me.ediProductPrepId AndAlso ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.dialog.EdiPositionIdColName) = Me.ediPositionId
        End Function

        ' Returns True if the DataRow (frame component prep) contains a given EDI position ID
        Friend Function IsFrameComponentPrepPosition(ByVal ediProductFrameComponentPrepEdiPositionRow As DataRow) As Boolean
            Return ediProductFrameComponentPrepEdiPositionRow.Field(Of Integer)("EdiProductFrameComponentPrepId") = Me.ediProductPrepId AndAlso ediProductFrameComponentPrepEdiPositionRow.Field(Of Integer)(Me.dialog.EdiPositionIdColName) = Me.ediPositionId
        End Function

        ' Returns True if the DataRow (elevation prep part) contains a given EDI position ID
        Friend Function IsElevationPrepPartPosition(ByVal ediProductElevationPrepPartEdiPositionRow As DataRow) As Boolean
            Return ediProductElevationPrepPartEdiPositionRow.Field(Of Integer)("EdiProductElevationPrepPartId") = Me.ediProductPrepId AndAlso ediProductElevationPrepPartEdiPositionRow.Field(Of Integer)(Me.dialog.EdiPositionIdColName) = Me.ediPositionId
        End Function

#End Region

    End Class

    ''' <summary>
    ''' The joined rows that ProductPositionFilter tests: each pairs a row, or an earlier join, with the
    ''' row joined to it. Only the fields that ProductPositionFilter reads are kept.
    ''' </summary>
    Friend NotInheritable Class DoorPrepJoin(Of T0, T1)
        Public ediProductDoorRow As T0
    End Class

    Friend NotInheritable Class DoorPrepPositionJoin(Of T0, T1)
        Public doorPrepJoin As T0
        Public ediProductDoorPrepEdiPositionRow As T1
    End Class

    Friend NotInheritable Class DoorPositionJoin(Of T0, T1)
        Public ediProductDoorRow As T0
        Public ediProductDoorEdiPositionRow As T1
    End Class

    Friend NotInheritable Class FrameComponentJoin(Of T0, T1)
        Public ediProductFrameRow As T0
    End Class

    Friend NotInheritable Class FrameComponentPrepJoin(Of T0, T1)
        Public frameComponentJoin As T0
    End Class

    Friend NotInheritable Class FrameComponentPrepPositionJoin(Of T0, T1)
        Public frameComponentPrepJoin As T0
        Public ediProductFrameComponentPrepEdiPositionRow As T1
    End Class

    Friend NotInheritable Class FramePositionJoin(Of T0, T1)
        Public ediProductFrameRow As T0
        Public ediProductFrameEdiPositionRow As T1
    End Class

    Friend NotInheritable Class FrameComponentPositionJoin(Of T0, T1)
        Public frameComponentJoin As T0
        Public ediProductFrameComponentEdiPositionRow As T1
    End Class

    Friend NotInheritable Class ElevationPrepPartJoin(Of T0, T1)
        Public ediProductElevationRow As T0
    End Class

    Friend NotInheritable Class ElevationPrepPartPositionJoin(Of T0, T1)
        Public elevationPrepPartJoin As T0
        Public ediProductElevationPrepPartEdiPositionRow As T1
    End Class

    Friend NotInheritable Class ElevationComponentJoin(Of T0, T1)
        Public ediProductElevationRow As T0
    End Class

    Friend NotInheritable Class ElevationComponentPositionJoin(Of T0, T1)
        Public elevationComponentJoin As T0
        Public ediProductElevationComponentEdiPositionRow As T1
    End Class

    Friend NotInheritable Class PartPositionJoin(Of T0, T1)
        Public ediProductPartRow As T0
        Public ediProductPartEdiPositionRow As T1
    End Class

End Class
