' Resolves the text for one EDI position on one product by reading DataRow collections held by the
' form, falling back to a caller-supplied default when nothing is configured. For doors, frames
' and elevations it joins the product's rows down through child levels to their position rows,
' filtered by product id and position id. It tries the most specific level first and moves to a
' broader level only while no value has been found. A NetSize request skips these tables and asks
' the four-argument getValue overload about position "N" instead. The resulting text may then pass
' through a millimetre-to-inch converter before it is returned.
Partial Public Class PrilaRoDialog
	Inherits System.Windows.Forms.Form

	Private Function getValue(ByVal ediPositionId As Integer?, ByVal ediProductId As Integer, ByVal specialProcessing As SpecialProcessing, ByVal converter As Converter, ByVal defaultValue As String, ByVal productType As ProductType) As String
		' value stays Nothing until some branch finds a match; the default and conversion steps
		' below treat Nothing as "not found".
		Dim value As String = Nothing

		'*** Handle NetSize value
		If Utility.IsNotNothing(specialProcessing) AndAlso specialProcessing = SpecialProcessing.NetSize Then
			' Only an exact "Y" from the overload is kept; any other answer, including Nothing,
			' becomes defaultValue.
			If Me.getValue(ediPositionId, ediProductId, "N", productType) = "Y" Then
				value = "Y"
			Else
				value = defaultValue
			End If

		ElseIf Utility.IsNotNothing(ediPositionId) Then
			' Product types not listed below leave value as Nothing, so they also end with the
			' default.
			Select Case productType
				Case ProductType.Door
					' Each query below is a lazy LINQ expression that only runs when First is
					' called on it.
					Dim values As IEnumerable(Of String)

					'*** Check for a matching EDI position defined at the prep level
					If Utility.IsNotNothing(ediProductDoorPrepEdiPosition) Then
						' Only rows of this line's product take part. When several prep rows
						' match, the Order By makes First return the one with the lowest
						' EdiProductDoorPrepId.
						values = From ediProductDoorRow In ediProductDoor
						 Join ediProductDoorPrepRow In ediProductDoorPrep
						 On ediProductDoorRow.Field(Of Integer)("EdiProductDoorId") Equals _
						 ediProductDoorPrepRow.Field(Of Integer)("EdiProductDoorId")
						 Join ediProductDoorPrepEdiPositionRow In ediProductDoorPrepEdiPosition
						 On ediProductDoorPrepRow.Field(Of Integer)("EdiProductDoorPrepId") Equals _
						 ediProductDoorPrepEdiPositionRow.Field(Of Integer)("EdiProductDoorPrepId")
						 Where ediProductDoorRow.Field(Of Integer)("EdiProductId") = ediProductId AndAlso _
						 ediProductDoorPrepEdiPositionRow.Field(Of Integer)("EdiPositionId") = ediPositionId
						 Order By ediProductDoorPrepEdiPositionRow.Field(Of Integer)("EdiProductDoorPrepId")
						 Select ediProductDoorPrepEdiPositionRow.Field(Of String)("Value")

						If Utility.IsSomething(values) Then
							' First takes the lowest-ordered match. A DBNull Value cell reads as
							' Nothing through Field(Of String), so the next level is still tried
							' in that case.
							value = values.First
						End If
					End If

					'*** Check for a matching EDI position defined at the component level if a value was not found at the prep level
					If Utility.IsNothing(value) AndAlso Utility.IsNotNothing(ediProductDoorEdiPosition) Then
						' Component-level position rows hang directly off the door rows, one join
						' shorter than the prep chain. Among the product's door rows, the one with
						' the lowest EdiProductDoorId wins.
						values = From ediProductDoorRow In ediProductDoor
						 Join ediProductDoorEdiPositionRow In ediProductDoorEdiPosition
						 On ediProductDoorRow.Field(Of Integer)("EdiProductDoorId") Equals _
						 ediProductDoorEdiPositionRow.Field(Of Integer)("EdiProductDoorId")
						 Where ediProductDoorRow.Field(Of Integer)("EdiProductId") = ediProductId AndAlso _
						 ediProductDoorEdiPositionRow.Field(Of Integer)("EdiPositionId") = ediPositionId
						 Order By ediProductDoorEdiPositionRow.Field(Of Integer)("EdiProductDoorId")
						 Select ediProductDoorEdiPositionRow.Field(Of String)("Value")

						If Utility.IsSomething(values) Then
							value = values.First
						End If
					End If


				' Frames have three levels, in the order component prep, frame, then frame
				' component. A frame-level value therefore outranks a component-level one: if
				' position 12 has no prep row but has both a frame row and a component row, the
				' frame row's value is returned.
				Case ProductType.Frame
					Dim values As IEnumerable(Of String)

					'*** Check for a matching EDI position defined at the prep level
					If Utility.IsNotNothing(ediProductFrameComponentPrepEdiPosition) Then
						' Join chain frame → component → component prep → position row. The match
						' with the lowest EdiProductFrameComponentPrepId is taken first.
						values = From ediProductFrameRow In ediProductFrame
						 Join ediProductFrameComponentRow In ediProductFrameComponent
						 On ediProductFrameRow.Field(Of Integer)("EdiProductFrameId") Equals _
						 ediProductFrameComponentRow.Field(Of Integer)("EdiProductFrameId")
						 Join ediProductFrameComponentPrepRow In ediProductFrameComponentPrep
						 On ediProductFrameComponentRow.Field(Of Integer)("EdiProductFrameComponentId") Equals _
						 ediProductFrameComponentPrepRow.Field(Of Integer)("EdiProductFrameComponentId")
						 Join ediProductFrameComponentPrepEdiPositionRow In ediProductFrameComponentPrepEdiPosition
						 On ediProductFrameComponentPrepRow.Field(Of Integer)("EdiProductFrameComponentPrepId") Equals _
						 ediProductFrameComponentPrepEdiPositionRow.Field(Of Integer)("EdiProductFrameComponentPrepId")
						 Where ediProductFrameRow.Field(Of Integer)("EdiProductId") = ediProductId AndAlso _
						 ediProductFrameComponentPrepEdiPositionRow.Field(Of Integer)("EdiPositionId") = ediPositionId
						 Order By ediProductFrameComponentPrepEdiPositionRow.Field(Of Integer)("EdiProductFrameComponentPrepId")
						 Select ediProductFrameComponentPrepEdiPositionRow.Field(Of String)("Value")

						If Utility.IsSomething(values) Then
							value = values.First
						End If
					End If

					'*** Check for a matching EDI position defined at the frame level if a value was not found at the prep level
					If Utility.IsNothing(value) AndAlso Utility.IsNotNothing(ediProductFrameEdiPosition) Then
						' Frame-level position rows join straight to the frame rows, so only the
						' product's frames are searched, lowest EdiProductFrameId first.
						values = From ediProductFrameRow In ediProductFrame
						 Join ediProductFrameEdiPositionRow In ediProductFrameEdiPosition
						 On ediProductFrameRow.Field(Of Integer)("EdiProductFrameId") Equals _
						 ediProductFrameEdiPositionRow.Field(Of Integer)("EdiProductFrameId")
						 Where ediProductFrameRow.Field(Of Integer)("EdiProductId") = ediProductId AndAlso _
						 ediProductFrameEdiPositionRow.Field(Of Integer)("EdiPositionId") = ediPositionId
						 Order By ediProductFrameEdiPositionRow.Field(Of Integer)("EdiProductFrameId")
						 Select ediProductFrameEdiPositionRow.Field(Of String)("Value")

						If Utility.IsSomething(values) Then
							value = values.First
						End If
					End If

					'*** Check for a matching EDI position defined at the component level if a value was not found at the frame level
					If Utility.IsNothing(value) AndAlso Utility.IsNotNothing(ediProductFrameComponentEdiPosition) Then
						' Reached only when neither the prep level nor the frame level produced a
						' non-null value; this chain joins through the frame's components instead
						' of their preps.
						values = From ediProductFrameRow In ediProductFrame
						 Join ediProductFrameComponentRow In ediProductFrameComponent
						 On ediProductFrameRow.Field(Of Integer)("EdiProductFrameId") Equals _
						 ediProductFrameComponentRow.Field(Of Integer)("EdiProductFrameId")
						 Join ediProductFrameComponentEdiPositionRow In ediProductFrameComponentEdiPosition
						 On ediProductFrameComponentRow.Field(Of Integer)("EdiProductFrameComponentId") Equals _
						 ediProductFrameComponentEdiPositionRow.Field(Of Integer)("EdiProductFrameComponentId")
						 Where ediProductFrameRow.Field(Of Integer)("EdiProductId") = ediProductId AndAlso _
						 ediProductFrameComponentEdiPositionRow.Field(Of Integer)("EdiPositionId") = ediPositionId
						 Order By ediProductFrameComponentEdiPositionRow.Field(Of Integer)("EdiProductFrameComponentId")
						 Select ediProductFrameComponentEdiPositionRow.Field(Of String)("Value")

						If Utility.IsSomething(values) Then
							value = values.First
						End If
					End If

				' Elevations use two levels: prep part first, then component.
				Case ProductType.Elevation
					Dim values As IEnumerable(Of String)

					'*** Check for a matching EDI position defined at the prep level
					If Utility.IsNotNothing(ediProductElevationPrepPartEdiPosition) Then
						' Join chain elevation → prep part → position row, ordered by prep part id
						' so that the lowest id wins.
						values = From ediProductElevationRow In ediProductElevation
						 Join ediProductElevationPrepPartRow In ediProductElevationPrepPart
						 On ediProductElevationRow.Field(Of Integer)("EdiProductElevationId") Equals _
						 ediProductElevationPrepPartRow.Field(Of Integer)("EdiProductElevationId")
						 Join ediProductElevationPrepPartEdiPositionRow In ediProductElevationPrepPartEdiPosition
						 On ediProductElevationPrepPartRow.Field(Of Integer)("EdiProductElevationPrepPartId") Equals _
						 ediProductElevationPrepPartEdiPositionRow.Field(Of Integer)("EdiProductElevationPrepPartId")
						 Where ediProductElevationRow.Field(Of Integer)("EdiProductId") = ediProductId AndAlso _
						 ediProductElevationPrepPartEdiPositionRow.Field(Of Integer)("EdiPositionId") = ediPositionId
						 Order By ediProductElevationPrepPartEdiPositionRow.Field(Of Integer)("EdiProductElevationPrepPartId")
						 Select ediProductElevationPrepPartEdiPositionRow.Field(Of String)("Value")

						If Utility.IsSomething(values) Then
							value = values.First
						End If
					End If

					'*** Check for a matching EDI position defined at the component level if a value was not found at the prep level
					If Utility.IsNothing(value) AndAlso Utility.IsNotNothing(ediProductElevationComponentEdiPosition) Then
						' Used only when the prep-part level gave nothing; this chain joins
						' through the elevation's components and takes the lowest component id
						' first.
						values = From ediProductElevationRow In ediProductElevation
						 Join ediProductElevationComponentRow In ediProductElevationComponent
						 On ediProductElevationRow.Field(Of Integer)("EdiProductElevationId") Equals _
						 ediProductElevationComponentRow.Field(Of Integer)("EdiProductElevationId")
						 Join ediProductElevationComponentEdiPositionRow In ediProductElevationComponentEdiPosition
						 On ediProductElevationComponentRow.Field(Of Integer)("EdiProductElevationComponentId") Equals _
						 ediProductElevationComponentEdiPositionRow.Field(Of Integer)("EdiProductElevationComponentId")
						 Where ediProductElevationRow.Field(Of Integer)("EdiProductId") = ediProductId AndAlso _
						 ediProductElevationComponentEdiPositionRow.Field(Of Integer)("EdiPositionId") = ediPositionId
						 Order By ediProductElevationComponentEdiPositionRow.Field(Of Integer)("EdiProductElevationComponentId")
						 Select ediProductElevationComponentEdiPositionRow.Field(Of String)("Value")

						If Utility.IsSomething(values) Then
							value = values.First
						End If
					End If

				' All three part types share one table and one lookup, with no broader level to
				' fall back to.
				Case ProductType.Part, ProductType.DPART, ProductType.FPART
					Dim values As IEnumerable(Of String)

					If Utility.IsNotNothing(ediProductPartEdiPosition) Then
						' A part's position rows join directly to the part rows; the lowest
						' EdiProductPartId among the product's parts decides the result.
						values = From ediProductPartRow In ediProductPart
						 Join ediProductPartEdiPositionRow In ediProductPartEdiPosition
						 On ediProductPartRow.Field(Of Integer)("EdiProductPartId") Equals _
						 ediProductPartEdiPositionRow.Field(Of Integer)("EdiProductPartId")
						 Where ediProductPartRow.Field(Of Integer)("EdiProductId") = ediProductId AndAlso _
						 ediProductPartEdiPositionRow.Field(Of Integer)("EdiPositionId") = ediPositionId
						 Order By ediProductPartEdiPositionRow.Field(Of Integer)("EdiProductPartId")
						 Select ediProductPartEdiPositionRow.Field(Of String)("Value")

						If Utility.IsSomething(values) Then
							value = values.First
						End If
					End If
			End Select
		End If

		' The default covers four cases: no match, a null Value cell, an unhandled product type,
		' and a missing position id. If defaultValue is itself Nothing, Nothing is returned and no
		' conversion runs.
		If Utility.IsNothing(value) Then value = defaultValue

		' Conversion applies to whichever source produced the text, whether a table value, the
		' NetSize "Y" or the default. MMToInches is the only converter handled; any other
		' converter returns the text unchanged.
		If Utility.IsSomething(value) AndAlso Utility.IsNotNothing(converter) Then
			Select Case converter
				Case Converter.MMToInches
					' Assigning Nothing to a Decimal in VB gives 0; the variable is passed to
					' IsDecimal along with the text.
					Dim mmValue As Decimal = Nothing
					' Only text that IsDecimal accepts is converted. Text it rejects is returned
					' unchanged, so a NetSize "Y" requested with MMToInches still comes back as
					' "Y".
					If Utility.IsDecimal(value, mmValue) Then
						' The converted result is stored back into the String variable, so callers
						' receive the inch figure as text.
						value = Utility.MillimetersToInches(mmValue)
					End If
			End Select
		End If

		' The result is the converted text, the unconverted text or Nothing, following the steps
		' above.
		Return value
	End Function

End Class
