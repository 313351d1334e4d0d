Partial Public Class PrilaRoDialog
    Inherits Form

    Partial Friend NotInheritable Class af

        ''' <summary>
        ''' Picks the prep id column that ty to uc compare with tl. Door and Frame each pick their
        ''' own column, and every other value falls through to the elevation prep part column.
        ''' </summary>
        Public tk As ProductType

        Public tl As Integer

        Public tm As PrilaRoDialog

#Region " Methods "

        ''' <summary>
        ''' True when the row's prep id equals tl and its position code is in this fixed set. ag.ui
        ''' uses the same set, so a code added here belongs there too.
        ''' </summary>
        Friend Function ty(ByVal ediPrepEdiPositionRow As DataRow) As Boolean
            ' AndAlso reads the position column only after the prep id matches. Field(Of Integer)
            ' throws on DBNull, so both columns must hold a value in every row passed here.
            Return ediPrepEdiPositionRow.Field(Of Integer)(Utility.IIf(Of String)(Me.tk = ProductType.Door, "EdiProductDoorPrepId", Utility.IIf(Of String)(Me.tk = ProductType.Frame, "EdiProductFrameComponentPrepId", "EdiProductElevationPrepPartId"))) = Me.tl AndAlso Utility.IsIn(Of Integer)(ediPrepEdiPositionRow.Field(Of Integer)(Me.tm.EdiPositionIdColName), 2240, 2248, 2256, 2264, 2272, 2280, 2288, 2308, 2316, 2324, 2330, 2399)
        End Function

        ''' <summary>
        ''' Each set here starts one above the previous one, for example 2240 in ty, 2241 here and
        ''' 2242 in ua.
        ''' </summary>
        Friend Function tz(ByVal ediPrepEdiPositionRow As DataRow) As Boolean
            Return ediPrepEdiPositionRow.Field(Of Integer)(Utility.IIf(Of String)(Me.tk = ProductType.Door, "EdiProductDoorPrepId", Utility.IIf(Of String)(Me.tk = ProductType.Frame, "EdiProductFrameComponentPrepId", "EdiProductElevationPrepPartId"))) = Me.tl AndAlso Utility.IsIn(Of Integer)(ediPrepEdiPositionRow.Field(Of Integer)(Me.tm.EdiPositionIdColName), 2241, 2249, 2257, 2265, 2273, 2281, 2309, 2317, 2400)
        End Function

        Friend Function ua(ByVal ediPrepEdiPositionRow As DataRow) As Boolean
            Return ediPrepEdiPositionRow.Field(Of Integer)(Utility.IIf(Of String)(Me.tk = ProductType.Door, "EdiProductDoorPrepId", Utility.IIf(Of String)(Me.tk = ProductType.Frame, "EdiProductFrameComponentPrepId", "EdiProductElevationPrepPartId"))) = Me.tl AndAlso Utility.IsIn(Of Integer)(ediPrepEdiPositionRow.Field(Of Integer)(Me.tm.EdiPositionIdColName), 2242, 2250, 2258, 2266, 2274, 2282, 2310, 2318, 2401)
        End Function

        Friend Function ub(ByVal ediPrepEdiPositionRow As DataRow) As Boolean
            Return ediPrepEdiPositionRow.Field(Of Integer)(Utility.IIf(Of String)(Me.tk = ProductType.Door, "EdiProductDoorPrepId", Utility.IIf(Of String)(Me.tk = ProductType.Frame, "EdiProductFrameComponentPrepId", "EdiProductElevationPrepPartId"))) = Me.tl AndAlso Utility.IsIn(Of Integer)(ediPrepEdiPositionRow.Field(Of Integer)(Me.tm.EdiPositionIdColName), 2243, 2251, 2259, 2267, 2275, 2283, 2311, 2319, 2402)
        End Function

        Friend Function uc(ByVal ediPrepEdiPositionRow As DataRow) As Boolean
            Return ediPrepEdiPositionRow.Field(Of Integer)(Utility.IIf(Of String)(Me.tk = ProductType.Door, "EdiProductDoorPrepId", Utility.IIf(Of String)(Me.tk = ProductType.Frame, "EdiProductFrameComponentPrepId", "EdiProductElevationPrepPartId"))) = Me.tl AndAlso Utility.IsIn(Of Integer)(ediPrepEdiPositionRow.Field(Of Integer)(Me.tm.EdiPositionIdColName), 2244, 2252, 2260, 2268, 2276, 2284, 2312, 2320, 2403)
        End Function

#End Region

    End Class

    Friend NotInheritable Class ag

        Public ud As Integer

        Public ue As PrilaRoDialog

        ''' <summary>
        ''' Only ud is copied. ue stays Nothing, so it must be assigned before uf to ui run, because
        ''' they read ue.EdiPositionIdColName. When other is Nothing, ud stays 0.
        ''' </summary>
        Public Sub New(ByVal other As ag)

            If other IsNot Nothing Then

                Me.ud = other.ud

            End If

        End Sub

#Region " Methods "

        ''' <summary>
        ''' Always compares against the door prep id column, whatever the product type, unlike af.
        ''' The sets step by one in the same way: uf starts at 2237, ug at 2238 and uh at 2239.
        ''' </summary>
        Friend Function uf(ByVal ediProductDoorPrepEdiPositionRow As DataRow) As Boolean
            Return ediProductDoorPrepEdiPositionRow.Field(Of Integer)("EdiProductDoorPrepId") = Me.ud AndAlso Utility.IsIn(Of Integer)(ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.ue.EdiPositionIdColName), 2237, 2245, 2253, 2261, 2269, 2277, 2285, 2305, 2313, 2321, 2327, 2331, 2334, 2336, 2338, 2340, 2396, 2406)
        End Function

        Friend Function ug(ByVal ediProductDoorPrepEdiPositionRow As DataRow) As Boolean
            Return ediProductDoorPrepEdiPositionRow.Field(Of Integer)("EdiProductDoorPrepId") = Me.ud AndAlso Utility.IsIn(Of Integer)(ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.ue.EdiPositionIdColName), 2238, 2246, 2254, 2262, 2270, 2278, 2286, 2306, 2314, 2322, 2328, 2332, 2335, 2337, 2339, 2341, 2397, 2407)
        End Function

        Friend Function uh(ByVal ediProductDoorPrepEdiPositionRow As DataRow) As Boolean
            Return ediProductDoorPrepEdiPositionRow.Field(Of Integer)("EdiProductDoorPrepId") = Me.ud AndAlso Utility.IsIn(Of Integer)(ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.ue.EdiPositionIdColName), 2239, 2247, 2255, 2263, 2271, 2279, 2287, 2307, 2315, 2323, 2329, 2333, 2398)
        End Function

        ''' <summary>
        ''' Same code set as af.ty.
        ''' </summary>
        Friend Function ui(ByVal ediProductDoorPrepEdiPositionRow As DataRow) As Boolean
            Return ediProductDoorPrepEdiPositionRow.Field(Of Integer)("EdiProductDoorPrepId") = Me.ud AndAlso Utility.IsIn(Of Integer)(ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.ue.EdiPositionIdColName), 2240, 2248, 2256, 2264, 2272, 2280, 2288, 2308, 2316, 2324, 2330, 2399)
        End Function
#End Region

    End Class

    Friend NotInheritable Class ah

        Public uj As Integer

        ''' <summary>
        ''' When this is Nothing, no row can match, and every method below returns False.
        ''' </summary>
        Public uk As Integer?

        Public ul As PrilaRoDialog

#Region " Methods "

        ' Returns True if the door prep row belongs to the product and has the given EDI position ID
        Friend Function um(ByVal e As h(Of g(Of DataRow, DataRow), DataRow)) As Boolean
            ' Comparing with the nullable uk gives Nothing when uk is Nothing, and
            ' GetValueOrDefault turns that into False. A product id mismatch returns False before
            ' the position is read. For example, uj = 5 with row product 5 and uk = Nothing gives
            ' False, and uk = 2240 with row position 2240 gives True.
            Return (e.vi.ediProductDoorRow.Field(Of Integer)("EdiProductId") = Me.uj AndAlso (e.ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.ul.EdiPositionIdColName) = Me.uk)).GetValueOrDefault()
        End Function

        ' Returns True if the door row belongs to the product and has the given EDI position ID
        Friend Function un(ByVal e As r(Of DataRow, DataRow)) As Boolean
            Return (e.ediProductDoorRow.Field(Of Integer)("EdiProductId") = Me.uj AndAlso (e.ediProductDoorEdiPositionRow.Field(Of Integer)(Me.ul.EdiPositionIdColName) = Me.uk)).GetValueOrDefault()
        End Function

        ' Returns True if the component prep row belongs to the product and has the given EDI position ID
        Friend Function uo(ByVal e As k(Of j(Of i(Of DataRow, DataRow), DataRow), DataRow)) As Boolean
            Return (e.vk.vj.ediProductFrameRow.Field(Of Integer)("EdiProductId") = Me.uj AndAlso (e.ediProductFrameComponentPrepEdiPositionRow.Field(Of Integer)(Me.ul.EdiPositionIdColName) = Me.uk)).GetValueOrDefault()
        End Function

        ' Returns True if the frame row belongs to the product and has the given EDI position ID
        Friend Function up(ByVal e As u(Of DataRow, DataRow)) As Boolean
            Return (e.ediProductFrameRow.Field(Of Integer)("EdiProductId") = Me.uj AndAlso (e.ediProductFrameEdiPositionRow.Field(Of Integer)(Me.ul.EdiPositionIdColName) = Me.uk)).GetValueOrDefault()
        End Function

        ' Returns True if the component row belongs to the product and has the given EDI position ID
        Friend Function uq(ByVal e As v(Of i(Of DataRow, DataRow), DataRow)) As Boolean
            Return (e.vm.ediProductFrameRow.Field(Of Integer)("EdiProductId") = Me.uj AndAlso (e.ediProductFrameComponentEdiPositionRow.Field(Of Integer)(Me.ul.EdiPositionIdColName) = Me.uk)).GetValueOrDefault()
        End Function

        ' Returns True if the elevation prep part row belongs to the product and has the given EDI position ID
        Friend Function ur(ByVal e As m(Of l(Of DataRow, DataRow), DataRow)) As Boolean
            Return (e.vl.ediProductElevationRow.Field(Of Integer)("EdiProductId") = Me.uj AndAlso (e.ediProductElevationPrepPartEdiPositionRow.Field(Of Integer)(Me.ul.EdiPositionIdColName) = Me.uk)).GetValueOrDefault()
        End Function

        ' Returns True if the elevation component row belongs to the product and has the given EDI position ID
        Friend Function us(ByVal e As y(Of x(Of DataRow, DataRow), DataRow)) As Boolean
            Return (e.vn.ediProductElevationRow.Field(Of Integer)("EdiProductId") = Me.uj AndAlso (e.ediProductElevationComponentEdiPositionRow.Field(Of Integer)(Me.ul.EdiPositionIdColName) = Me.uk)).GetValueOrDefault()
        End Function

        ' Returns True if the product part row belongs to the product and has the given EDI position ID
        Friend Function ut(ByVal e As z(Of DataRow, DataRow)) As Boolean
            Return (e.ediProductPartRow.Field(Of Integer)("EdiProductId") = Me.uj AndAlso (e.ediProductPartEdiPositionRow.Field(Of Integer)(Me.ul.EdiPositionIdColName) = Me.uk)).GetValueOrDefault()
        End Function
#End Region

    End Class

    ''' <summary>
    ''' Matches one exact position code (uv) rather than a fixed set. Each method compares uu with
    ''' the prep id column its name gives.
    ''' </summary>
    Friend NotInheritable Class ai

        Public uu As Integer

        Public uv As Integer

        Public uw As PrilaRoDialog

#Region " Methods "

        ' Returns True if the DataRow (door prep) contains a given EDI position ID
        Friend Function ux(ByVal ediProductDoorPrepEdiPositionRow As DataRow) As Boolean
            ' AndAlso skips the position column when the prep id differs. A DBNull in either
            ' column throws instead of giving False.
            Return ediProductDoorPrepEdiPositionRow.Field(Of Integer)("EdiProductDoorPrepId") = Me.uu AndAlso ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.uw.EdiPositionIdColName) = Me.uv
        End Function

        ' Returns True if the DataRow (frame component prep) contains a given EDI position ID
        Friend Function uy(ByVal ediProductFrameComponentPrepEdiPositionRow As DataRow) As Boolean
            Return ediProductFrameComponentPrepEdiPositionRow.Field(Of Integer)("EdiProductFrameComponentPrepId") = Me.uu AndAlso ediProductFrameComponentPrepEdiPositionRow.Field(Of Integer)(Me.uw.EdiPositionIdColName) = Me.uv
        End Function

        ' Returns True if the DataRow (elevation prep part) contains a given EDI position ID
        Friend Function uz(ByVal ediProductElevationPrepPartEdiPositionRow As DataRow) As Boolean
            Return ediProductElevationPrepPartEdiPositionRow.Field(Of Integer)("EdiProductElevationPrepPartId") = Me.uu AndAlso ediProductElevationPrepPartEdiPositionRow.Field(Of Integer)(Me.uw.EdiPositionIdColName) = Me.uv
        End Function

#End Region

    End Class

    ''' <summary>
    ''' The joined rows that ah tests: each pairs a row, or an earlier join, with the row joined to it.
    ''' Only the fields that ah reads are kept.
    ''' </summary>
    Friend NotInheritable Class g(Of T0, T1)
        Public ediProductDoorRow As T0
    End Class

    Friend NotInheritable Class h(Of T0, T1)
        Public vi As T0
        Public ediProductDoorPrepEdiPositionRow As T1
    End Class

    Friend NotInheritable Class r(Of T0, T1)
        Public ediProductDoorRow As T0
        Public ediProductDoorEdiPositionRow As T1
    End Class

    Friend NotInheritable Class i(Of T0, T1)
        Public ediProductFrameRow As T0
    End Class

    Friend NotInheritable Class j(Of T0, T1)
        Public vj As T0
    End Class

    Friend NotInheritable Class k(Of T0, T1)
        Public vk As T0
        Public ediProductFrameComponentPrepEdiPositionRow As T1
    End Class

    Friend NotInheritable Class u(Of T0, T1)
        Public ediProductFrameRow As T0
        Public ediProductFrameEdiPositionRow As T1
    End Class

    Friend NotInheritable Class v(Of T0, T1)
        Public vm As T0
        Public ediProductFrameComponentEdiPositionRow As T1
    End Class

    Friend NotInheritable Class l(Of T0, T1)
        Public ediProductElevationRow As T0
    End Class

    Friend NotInheritable Class m(Of T0, T1)
        Public vl As T0
        Public ediProductElevationPrepPartEdiPositionRow As T1
    End Class

    Friend NotInheritable Class x(Of T0, T1)
        Public ediProductElevationRow As T0
    End Class

    Friend NotInheritable Class y(Of T0, T1)
        Public vn As T0
        Public ediProductElevationComponentEdiPositionRow As T1
    End Class

    Friend NotInheritable Class z(Of T0, T1)
        Public ediProductPartRow As T0
        Public ediProductPartEdiPositionRow As T1
    End Class

End Class
