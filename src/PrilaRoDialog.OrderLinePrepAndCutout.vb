' Builds the XML for prep and door cutout order lines by walking a tree of mapping rows.
' processOrderLineDataPrep handles door, frame and elevation preps, and processOrderLineDataCutout
' handles numbered door cutouts; both recurse the same way. A row with a handled
' SpecialProcessingId writes computed elements. A row with child mapping rows becomes a container
' that is filled by recursing over its children in Sort order and removed again if nothing was
' written. Any other row writes one leaf value, taken from its edi position or from its default.
' Values come from getValuePrep, getSpecialLocationFromTo and the form's edi prep tables, and the
' getValue overloads unpack a mapping row's columns into a six-argument getValue.
Imports System.Xml
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports System.Collections.Generic

Partial Public Class PrilaRoDialog
    Inherits System.Windows.Forms.Form

#Region "Order Line Processing Methods"

    ''' <summary>
    ''' Writes the XML for one mapping row, and recursively for its descendants, under element for
    ''' the prep identified by ediProductPrepId. productType picks which prep and prep-position
    ''' tables are read, and mfg is passed unchanged into each recursive call.
    ''' </summary>
    Private Sub processOrderLineDataPrep(ByVal xmlDoc As XmlDocument,
                                         ByVal element As XmlElement,
                                         ByVal mappingRow As DataRow,
                                         ByVal ediProductPrepId As Integer,
                                         ByVal productType As ProductType,
                                         ByVal mfg As String)

        ' Rows marked Prep, or with no special processing, skip this block and fall through to the
        ' container or leaf branches below. Special processing values not listed in the Select
        ' write nothing.
        If Utility.IsNotNothing(mappingRow, Me.SpecialProcessingIdColName) AndAlso CType(mappingRow(Me.SpecialProcessingIdColName), SpecialProcessing) <> SpecialProcessing.Prep Then
            Select Case CType(mappingRow(Me.SpecialProcessingIdColName), SpecialProcessing)
                ' PrepLeafFlag rows deliberately produce no output.
                Case SpecialProcessing.PrepLeafFlag
                Case SpecialProcessing.PrepQuantity
                    Dim prepQuantity As Integer = 1
                    ' prepQuantity is read from edi position 2170 of this prep.
                    Dim prepQuantityValue As String = Me.getValuePrep(2170, ediProductPrepId, Nothing, productType)
                    ' A missing or non-integer value counts as 1, so the line quantity is never
                    ' multiplied by zero because of unparsable text.
                    If Not Utility.IsInteger(prepQuantityValue, prepQuantity, False) Then
                        prepQuantity = 1
                    End If
                    ' The result is prepQuantity times the Quantity of the ediProductDoorPrep row
                    ' with this id, and that Quantity falls back to "1". For example, a position
                    ' value of "2" and a Quantity of 3 write "6", and a value of "abc" with a
                    ' Quantity of 3 writes "3".
                    XmlHelper.AddTextElement(xmlDoc, element, mappingRow(Me.TagNameColName).ToString(), (prepQuantity * CType(Utility.GetValue(Me.ediProductDoorPrep, "Quantity", 1, "EdiProductDoorPrepId = " & ediProductPrepId.ToString, Nothing, "1"), Integer)).ToString, Utility.GetValue(mappingRow, "DefaultValue"))
                Case SpecialProcessing.PrepSDILocation
                    ' For any other product type nothing is written.
                    If productType = ProductType.Door OrElse productType = ProductType.Frame OrElse productType = ProductType.Elevation Then
                        ' The inner lookup of position 2171 runs first, and its result is passed
                        ' as the default argument of the position 2404 lookup.
                        XmlHelper.AddTextElement(xmlDoc, element, mappingRow(Me.TagNameColName).ToString(), Me.getValuePrep(2404, ediProductPrepId, Me.getValuePrep(2171, ediProductPrepId, Nothing, productType), productType))
                        Exit Sub
                    End If
                Case SpecialProcessing.SpecialLocation
                    If productType = ProductType.Door OrElse productType = ProductType.Frame OrElse productType = ProductType.Elevation Then
                        ' Starts at 0, but only a parse failure resets it to 1. A parsed 0 or a
                        ' negative number skips the loop entirely, so no location elements are
                        ' written.
                        Dim prepQuantity As Integer = 0

                        If Not Utility.IsInteger(Me.getValuePrep(2170, ediProductPrepId, Nothing, productType), prepQuantity, False) Then
                            prepQuantity = 1
                        End If
                        If prepQuantity > 0 Then
                            ' Each pass i checks its own fixed set of edi position ids. Passes
                            ' above 8 have no set, so the list stays Nothing and nothing is
                            ' written for them.
                            For i As Integer = 1 To prepQuantity
                                Dim ediPrepEdiPositionIdList As List(Of Integer) = Nothing
                                Select Case i
                                    Case 1
                                        ' The source table follows productType: the door table for
                                        ' Door, the frame component table for Frame, and otherwise
                                        ' the elevation part table. The query scans every row of
                                        ' that table for the listed ids, and Distinct makes each
                                        ' id appear once even if several rows carry it.
                                        ediPrepEdiPositionIdList = (From ediPrepEdiPositionRow In Utility.IIf(Of DataTable)(productType = ProductType.Door, Me.ediProductDoorPrepEdiPosition, Utility.IIf(Of DataTable)(productType = ProductType.Frame, Me.ediProductFrameComponentPrepEdiPosition, Me.ediProductElevationPrepPartEdiPosition)).AsEnumerable() Where ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3321 Or ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3324 Or ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3333 Or ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3334 Or ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3335 Select ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName)).Distinct.ToList
                                    Case 2
                                        ediPrepEdiPositionIdList = (From ediPrepEdiPositionRow In Utility.IIf(Of DataTable)(productType = ProductType.Door, Me.ediProductDoorPrepEdiPosition, Utility.IIf(Of DataTable)(productType = ProductType.Frame, Me.ediProductFrameComponentPrepEdiPosition, Me.ediProductElevationPrepPartEdiPosition)).AsEnumerable() Where ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3322 Or ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3325 Or ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3338 Or ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3339 Or ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3340 Select ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName)).Distinct.ToList
                                    Case 3
                                        ediPrepEdiPositionIdList = (From ediPrepEdiPositionRow In Utility.IIf(Of DataTable)(productType = ProductType.Door, Me.ediProductDoorPrepEdiPosition, Utility.IIf(Of DataTable)(productType = ProductType.Frame, Me.ediProductFrameComponentPrepEdiPosition, Me.ediProductElevationPrepPartEdiPosition)).AsEnumerable() Where ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3323 Or ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3326 Or ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3343 Or ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3344 Or ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3345 Select ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName)).Distinct.ToList
                                    Case 4
                                        ediPrepEdiPositionIdList = (From ediPrepEdiPositionRow In Utility.IIf(Of DataTable)(productType = ProductType.Door, Me.ediProductDoorPrepEdiPosition, Utility.IIf(Of DataTable)(productType = ProductType.Frame, Me.ediProductFrameComponentPrepEdiPosition, Me.ediProductElevationPrepPartEdiPosition)).AsEnumerable() Where ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3346 Or ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 4134 Select ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName)).Distinct.ToList
                                    Case 5
                                        ediPrepEdiPositionIdList = (From ediPrepEdiPositionRow In Utility.IIf(Of DataTable)(productType = ProductType.Door, Me.ediProductDoorPrepEdiPosition, Utility.IIf(Of DataTable)(productType = ProductType.Frame, Me.ediProductFrameComponentPrepEdiPosition, Me.ediProductElevationPrepPartEdiPosition)).AsEnumerable() Where ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3367 Or ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3368 Select ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName)).Distinct.ToList
                                    Case 6
                                        ediPrepEdiPositionIdList = (From ediPrepEdiPositionRow In Utility.IIf(Of DataTable)(productType = ProductType.Door, Me.ediProductDoorPrepEdiPosition, Utility.IIf(Of DataTable)(productType = ProductType.Frame, Me.ediProductFrameComponentPrepEdiPosition, Me.ediProductElevationPrepPartEdiPosition)).AsEnumerable() Where ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3407 Or ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3408 Select ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName)).Distinct.ToList
                                    Case 7
                                        ediPrepEdiPositionIdList = (From ediPrepEdiPositionRow In Utility.IIf(Of DataTable)(productType = ProductType.Door, Me.ediProductDoorPrepEdiPosition, Utility.IIf(Of DataTable)(productType = ProductType.Frame, Me.ediProductFrameComponentPrepEdiPosition, Me.ediProductElevationPrepPartEdiPosition)).AsEnumerable() Where ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3437 Or ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3438 Select ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName)).Distinct.ToList
                                    Case 8
                                        ediPrepEdiPositionIdList = (From ediPrepEdiPositionRow In Utility.IIf(Of DataTable)(productType = ProductType.Door, Me.ediProductDoorPrepEdiPosition, Utility.IIf(Of DataTable)(productType = ProductType.Frame, Me.ediProductFrameComponentPrepEdiPosition, Me.ediProductElevationPrepPartEdiPosition)).AsEnumerable() Where ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3483 Or ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3484 Select ediPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName)).Distinct.ToList
                                End Select
                                ' Writes output only when Utility.IsSomething accepts the list.
                                ' Each matching position id then gets its own sibling element that
                                ' carries the mapping row's tag.
                                If Utility.IsSomething(ediPrepEdiPositionIdList) Then
                                    For Each ediPrepEdiPositionId As Integer In ediPrepEdiPositionIdList
                                        Dim specialLocationElement As XmlElement = xmlDoc.AddElement(element, mappingRow(Me.TagNameColName).ToString)
                                        ' The Key becomes the From text and the Value becomes the
                                        ' To text of this location.
                                        Dim fromToKVP = getSpecialLocationFromTo(ediPrepEdiPositionId)
                                        xmlDoc.AddTextElement(specialLocationElement, "From", fromToKVP.Key)
                                        xmlDoc.AddTextElement(specialLocationElement, "To", fromToKVP.Value)
                                        ' Use the prep dimension when the edi position is in mm's
                                        xmlDoc.AddTextElement(specialLocationElement, "Dimension", Me.getValuePrep(ediPrepEdiPositionId, ediProductPrepId, Converter.MMToInches, "0", productType))
                                    Next
                                End If
                            Next
                            ' Returning here keeps the location rows from reaching any other
                            ' output. For types other than Door, Frame or Elevation, control
                            ' leaves the Select and the method ends with nothing written.
                            Exit Sub
                        End If
                    End If

            End Select

        ElseIf mappingRow.Table.ChildRelations.Count > 0 AndAlso Utility.IsSomething(mappingRow.GetChildRows(mappingRow.Table.ChildRelations(0))) Then
            'loop through and process all of the mapping children only if there is at least one value inside of a mapping descendant.
            Dim childElement As XmlElement = xmlDoc.AddElement(element, mappingRow(Me.TagNameColName).ToString)

            ' Children are processed in ascending order of the Sort column, so that column must
            ' hold an integer in every child row. Field(Of Integer) cannot read a DBNull into an
            ' Integer.
            For Each row As DataRow In mappingRow.GetChildRows(mappingRow.Table.ChildRelations(0)).OrderBy(Function(o) o.Field(Of Integer)(Me.SortColName))
                Me.processOrderLineDataPrep(xmlDoc, childElement, row, ediProductPrepId, productType, mfg)
            Next
            ' The container element is added before recursing and removed again if no descendant
            ' wrote anything, so empty tags never reach the output.
            If Not childElement.HasChildNodes Then
                element.RemoveChild(childElement)
            End If
        Else
            ' A leaf with a positive EdiPositionId reads its value from the current prep row.
            ' Otherwise it writes its default value, or nothing when it has no default.
            If Utility.IsNotNothing(mappingRow, Me.EdiPositionIdColName) AndAlso mappingRow.Field(Of Integer)(Me.EdiPositionIdColName) > 0 Then
                Select Case productType
                    Case ProductType.Door
                        ' Select must find the row for ediProductPrepId. An empty result array
                        ' would make the (0) index throw.
                        XmlHelper.AddTextElement(xmlDoc, element, mappingRow(Me.TagNameColName).ToString(), Me.getValuePrep(mappingRow, Me.ediProductDoorPrep.Select("EdiProductDoorPrepId = " & ediProductPrepId.ToString(), "", DataViewRowState.CurrentRows)(0), productType))
                    Case ProductType.Frame
                        ' The same lookup is made against the frame component prep table, keyed by
                        ' EdiProductFrameComponentPrepId.
                        XmlHelper.AddTextElement(xmlDoc, element, mappingRow(Me.TagNameColName).ToString(), Me.getValuePrep(mappingRow, Me.ediProductFrameComponentPrep.Select("EdiProductFrameComponentPrepId = " & ediProductPrepId.ToString(), "", DataViewRowState.CurrentRows)(0), productType))
                    Case ProductType.Elevation
                        ' The same lookup is made against the elevation prep part table, keyed by
                        ' EdiProductElevationPrepPartId.
                        XmlHelper.AddTextElement(xmlDoc, element, mappingRow(Me.TagNameColName).ToString(), Me.getValuePrep(mappingRow, Me.ediProductElevationPrepPart.Select("EdiProductElevationPrepPartId = " & ediProductPrepId.ToString(), "", DataViewRowState.CurrentRows)(0), productType))
                End Select
            ElseIf Utility.IsNotNothing(mappingRow, Me.DefaultValueColName) Then
                ' The default text is written as is, with no conversion.
                XmlHelper.AddTextElement(xmlDoc, element, mappingRow(Me.TagNameColName).ToString(), mappingRow(Me.DefaultValueColName).ToString)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Door-only counterpart of processOrderLineDataPrep for one numbered cutout of the door prep
    ''' ediProductDoorPrepId. cutout selects which edi positions are read. It recurses through the
    ''' mapping tree the same way, with the same container and leaf rules.
    ''' </summary>
    Private Sub processOrderLineDataCutout(ByVal xmlDoc As XmlDocument,
                                           ByVal element As XmlElement,
                                           ByVal mappingRow As DataRow,
                                           ByVal ediProductDoorPrepId As Integer,
                                           ByVal cutout As Integer)

        ' Rows marked Cutout, or with no special processing, fall through to the container or leaf
        ' branches below.
        If Utility.IsNotNothing(mappingRow, Me.SpecialProcessingIdColName) AndAlso CType(mappingRow(Me.SpecialProcessingIdColName), SpecialProcessing) <> SpecialProcessing.Cutout Then
            ' Remains 0 when neither the special processing value nor the cutout number maps to a
            ' position, and in that case nothing is written.
            Dim cutoutEdiPositionId As Integer = 0
            ' Only Height and Width convert from millimetres to inches. All other cutout values
            ' are read without conversion.
            Dim targetConverter As Converter = Converter.None

            Select Case CType(mappingRow(Me.SpecialProcessingIdColName), SpecialProcessing)
                Case SpecialProcessing.CutoutType
                    ' This mapping is not a fixed offset. Cutout 1 to 4 map to 2342, 2343, 2345
                    ' and 2346, and any other cutout number maps to nothing.
                    Select Case cutout
                        Case 1
                            cutoutEdiPositionId = 2342
                        Case 2
                            cutoutEdiPositionId = 2343
                        Case 3
                            cutoutEdiPositionId = 2345
                        Case 4
                            cutoutEdiPositionId = 2346
                    End Select
                Case SpecialProcessing.Height
                    ' The offsets assume a cutout numbered from 1. For example, cutout 2 reads
                    ' position 2222 for height and 2230 for width.
                    cutoutEdiPositionId = 2220 + cutout
                    targetConverter = Converter.MMToInches

                Case SpecialProcessing.Width
                    cutoutEdiPositionId = 2228 + cutout
                    targetConverter = Converter.MMToInches

                ' Each of these four offsets works the same way. For example, cutout 3 reads 2299
                ' for lite style, 2303 for window kit type, 2364 for louver type and 2291 for
                ' surround.
                Case SpecialProcessing.CutoutLiteStyle
                    cutoutEdiPositionId = 2296 + cutout
                Case SpecialProcessing.CutoutWindowKitType
                    cutoutEdiPositionId = 2300 + cutout
                Case SpecialProcessing.CutoutLouverType
                    cutoutEdiPositionId = 2361 + cutout
                Case SpecialProcessing.CutoutSurround
                    cutoutEdiPositionId = 2288 + cutout
                Case SpecialProcessing.CutoutWindowPocketSize
                    ' This is an explicit table, like CutoutType: cutout 1 to 4 map to 2347, 2348,
                    ' 2352 and 2353.
                    Select Case cutout
                        Case 1
                            cutoutEdiPositionId = 2347
                        Case 2
                            cutoutEdiPositionId = 2348
                        Case 3
                            cutoutEdiPositionId = 2352
                        Case 4
                            cutoutEdiPositionId = 2353
                    End Select
                Case SpecialProcessing.SpecialLocation
                    Dim ediPrepEdiPositionIdList As List(Of Integer) = Nothing

                    ' Each cutout from 1 to 4 has its own set of ids, and any other cutout leaves
                    ' the list Nothing. Only the door prep position table is scanned, and Distinct
                    ' removes repeated ids.
                    Select Case cutout
                        Case 1
                            ediPrepEdiPositionIdList = (From ediProductDoorPrepEdiPositionRow In Me.ediProductDoorPrepEdiPosition.AsEnumerable() Where ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2342 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2343 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2344 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2345 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2346 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2347 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2348 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2349 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2350 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2351 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2352 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2353 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2354 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2589 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2590 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2591 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2592 Select ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName)).Distinct.ToList
                        Case 2
                            ediPrepEdiPositionIdList = (From ediProductDoorPrepEdiPositionRow In Me.ediProductDoorPrepEdiPosition.AsEnumerable() Where ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2372 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2373 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2376 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2377 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2380 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2381 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2384 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2385 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2388 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2389 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2392 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2393 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2613 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2614 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2615 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2616 Select ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName)).Distinct.ToList
                        Case 3
                            ediPrepEdiPositionIdList = (From ediProductDoorPrepEdiPositionRow In Me.ediProductDoorPrepEdiPosition.AsEnumerable() Where ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2403 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2404 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2405 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2408 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2409 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2412 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2413 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2416 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2417 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2420 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2421 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3417 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3418 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3419 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3420 Select ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName)).Distinct.ToList
                        Case 4
                            ediPrepEdiPositionIdList = (From ediProductDoorPrepEdiPositionRow In Me.ediProductDoorPrepEdiPosition.AsEnumerable() Where ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2434 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2435 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2436 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2439 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2440 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2443 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2444 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2447 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2448 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2451 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 2452 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3422 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3423 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3424 Or ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName) = 3425 Select ediProductDoorPrepEdiPositionRow.Field(Of Integer)(Me.EdiPositionIdColName)).Distinct.ToList
                    End Select
                    If Utility.IsSomething(ediPrepEdiPositionIdList) Then
                        For Each ediPrepEdiPositionId As Integer In ediPrepEdiPositionIdList
                            ' One element per position id found, each carrying From and To from
                            ' getSpecialLocationFromTo.
                            Dim specialLocationElement As XmlElement = xmlDoc.AddElement(element, mappingRow(Me.TagNameColName).ToString)
                            Dim fromToKVP = getSpecialLocationFromTo(ediPrepEdiPositionId)
                            xmlDoc.AddTextElement(specialLocationElement, "From", fromToKVP.Key)
                            xmlDoc.AddTextElement(specialLocationElement, "To", fromToKVP.Value)
                            ' The Dimension is read for this door prep, converted from millimetres
                            ' to inches, and falls back to "0".
                            xmlDoc.AddTextElement(specialLocationElement, "Dimension", Me.getValuePrep(ediPrepEdiPositionId, ediProductDoorPrepId, Converter.MMToInches, "0", ProductType.Door))
                        Next
                    End If
                    ' Location rows end here, whether or not any position matched, so they never
                    ' reach the single-value write below.
                    Exit Sub
            End Select

            If cutoutEdiPositionId > 0 Then
                ' Writes one value for the chosen position, applying the converter chosen above
                ' and passing no default.
                XmlHelper.AddTextElement(xmlDoc, element, mappingRow(Me.TagNameColName).ToString(), Me.getValuePrep(cutoutEdiPositionId, ediProductDoorPrepId, targetConverter, Nothing, ProductType.Door))
                Exit Sub
            End If
        ElseIf mappingRow.Table.ChildRelations.Count > 0 AndAlso Utility.IsSomething(mappingRow.GetChildRows(mappingRow.Table.ChildRelations(0))) Then
            'loop through and process all of the mapping children only if there is at least one value inside of a mapping descendant.
            Dim childElement As XmlElement = xmlDoc.AddElement(element, mappingRow(Me.TagNameColName).ToString)

            ' Recurses with the same prep id and cutout number, so every descendant reads the same
            ' cutout. Children are processed in Sort order.
            For Each row As DataRow In mappingRow.GetChildRows(mappingRow.Table.ChildRelations(0)).OrderBy(Function(o) o.Field(Of Integer)(Me.SortColName))
                Me.processOrderLineDataCutout(xmlDoc, childElement, row, ediProductDoorPrepId, cutout)
            Next
            ' Empty containers are removed, exactly as in the prep walk.
            If Not childElement.HasChildNodes Then
                element.RemoveChild(childElement)
            End If
        Else
            If Utility.IsNotNothing(mappingRow, Me.EdiPositionIdColName) AndAlso mappingRow.Field(Of Integer)(Me.EdiPositionIdColName) > 0 Then
                ' A leaf always reads the door prep row, which must exist for
                ' ediProductDoorPrepId, or the (0) index throws.
                XmlHelper.AddTextElement(xmlDoc, element, mappingRow(Me.TagNameColName).ToString(), Me.getValuePrep(mappingRow, Me.ediProductDoorPrep.Select("EdiProductDoorPrepId = " & ediProductDoorPrepId.ToString(), "", DataViewRowState.CurrentRows)(0), ProductType.Door))
            ElseIf Utility.IsNotNothing(mappingRow, Me.DefaultValueColName) Then
                ' Falls back to the mapping row's default text when the row has no positive edi
                ' position.
                XmlHelper.AddTextElement(xmlDoc, element, mappingRow(Me.TagNameColName).ToString(), mappingRow(Me.DefaultValueColName).ToString)
            End If
        End If

    End Sub

#End Region

#Region "Get Value Methods"

    ''' <summary>
    ''' Entry point for a mapping row and a data row. It resolves the row's default and passes it to
    ''' the four-argument overload, which adds the rest of the mapping settings.
    ''' </summary>
    Private Function getValue(ByVal mappingRow As DataRow,
                              ByVal dr As DataRow,
                              ByVal productType As ProductType) As String

        Dim defaultValue As String = Nothing
        ' The default stays Nothing unless Utility.IsSomething accepts the DefaultValue column.
        If Utility.IsSomething(mappingRow, Me.DefaultValueColName) Then
            defaultValue = mappingRow(Me.DefaultValueColName).ToString
        End If

        Return Me.getValue(mappingRow, dr, defaultValue, productType)

    End Function

    ''' <summary>
    ''' Reads the special processing and converter settings from the mapping row, then hands
    ''' everything to the six-argument getValue.
    ''' </summary>
    Private Function getValue(ByVal mappingRow As DataRow,
                              ByVal dr As DataRow,
                              ByVal defaultValue As String,
                              ByVal productType As ProductType) As String

        ' Both start as None, so a mapping row that leaves these columns empty is read without
        ' special handling or unit conversion.
        Dim specialProcessing As SpecialProcessing = SpecialProcessing.None
        Dim converter As Converter = Converter.None

        ' The stored column value is cast directly to the enum, so it must be one of the
        ' SpecialProcessing values.
        If Utility.IsNotNothing(mappingRow, Me.SpecialProcessingIdColName) Then
            specialProcessing = CType(mappingRow(Me.SpecialProcessingIdColName), SpecialProcessing)
        End If

        If Utility.IsNotNothing(mappingRow, Me.ConverterColName) Then
            converter = CType(mappingRow(Me.ConverterColName), Converter)
        End If

        ' EdiPositionId is read as a nullable Integer, so an empty column is passed on as Nothing
        ' rather than throwing. The data row must carry an integer EdiProductId column.
        Return Me.getValue(mappingRow.Field(Of Integer?)(Me.EdiPositionIdColName), dr.Field(Of Integer)("EdiProductId"), specialProcessing, converter, defaultValue, productType)

    End Function

    ''' <summary>
    ''' Shortcut for a caller that already knows the position and product ids. It passes None for
    ''' both special processing and conversion.
    ''' </summary>
    Private Function getValue(ByVal ediPositionId As Integer?,
                              ByVal ediProductId As Integer,
                              ByVal defaultValue As String,
                              ByVal productType As ProductType) As String

        Return Me.getValue(ediPositionId, ediProductId, SpecialProcessing.None, Converter.None, defaultValue, productType)

    End Function

#End Region

End Class
