' Builds the XML for one order line item from a single EDI mapping row. A row with a
' special-processing id runs the matching rule below. A row without one does one of three things:
' it recurses into its child mapping rows under a new wrapper element, reads a mapped value for
' its EDI position, or writes its default. Recursion runs in sort order, and prep and cutout
' expansion is handed to processOrderLineDataPrep and processOrderLineDataCutout, so every call
' shares the same XmlDocument and parent element. Data comes from DataTables held on the form: the
' door, frame, elevation and part tables, their component, prep and position tables, and the
' purchase order opening tables. Rows in them are located by the ediProductId argument. Width and
' height columns pass through MillimetersToInches before they are written.
Imports System.Xml
Partial Public Class PrilaRoDialog
  Inherits System.Windows.Forms.Form

  '***************************************************************************
  ' Method Name: processOrderLineData
  ' Description: Processes EDI mapping for a single sales list item
  '***************************************************************************
  Private Sub processOrderLineData(xmlDoc As XmlDocument,
                                   element As XmlElement,
                                   mappingRow As DataRow,
                                   ediProductId As Integer,
                                   row As DataRow,
                                   productType As ProductType)

    'If special processing is defined for line data, then process it
    If (IsNotNothing(mappingRow, SpecialProcessingIdColName)) Then

      ' The id column's boxed value is unboxed straight to the SpecialProcessing enum, so the
      ' column must hold the enum's underlying integer type. An id that matches no Case below
      ' falls out of the Select without writing anything, because there is no Case Else.
      Select Case DirectCast(mappingRow(SpecialProcessingIdColName), SpecialProcessing)

        'Special Processing 1: Door Opening type
        Case SpecialProcessing.OpeningType
          ' Any product type first tries the 835 lookup, and a non-empty result is written as it
          ' stands. Only a door falls through to the opening tables when that lookup is empty.
          ' Frames, elevations and parts with no 835 value write no tag for this mapping row.
          Dim openingType As String = getValue(835, ediProductId, Nothing, productType)
          If (IsSomething(openingType)) Then
            XmlHelper.AddTextElement(xmlDoc, element, mappingRow(TagNameColName).ToString, openingType)
          ElseIf (productType = ProductType.Door) Then
            'Is pair base on number of openings
            Dim isPair As Boolean = False
            ' The opening fallback needs the purchase order opening table. When that table is
            ' Nothing, isPair stays False, and the isPair guard below means no tag is written.
            If (IsNotNothing(purchaseOrderDetailOpening)) Then
              Dim purchaseOrderDetailOpeningRows As DataRow() = CurrentRows(purchaseOrderDetailOpening)
              Dim openingRows As DataRow() = CurrentRows(opening)
              ' Inner-joins purchase order detail openings to openings on OpeningId, keeps pairs
              ' whose detail row carries this EdiProductId, and takes only the first. A product
              ' linked to several openings therefore reports the first in row order. The same
              ' join, filter and Take(1) shape is repeated in the ActiveLeafFlag, Width, Height,
              ' OverallWidth and OverallHeight cases, so a change to how an opening is chosen must
              ' be made in all six places.
              Dim openingList = (From purchaseOrderDetailOpeningRow In purchaseOrderDetailOpeningRows
                                 Join openingRow In openingRows
                                 On purchaseOrderDetailOpeningRow.Field(Of Integer)("OpeningId") _
                                        Equals openingRow.Field(Of Integer)("OpeningId")
                                 Select New With {
                                   .purchaseOrderDetailOpeningRow = purchaseOrderDetailOpeningRow,
                                   .openingRow = openingRow
                                 }) _
                             .Where(Function(e) ediProductId = e.purchaseOrderDetailOpeningRow.Field(Of Integer)("EdiProductId")) _
                             .Take(1)
              ' Projects the single joined pair onto the opening row's IsPair flag and OpeningType
              ' text. The LINQ query is deferred, so the DataTables are read only when the check
              ' and indexing below enumerate it.
              Dim openingTypes = openingList.Select(Function(e) New With {
                                                      .IsPair = e.openingRow.Field(Of Boolean)("IsPair"),
                                                      .OpeningType = e.openingRow.Field(Of String)("OpeningType")
                                                    })
              ' Both values come from the first projected element. When no opening matches this
              ' product, isPair stays False and openingType keeps whatever the 835 lookup
              ' returned.
              If (IsSomething(openingTypes)) Then
                isPair = openingTypes(0).IsPair
                openingType = openingTypes(0).OpeningType
              End If
            End If
            ' Only a paired opening produces the tag. Its value is "E" when the opening type is
            ' exactly "DE" and "D" for any other type, including an empty one. Example: IsPair
            ' True with OpeningType "DE" writes "E", and IsPair True with any other type writes
            ' "D". A single opening, or no opening found, leaves the tag out entirely.
            If (isPair) Then
              XmlHelper.AddTextElement(xmlDoc,
                                       element,
                                       mappingRow(TagNameColName).ToString,
                                       IIf(isPair, IIf(IsSomething(openingType) AndAlso openingType = "DE", "E", "D"), ""))
            End If
          End If

        'Special Processing 2: Door Opening active status
        Case SpecialProcessing.ActiveLeafFlag
          ' Applies to doors, frames and elevations only, so parts write nothing for this mapping
          ' row. For the other three types the tag is always written, even when no opening is
          ' linked.
          If (IsIn(productType, ProductType.Door, ProductType.Frame, ProductType.Elevation)) Then
            Dim isPair As Boolean = False
            ' active starts True but matters only once an opening is found, because the output
            ' expression below tests isPair before it looks at active.
            Dim active As Boolean = True
            If (IsNotNothing(purchaseOrderDetailOpening)) Then
              Dim purchaseOrderDetailOpeningRows As DataRow() = CurrentRows(purchaseOrderDetailOpening)
              Dim openingRows As DataRow() = CurrentRows(opening)
              ' Same first-matching-opening lookup as the OpeningType case. Here the pair flag
              ' comes from the opening row, while the active flag comes from the purchase order
              ' detail opening row. The two flags can therefore differ from order to order for the
              ' same opening.
              Dim openingList = (From purchaseOrderDetailOpeningRow In purchaseOrderDetailOpeningRows
                                 Join openingRow In openingRows
                                 On purchaseOrderDetailOpeningRow.Field(Of Integer)("OpeningId") _
                                        Equals openingRow.Field(Of Integer)("OpeningId")
                                 Select New With {
                                   .purchaseOrderDetailOpeningRow = purchaseOrderDetailOpeningRow,
                                   .openingRow = openingRow
                                 }) _
                             .Where(Function(e) ediProductId = e.purchaseOrderDetailOpeningRow.Field(Of Integer)("EdiProductId")) _
                             .Take(1)
              Dim isPairActives = openingList.Select(Function(e) New With {
                                                        .IsPair = e.openingRow.Field(Of Boolean)("IsPair"),
                                                        .IsActive = e.purchaseOrderDetailOpeningRow.Field(Of Boolean)("Active")
                                                      })
              If (IsSomething(isPairActives)) Then
                isPair = isPairActives(0).IsPair
                active = isPairActives(0).IsActive
              End If
            End If
            ' Writes "TRUE" only when the opening is a pair and this line's detail row is marked
            ' Active; every other combination passes an empty string. Example: IsPair True with
            ' Active False gives "", and IsPair False with Active True also gives "", because
            ' If(isPair, active, False) yields False without looking at active.
            XmlHelper.AddTextElement(xmlDoc,
                                     element,
                                     mappingRow(TagNameColName).ToString,
                                     IIf(If(isPair, active, False), "TRUE", ""))
          End If

        'Special Processing id #5: Door and Frame Opening Width
        Case SpecialProcessing.Width
          ' Doors and parts are skipped here; they use the NominalWidth and NetWidth cases
          ' instead. Frames and elevations always write the tag, starting from the text "0", which
          ' is also passed as AddTextElement's last argument.
          If (IsIn(productType, ProductType.Frame, ProductType.Elevation)) Then
            Dim prepDoorWidth As String = "0"
            Dim width As Decimal = 0
            Select Case productType
              Case ProductType.Frame
                Dim height As Decimal = 0
                ' Height is read only to decide whether the frame's width may be reported, and
                ' IsDecimal's result for it is ignored, so an unparsable height leaves the local
                ' at its starting 0. Each Utility.GetValue call filters ediProductFrame on the
                ' integer EdiProductId and passes "0" as its last argument.
                IsDecimal(Utility.GetValue(ediProductFrame, "Height", 1, "EdiProductId = " & ediProductId.ToString, Nothing, "0"), height)
                If (IsDecimal(Utility.GetValue(ediProductFrame, "Width", 1, "EdiProductId = " & ediProductId.ToString, Nothing, "0"), width)) Then
                  ' A frame's width is converted only when the 2408 lookup returns something or
                  ' the frame has a positive height; otherwise the tag carries "0". Example: width
                  ' 900 and height 2100 converts the 900. Width 900, height 0 and no 2408 value
                  ' writes "0" here, and the Height case below then reports the 900 in the height
                  ' tag instead.
                  If (IsSomething(getValue(2408, ediProductId, Nothing, productType)) OrElse height > 0) Then
                    prepDoorWidth = MillimetersToInches(width)
                  End If
                End If
              ' Elevations take their width from the first linked opening's FrameWidth column
              ' rather than from the elevation product table, and they keep "0" when there is no
              ' opening table or no match.
              Case ProductType.Elevation
                If (IsNotNothing(purchaseOrderDetailOpening)) Then
                  Dim purchaseOrderDetailOpeningRows As DataRow() = CurrentRows(purchaseOrderDetailOpening)
                  Dim openingRows As DataRow() = CurrentRows(opening)
                  Dim openingList = (From purchaseOrderDetailOpeningRow In purchaseOrderDetailOpeningRows
                                     Join openingRow In openingRows
                                     On purchaseOrderDetailOpeningRow.Field(Of Integer)("OpeningId") _
                                            Equals openingRow.Field(Of Integer)("OpeningId")
                                     Select New With {
                                       .purchaseOrderDetailOpeningRow = purchaseOrderDetailOpeningRow,
                                       .openingRow = openingRow
                                     }) _
                                 .Where(Function(e) ediProductId = e.purchaseOrderDetailOpeningRow.Field(Of Integer)("EdiProductId")) _
                                 .Take(1)
                  ' FrameWidth is read with Field(Of Decimal), which is not nullable, so the first
                  ' matching opening row must hold a value in that column.
                  Dim openingWidths = openingList.Select(Function(e) e.openingRow.Field(Of Decimal)("FrameWidth"))
                  If (IsSomething(openingWidths)) Then
                    prepDoorWidth = MillimetersToInches(openingWidths(0))
                  End If
                End If
            End Select
            XmlHelper.AddTextElement(xmlDoc, element, mappingRow(TagNameColName).ToString, prepDoorWidth, "0")
          End If

        'Special Processing id #6: Door and Frame Opening Height
        Case SpecialProcessing.Height
          ' Mirror of the Width case: the same 2408 lookup and the same two frame columns decide
          ' which dimension goes into the height tag.
          If (IsIn(productType, ProductType.Frame, ProductType.Elevation)) Then
            Dim prepDoorHeight As String = "0"
            Dim height As Decimal = 0
            Select Case productType
              Case ProductType.Frame
                Dim width As Decimal = 0
                ' Neither IsDecimal result is checked here. The locals start at 0, and the test
                ' below treats a width or height that is not positive as absent.
                IsDecimal(Utility.GetValue(ediProductFrame, "Width", 1, "EdiProductId = " & ediProductId.ToString, Nothing, "0"), width)
                IsDecimal(Utility.GetValue(ediProductFrame, "Height", 1, "EdiProductId = " & ediProductId.ToString, Nothing, "0"), height)
                ' With no 2408 value, a positive width and no positive height, the frame's width
                ' is reported as its height. In every other case the height is converted, even
                ' when it is 0. Example: width 900, height 0 and no 2408 value writes the
                ' converted 900 here, while the Width case writes "0". Width 900 with height 2100
                ' writes the converted 2100 here and the converted 900 in the width tag.
                If (IsNotSomething(getValue(2408, ediProductId, Nothing, productType)) AndAlso width > 0 AndAlso height <= 0) Then
                  prepDoorHeight = MillimetersToInches(width)
                Else
                  prepDoorHeight = MillimetersToInches(height)
                End If
              ' Elevations read FrameHeight from the first linked opening, keeping "0" when the
              ' opening table is Nothing or no opening row carries this EdiProductId.
              Case ProductType.Elevation
                If (IsNotNothing(purchaseOrderDetailOpening)) Then
                  Dim purchaseOrderDetailOpeningRows As DataRow() = CurrentRows(purchaseOrderDetailOpening)
                  Dim openingRows As DataRow() = CurrentRows(opening)
                  Dim openingList = (From purchaseOrderDetailOpeningRow In purchaseOrderDetailOpeningRows
                                     Join openingRow In openingRows
                                     On purchaseOrderDetailOpeningRow.Field(Of Integer)("OpeningId") _
                                            Equals openingRow.Field(Of Integer)("OpeningId")
                                     Select New With {
                                       .purchaseOrderDetailOpeningRow = purchaseOrderDetailOpeningRow,
                                       .openingRow = openingRow
                                     }) _
                                 .Where(Function(e) ediProductId = e.purchaseOrderDetailOpeningRow.Field(Of Integer)("EdiProductId")) _
                                 .Take(1)
                  Dim openingHeights = openingList.Select(Function(e) e.openingRow.Field(Of Decimal)("FrameHeight"))
                  If (IsSomething(openingHeights)) Then
                    prepDoorHeight = MillimetersToInches(openingHeights(0))
                  End If
                End If
            End Select
            ' As with width, "0" is both the starting text and the extra argument, so a frame or
            ' elevation always gets a height tag once it reaches this point.
            XmlHelper.AddTextElement(xmlDoc, element, mappingRow(TagNameColName).ToString, prepDoorHeight, "0")
          End If

        'Special Processing id #7 and #8: Door Undersize Net Width and Nominal Width
        Case SpecialProcessing.NominalWidth, SpecialProcessing.NetWidth
          ' Nominal and net widths split on one lookup. getValue is called for 911 with
          ' SpecialProcessing.NetSize, Converter.None and a "Y"/"N" argument made from the door
          ' row's IsNetSize flag, whose read passes "False" as its last argument. A NominalWidth
          ' row writes only when the result is "N", and a NetWidth row only when it is "Y".
          ' Example: IsNetSize True with nothing else set gives "Y", so only the NetWidth tag
          ' appears.
          If (productType = ProductType.Door _
              AndAlso getValue(911, ediProductId, SpecialProcessing.NetSize, Converter.None,
                               IIf(CBool(Utility.GetValue(ediProductDoor, "IsNetSize", 1, "EdiProductId = " & ediProductId.ToString, "", "False")), "Y", "N"),
                               productType) _
              = IIf(DirectCast(mappingRow(SpecialProcessingIdColName), SpecialProcessing) = SpecialProcessing.NominalWidth, "N", "Y")) Then
            Dim width As String = "0"
            Dim fwidth As Decimal = 0
            ' Both width tags report the same door Width column converted to inches; only the test
            ' above decides which tag carries it. A non-numeric width keeps the "0" starting text.
            If (IsDecimal(Utility.GetValue(ediProductDoor, "Width", 1, "EdiProductId = " & ediProductId.ToString, Nothing, "0"), fwidth)) Then
              width = MillimetersToInches(fwidth)
            End If
            XmlHelper.AddTextElement(xmlDoc, element, mappingRow(TagNameColName).ToString, width, "0")
          End If

        'Special Processing id #9 and #10: Door Undersize Net Height and Nominal Height
        Case SpecialProcessing.NominalHeight, SpecialProcessing.NetHeight
          ' Same split as the widths: NominalHeight wants the 911 lookup to return "N" and
          ' NetHeight wants "Y". The extra argument is again derived from the door row's IsNetSize
          ' flag.
          If (productType = ProductType.Door _
              AndAlso getValue(911, ediProductId, SpecialProcessing.NetSize, Converter.None,
                               IIf(CBool(Utility.GetValue(ediProductDoor, "IsNetSize", 1, "EdiProductId = " & ediProductId.ToString, "", "False")), "Y", "N"),
                               productType) _
              = IIf(DirectCast(mappingRow(SpecialProcessingIdColName), SpecialProcessing) = SpecialProcessing.NominalHeight, "N", "Y")) Then
            Dim height As String = "0"
            Dim fheight As Decimal = 0
            ' Both height tags read the single door Height column and convert it to inches,
            ' falling back to "0" when the value does not parse as a decimal.
            If (IsDecimal(Utility.GetValue(ediProductDoor, "Height", 1, "EdiProductId = " & ediProductId.ToString, Nothing, "0"), fheight)) Then
              height = MillimetersToInches(fheight)
            End If
            XmlHelper.AddTextElement(xmlDoc, element, mappingRow(TagNameColName).ToString, height, "0")
          End If

        'Special Processing 43: Frame Opening Width
        Case SpecialProcessing.OverallWidth
          ' Unlike the Width case, frames here also take their width from the linked opening's
          ' FrameWidth rather than from the frame product table. A frame with no matching opening
          ' row therefore writes "0" even when its own Width is set.
          If (IsIn(productType, ProductType.Frame, ProductType.Elevation)) Then
            Dim frameWidth As String = "0"
            ' A missing purchase order opening table still produces the tag, carrying the "0"
            ' starting text.
            If (IsNotNothing(purchaseOrderDetailOpening)) Then
              Dim purchaseOrderDetailOpeningRows As DataRow() = CurrentRows(purchaseOrderDetailOpening)
              Dim openingRows As DataRow() = CurrentRows(opening)
              Dim openingList = (From purchaseOrderDetailOpeningRow In purchaseOrderDetailOpeningRows
                                 Join openingRow In openingRows
                                 On purchaseOrderDetailOpeningRow.Field(Of Integer)("OpeningId") _
                                        Equals openingRow.Field(Of Integer)("OpeningId")
                                 Select New With {
                                   .purchaseOrderDetailOpeningRow = purchaseOrderDetailOpeningRow,
                                   .openingRow = openingRow
                                 }) _
                                  .Where(Function(e) ediProductId = e.purchaseOrderDetailOpeningRow.Field(Of Integer)("EdiProductId")) _
                                  .Take(1)
              ' Selects only FrameWidth from the first matching opening; the join and filter above
              ' are the same as in the Width case's elevation branch.
              Dim frameWidths = openingList.Select(Function(e) e.openingRow.Field(Of Decimal)("FrameWidth"))
              If (IsSomething(frameWidths)) Then
                frameWidth = MillimetersToInches(frameWidths(0))
              End If
            End If
            XmlHelper.AddTextElement(xmlDoc, element, mappingRow(TagNameColName).ToString, frameWidth, "0")
          End If

        'Special Processing 44: Frame Opening Height
        Case SpecialProcessing.OverallHeight
          ' Height counterpart of OverallWidth. Both frames and elevations read FrameHeight from
          ' the first linked opening, and "0" is written when none is found.
          If (IsIn(productType, ProductType.Frame, ProductType.Elevation)) Then
            Dim frameHeight As String = "0"
            If (IsNotNothing(purchaseOrderDetailOpening)) Then
              Dim purchaseOrderDetailOpeningRows As DataRow() = CurrentRows(purchaseOrderDetailOpening)
              Dim openingRows As DataRow() = CurrentRows(opening)
              Dim openingList = (From purchaseOrderDetailOpeningRow In purchaseOrderDetailOpeningRows
                                 Join openingRow In openingRows
                                 On purchaseOrderDetailOpeningRow.Field(Of Integer)("OpeningId") _
                                        Equals openingRow.Field(Of Integer)("OpeningId")
                                 Select New With {
                                   .purchaseOrderDetailOpeningRow = purchaseOrderDetailOpeningRow,
                                   .openingRow = openingRow
                                 }) _
                                  .Where(Function(e) ediProductId = e.purchaseOrderDetailOpeningRow.Field(Of Integer)("EdiProductId")) _
                                  .Take(1)
              Dim frameHeights = openingList.Select(Function(e) e.openingRow.Field(Of Decimal)("FrameHeight"))
              If (IsSomething(frameHeights)) Then
                frameHeight = MillimetersToInches(frameHeights(0))
              End If
            End If
            XmlHelper.AddTextElement(xmlDoc, element, mappingRow(TagNameColName).ToString, frameHeight, "0")
          End If

        'Special Processing 80: Undersize Door Undercut
        Case SpecialProcessing.Undercut
          ' Undercut is written only for doors whose 911 lookup returns "N". Here the extra
          ' argument to getValue is a fixed "N" rather than one derived from the door's IsNetSize
          ' flag, as in the width and height cases.
          If (productType = ProductType.Door AndAlso
            getValue(911, ediProductId, SpecialProcessing.NetSize, Converter.None, "N", productType) = "N") Then
            ' The text comes from the 2145 lookup, with the mapping row's DefaultValue column
            ' passed as getValue's third argument.
            XmlHelper.AddTextElement(xmlDoc,
                                     element,
                                     mappingRow(TagNameColName).ToString(),
                                     getValue(2145, ediProductId, Utility.GetValue(mappingRow, "DefaultValue"), productType))
          End If

        'Special Processing 63-85: Undersize Door Clearances
        Case SpecialProcessing.TopClearance, SpecialProcessing.HingeClearance, SpecialProcessing.LockClearance
          ' The top, hinge and lock clearance tags share one rule: doors whose 911 lookup returns
          ' "N". The value comes from the getValue form that takes the mapping row, the first
          ' current door row for this EdiProductId, and the product type. This is the same call
          ' the generic position path below uses for doors. Indexing the Select result with (0)
          ' expects at least one such door row.
          If (productType = ProductType.Door AndAlso
            getValue(911, ediProductId, SpecialProcessing.NetSize, Converter.None, "N", productType) = "N") Then
            XmlHelper.AddTextElement(xmlDoc,
                                     element,
                                     mappingRow(TagNameColName).ToString(),
                                     getValue(mappingRow, ediProductDoor.Select("EdiProductId = " & ediProductId.ToString, "", DataViewRowState.CurrentRows)(0), productType))
          End If

        'Special Processing 111: Position/Elevation number
        Case SpecialProcessing.Elevation
          ' Only elevations write this tag, and only when the elevation table exists. The
          ' Elevation column is read from the row filtered by this EdiProductId, passing Nothing
          ' for both trailing arguments.
          If (productType = ProductType.Elevation AndAlso IsNotNothing(ediProductElevation)) Then
            XmlHelper.AddTextElement(xmlDoc,
                                     element,
                                     mappingRow(TagNameColName).ToString,
                                     Utility.GetValue(ediProductElevation, "Elevation", 1, "EdiProductId = " & ediProductId.ToString, Nothing, Nothing))
          End If

        'Special Processing 280: Finish Hardware Prep Data
        Case SpecialProcessing.Prep
          ' Prep output needs child mapping rows under the mapping table's first child relation.
          ' Without them no prep ids are gathered and no prep calls are made for this item.
          If (mappingRow.Table.ChildRelations.Count > 0 _
              AndAlso IsSomething(mappingRow.GetChildRows(mappingRow.Table.ChildRelations(0)))) Then
            ' Stays Nothing for parts and any product type not listed below, so the IsSomething
            ' check skips the prep loop for them.
            Dim ediPrepIds As List(Of Integer) = Nothing
            Select Case productType
              Case ProductType.Door
                Dim ediProductDoorList = ediProductDoor.AsEnumerable()
                Dim ediProductDoorPrepList = ediProductDoorPrep.AsEnumerable()
                ' Door preps: door rows inner-joined to their preps on EdiProductDoorId, then to
                ' each prep's position rows, then filtered to this product. Because every join is
                ' inner, a prep with no position rows never reaches the list.
                Dim ediProductDoorList_ediProductDoorPrepList = (From ediProductDoorRow In ediProductDoorList
                                                                 Join ediProductDoorPrepRow In ediProductDoorPrepList
                                                                 On ediProductDoorRow.Field(Of Integer)("EdiProductDoorId") _
                                                                  Equals ediProductDoorPrepRow.Field(Of Integer)("EdiProductDoorId")
                                                                 Select New With {
                                                                   .ediProductDoorRow = ediProductDoorRow,
                                                                   .ediProductDoorPrepRow = ediProductDoorPrepRow
                                                                 })
                Dim ediProductDoorPrepEdiPositionList = ediProductDoorPrepEdiPosition.AsEnumerable()
                Dim ediProductDoorList_ediProductDoorPrepList_ediProductDoorPrepEdiPositionList = (From e In ediProductDoorList_ediProductDoorPrepList
                                                                                                   Join ediProductDoorPrepEdiPositionRow In ediProductDoorPrepEdiPositionList
                                                                                                   On e.ediProductDoorPrepRow.Field(Of Integer)("EdiProductDoorPrepId") _
                                                                                                    Equals ediProductDoorPrepEdiPositionRow.Field(Of Integer)("EdiProductDoorPrepId")
                                                                                                   Select New With {
                                                                                                     .e = e,
                                                                                                     .ediProductDoorPrepEdiPositionRow = ediProductDoorPrepEdiPositionRow
                                                                                                   }) _
                                                                                              .Where(Function(e) ediProductId = e.e.ediProductDoorRow.Field(Of Integer)("EdiProductId"))
                ' A prep with several position rows appears once per row in the join, so Distinct
                ' keeps one id per prep. Example: a door prep with id 12 and three position rows
                ' yields the list {12}, and processOrderLineDataPrep runs once for it.
                ediPrepIds = (From e In ediProductDoorList_ediProductDoorPrepList_ediProductDoorPrepEdiPositionList
                              Select e.e.ediProductDoorPrepRow.Field(Of Integer)("EdiProductDoorPrepId")).Distinct.ToList()
              Case ProductType.Frame
                Dim ediProductFrameList = ediProductFrame.AsEnumerable()
                Dim ediProductFrameComponentList = ediProductFrameComponent.AsEnumerable()
                ' Frame preps sit one level deeper: frame, frame component, component prep, then
                ' prep position. The product filter is applied to the outermost frame row, reached
                ' through the nested anonymous types as e.e.e.
                Dim ediProductFrameList_ediProductFrameComponentList = (From ediProductFrameRow In ediProductFrameList
                                                                        Join ediProductFrameComponentRow In ediProductFrameComponentList
                                                                        On ediProductFrameRow.Field(Of Integer)("EdiProductFrameId") _
                                                                         Equals ediProductFrameComponentRow.Field(Of Integer)("EdiProductFrameId")
                                                                        Select New With {
                                                                          .ediProductFrameRow = ediProductFrameRow,
                                                                          .ediProductFrameComponentRow = ediProductFrameComponentRow
                                                                        })
                Dim ediProductFrameComponentPrepList = ediProductFrameComponentPrep.AsEnumerable()
                Dim ediProductFrameList_ediProductFrameComponentList_ediProductFrameComponentPrepList = (From e In ediProductFrameList_ediProductFrameComponentList
                                                                                                         Join ediProductFrameComponentPrepRow In ediProductFrameComponentPrepList
                                                                                                         On e.ediProductFrameComponentRow.Field(Of Integer)("EdiProductFrameComponentId") _
                                                                                                  Equals ediProductFrameComponentPrepRow.Field(Of Integer)("EdiProductFrameComponentId")
                                                                                                         Select New With {
                                                                                                           .e = e,
                                                                                                           .ediProductFrameComponentPrepRow = ediProductFrameComponentPrepRow
                                                                                                         })
                Dim ediProductFrameComponentPrepEdiPositionList = ediProductFrameComponentPrepEdiPosition.AsEnumerable()
                Dim ediProductFrameList_ediProductFrameComponentList_ediProductFrameComponentPrepList_ediProductFrameComponentPrepEdiPositionList = (From e In ediProductFrameList_ediProductFrameComponentList_ediProductFrameComponentPrepList
                                                                                                                                                     Join ediProductFrameComponentPrepEdiPositionRow In ediProductFrameComponentPrepEdiPositionList
                                                                                                                                                     On e.ediProductFrameComponentPrepRow.Field(Of Integer)("EdiProductFrameComponentPrepId") _
                                                                                                                        Equals ediProductFrameComponentPrepEdiPositionRow.Field(Of Integer)("EdiProductFrameComponentPrepId")
                                                                                                                                                     Select New With {
                                                                                                                                                       .e = e,
                                                                                                                                                       .ediProductFrameComponentPrepEdiPositionRow = ediProductFrameComponentPrepEdiPositionRow
                                                                                                                                                     }) _
                                                                                                                    .Where(Function(e) ediProductId = e.e.e.ediProductFrameRow.Field(Of Integer)("EdiProductId"))
                ' Collects distinct component prep ids. The same processOrderLineDataPrep call
                ' receives frame component prep ids here, door prep ids for doors and prep part
                ' ids for elevations, and the productType argument is what distinguishes them.
                ediPrepIds = (From e In ediProductFrameList_ediProductFrameComponentList_ediProductFrameComponentPrepList_ediProductFrameComponentPrepEdiPositionList
                              Select e.e.ediProductFrameComponentPrepRow.Field(Of Integer)("EdiProductFrameComponentPrepId")).Distinct.ToList()
              Case ProductType.Elevation
                Dim ediProductElevationList = ediProductElevation.AsEnumerable()
                Dim ediProductElevationPrepPartList = ediProductElevationPrepPart.AsEnumerable()
                ' Elevation preps are prep parts linked directly to the elevation row, joined to
                ' their position rows and filtered on the elevation's EdiProductId.
                Dim ediProductElevationList_ediProductElevationPrepPartList = (From ediProductElevationRow In ediProductElevationList
                                                                               Join ediProductElevationPrepPartRow In ediProductElevationPrepPartList
                                                                               On ediProductElevationRow.Field(Of Integer)("EdiProductElevationId") _
                                                                                Equals ediProductElevationPrepPartRow.Field(Of Integer)("EdiProductElevationId")
                                                                               Select New With {
                                                                                 .ediProductElevationRow = ediProductElevationRow,
                                                                                 .ediProductElevationPrepPartRow = ediProductElevationPrepPartRow
                                                                               })
                Dim ediProductElevationPrepPartEdiPositionList = ediProductElevationPrepPartEdiPosition.AsEnumerable()
                Dim ediProductElevationList_ediProductElevationPrepPartList_ediProductElevationPrepPartEdiPositionList = (From e In ediProductElevationList_ediProductElevationPrepPartList
                                                                                                                          Join ediProductElevationPrepPartEdiPositionRow In ediProductElevationPrepPartEdiPositionList
                                                                                                                          On e.ediProductElevationPrepPartRow.Field(Of Integer)("EdiProductElevationPrepPartId") _
                                                                                                                           Equals ediProductElevationPrepPartEdiPositionRow.Field(Of Integer)("EdiProductElevationPrepPartId")
                                                                                                                          Select New With {
                                                                                                                            .e = e,
                                                                                                                            .ediProductElevationPrepPartEdiPositionRow = ediProductElevationPrepPartEdiPositionRow
                                                                                                                          }) _
                                                                                                                     .Where(Function(e) ediProductId = e.e.ediProductElevationRow.Field(Of Integer)("EdiProductId"))
                ediPrepIds = (From e In ediProductElevationList_ediProductElevationPrepPartList_ediProductElevationPrepPartEdiPositionList
                              Select e.e.ediProductElevationPrepPartRow.Field(Of Integer)("EdiProductElevationPrepPartId")).Distinct.ToList()
            End Select
            ' The manufacturer is read once, before the loop, from the first current ediProduct
            ' row with this id, passing "" as the last argument. Every prep call for this item
            ' shares it.
            If (IsSomething(ediPrepIds)) Then
              Dim manufacturer As String = Utility.GetValue(CurrentRows(ediProduct).Where(Function(e) ediProductId = e.Field(Of Integer)("EdiProductId")).FirstOrDefault(), "Manufacturer", "")
              ' Preps are processed in the order Distinct first met them. Each call gets the same
              ' parent element and mapping row, so all prep output for the item goes under one
              ' parent.
              For Each ediPrepId As Integer In ediPrepIds
                processOrderLineDataPrep(xmlDoc, element, mappingRow, ediPrepId, productType, manufacturer)
              Next
            End If
          End If

        'Special Processing 282: Finish Hardware Cutout Data
        Case SpecialProcessing.Cutout
          ' Cutouts apply to doors only and, like preps, need child mapping rows under the first
          ' child relation of the mapping table.
          If (mappingRow.Table.ChildRelations.Count > 0 _
                AndAlso IsSomething(mappingRow.GetChildRows(mappingRow.Table.ChildRelations(0))) _
                AndAlso productType = ProductType.Door) Then
            Dim ediProductDoorList = ediProductDoor.AsEnumerable()
            Dim ediProductDoorPrepList = ediProductDoorPrep.AsEnumerable()
            Dim ediProductDoorList_ediProductDoorPrepList = (From ediProductDoorRow In ediProductDoorList
                                                             Join ediProductDoorPrepRow In ediProductDoorPrepList
                                                             On ediProductDoorRow.Field(Of Integer)("EdiProductDoorId") _
                                                                Equals ediProductDoorPrepRow.Field(Of Integer)("EdiProductDoorId")
                                                             Select New With {
                                                               .ediProductDoorRow = ediProductDoorRow,
                                                               .ediProductDoorPrepRow = ediProductDoorPrepRow
                                                             })
            Dim ediProductDoorPrepEdiPositionList = ediProductDoorPrepEdiPosition.AsEnumerable()
            ' Same door, prep and prep position inner joins as the Prep case, flattened into one
            ' anonymous type so the grouping below can reach the position row directly.
            Dim ediProductDoorList_ediProductDoorPrepList_ediProductDoorPrepEdiPositionList = (From e In ediProductDoorList_ediProductDoorPrepList
                                                                                               Join ediProductDoorPrepEdiPositionRow In ediProductDoorPrepEdiPositionList
                                                                                               On e.ediProductDoorPrepRow.Field(Of Integer)("EdiProductDoorPrepId") _
                                                                                                  Equals ediProductDoorPrepEdiPositionRow.Field(Of Integer)("EdiProductDoorPrepId")
                                                                                               Select New With {
                                                                                                 .ediProductDoorRow = e.ediProductDoorRow,
                                                                                                 .ediProductDoorPrepRow = e.ediProductDoorPrepRow,
                                                                                                 .ediProductDoorPrepEdiPositionRow = ediProductDoorPrepEdiPositionRow
                                                                                               }) _
                                                                                          .Where(Function(e) ediProductId = e.ediProductDoorRow.Field(Of Integer)("EdiProductId"))
            ' Groups the joined rows by prep, keeps the highest position id seen for each prep,
            ' and maps it to a cutout count: 2342 gives 1, 2343 gives 2, 2344 gives 3, and any
            ' other id gives 4. Example: a prep whose position rows hold 2342 and 2343 has maximum
            ' 2343 and produces two cutouts. A prep with a single position id outside those three
            ' produces four.
            Dim ediPrepCutoutInfos = ediProductDoorList_ediProductDoorPrepList_ediProductDoorPrepEdiPositionList _
                                    .GroupBy(Function(e) e.ediProductDoorPrepRow.Field(Of Integer)("EdiProductDoorPrepId"),
                                             Function(EdiProductDoorPrepId, e) New With {
                                               .EdiProductDoorPrepId = EdiProductDoorPrepId,
                                               .EdiPositionId = e.Max(Function(o) o.ediProductDoorPrepEdiPositionRow.Field(Of Integer)(EdiPositionIdColName))
                                             }) _
                                    .Select(Function(e) New With {
                                              .EdiProductDoorPrepId = e.EdiProductDoorPrepId,
                                              .CutOutCount = IIf(e.EdiPositionId = 2342, 1,
                                                                 IIf(e.EdiPositionId = 2343, 2,
                                                                     IIf(e.EdiPositionId = 2344, 3, 4)))
                                            })
            If (IsSomething(ediPrepCutoutInfos)) Then
              For Each ediPrepCutOutInfo In ediPrepCutoutInfos
                ' Cutouts are numbered from 1 up to the count, with one processOrderLineDataCutout
                ' call per number. The prep id and cutout number together identify each call.
                For cutoutNumber As Integer = 1 To ediPrepCutOutInfo.CutOutCount
                  processOrderLineDataCutout(xmlDoc, element, mappingRow, ediPrepCutOutInfo.EdiProductDoorPrepId, cutoutNumber)
                Next
              Next
            End If
          End If

        'Special Processing 340: Frame Throat
        Case SpecialProcessing.Throat
          ' Frames only. A direct value from the 2178 lookup wins, and a value is derived only
          ' when that lookup is empty.
          If (productType = ProductType.Frame) Then

            'Throat Value
            Dim throatValue As String = getValue(2178, ediProductId, Nothing, productType)

            'Throat Derived = Throat Thickness - 1
            If (IsNotSomething(throatValue)) Then
              ' The derivation reads the 2153 thickness, passing False as IsDecimal's third
              ' argument. A thickness that does not parse or is not positive leaves throatValue
              ' empty, and the mapping's DefaultValue is then passed alongside it.
              Dim throatThickness As Decimal = 0
              If (IsDecimal(getValue(2153, ediProductId, Nothing, productType), throatThickness, False) _
                  AndAlso throatThickness > 0) Then
                ' A thickness of exactly 5.75 becomes 5.875 only when the 205 lookup returns "SU",
                ' so that lookup runs only for this one thickness. Example: 5.75 with "SU" gives
                ' 5.875 − 1 = 4.875; 5.75 otherwise gives 4.75; 6.5 gives 5.5. The Double
                ' comparison is exact, so 5.7499 is not adjusted.
                If (CDbl(throatThickness) = 5.75) Then
                  Dim jambTEDIn18 As String = getValue(205, ediProductId, Nothing, productType)
                  If (IsSomething(jambTEDIn18) AndAlso jambTEDIn18 = "SU") Then
                    throatThickness = 5.875D
                  End If
                End If
                ' Subtracts one and rounds to three decimal places before converting to text.
                ' Unlike the widths and heights, this value does not go through
                ' MillimetersToInches.
                throatValue = Round(throatThickness - 1, 3).ToString
              End If
            End If
            ' The mapping row's DefaultValue column is passed as AddTextElement's last argument,
            ' together with the direct or derived throat value.
            XmlHelper.AddTextElement(xmlDoc, element, mappingRow(TagNameColName).ToString,
                                     throatValue, Utility.GetValue(mappingRow, "DefaultValue"))
          End If

        'Special Processing 342: Frame Head Face
        Case SpecialProcessing.HeadFace
          ' Frames only. The 2389 lookup receives the 2151 lookup's result as its third argument,
          ' the slot other calls here fill with the mapping's DefaultValue, so the 2151 lookup
          ' runs on every call even when 2389 has a value.
          If (productType = ProductType.Frame) Then
            XmlHelper.AddTextElement(xmlDoc, element, mappingRow(TagNameColName).ToString,
                                     getValue(2389, ediProductId, getValue(2151, ediProductId, Nothing, productType), productType),
                                     Utility.GetValue(mappingRow, "DefaultValue"))
          End If

        'Special Processing 344: Special Product Information
        Case SpecialProcessing.SpecialInformation
          ' Gathers free-text lines for the product from its position tables, each product type
          ' from its own set. A product type not listed below leaves the list empty.
          Dim descriptionList As New List(Of String)
          Select Case productType
            Case ProductType.Door
              Dim ediProductDoorList = ediProductDoor.AsEnumerable()
              Dim ediProductDoorEdiPositionList = ediProductDoorEdiPosition.AsEnumerable()
              ' Values attached directly to the door row's positions, skipping null values. These
              ' are written bare, without a description prefix.
              Dim ediProductDoorList_ediProductDoorEdiPositionList = (From ediProductDoorRow In ediProductDoorList
                                                                      Join ediProductDoorEdiPositionRow In ediProductDoorEdiPositionList
                                                                      On ediProductDoorRow.Field(Of Integer)("EdiProductDoorId") _
                                                                       Equals ediProductDoorEdiPositionRow.Field(Of Integer)("EdiProductDoorId")
                                                                      Select New With {
                                                                        .ediProductDoorRow = ediProductDoorRow,
                                                                        .ediProductDoorEdiPositionRow = ediProductDoorEdiPositionRow
                                                                      }) _
                                                               .Where(Function(e) ediProductId = e.ediProductDoorRow.Field(Of Integer)("EdiProductId") _
                                                                                  AndAlso Not (e.ediProductDoorEdiPositionRow.Field(Of String)("Value") Is Nothing))
              Dim dList1 = ediProductDoorList_ediProductDoorEdiPositionList _
                          .Select(Function(e) e.ediProductDoorEdiPositionRow.Field(Of String)("Value")) _
                          .Distinct()
              Dim ediProductDoorPrepList = ediProductDoorPrep.AsEnumerable()
              Dim ediProductDoorList_ediProductDoorPrepList = (From ediProductDoorRow In ediProductDoorList
                                                               Join ediProductDoorPrepRow In ediProductDoorPrepList
                                                               On ediProductDoorRow.Field(Of Integer)("EdiProductDoorId") _
                                                                  Equals ediProductDoorPrepRow.Field(Of Integer)("EdiProductDoorId")
                                                               Select New With {
                                                                 .ediProductDoorRow = ediProductDoorRow,
                                                                 .ediProductDoorPrepRow = ediProductDoorPrepRow
                                                               })
              Dim ediProductDoorPrepEdiPositionList = ediProductDoorPrepEdiPosition.AsEnumerable()
              ' Door prep position values, filtered to this product and non-null values. Each is
              ' prefixed below with its prep's Description and ": ", so a prep described "A" with
              ' value "B" becomes "A: B".
              Dim ediProductDoorList_ediProductDoorPrepList_ediProductDoorPrepEdiPositionList = (From e In ediProductDoorList_ediProductDoorPrepList
                                                                                                 Join ediProductDoorPrepEdiPositionRow In ediProductDoorPrepEdiPositionList
                                                                                                 On e.ediProductDoorPrepRow.Field(Of Integer)("EdiProductDoorPrepId") _
                                                                                                    Equals ediProductDoorPrepEdiPositionRow.Field(Of Integer)("EdiProductDoorPrepId")
                                                                                                 Select New With {
                                                                                                   .e = e,
                                                                                                   .ediProductDoorPrepEdiPositionRow = ediProductDoorPrepEdiPositionRow
                                                                                                 }) _
                                                                                            .Where(Function(e) ediProductId = e.e.ediProductDoorRow.Field(Of Integer)("EdiProductId") _
                                                                                                      AndAlso Not (e.ediProductDoorPrepEdiPositionRow.Field(Of String)("Value") Is Nothing))
              Dim dList2 = ediProductDoorList_ediProductDoorPrepList_ediProductDoorPrepEdiPositionList _
                          .Select(Function(e) (e.e.ediProductDoorPrepRow.Field(Of String)("Description") & ": " & e.ediProductDoorPrepEdiPositionRow.Field(Of String)("Value"))) _
                          .Distinct()
              ' Union drops duplicates and keeps first-seen order, so the bare door values come
              ' before the prefixed prep lines.
              descriptionList = dList1.Union(dList2).Distinct().ToList()
            Case ProductType.Frame
              Dim ediProductFrameList = ediProductFrame.AsEnumerable()
              Dim ediProductFrameEdiPositionList = ediProductFrameEdiPosition.AsEnumerable()
              ' Frame lines come from three sources, in this order: the frame row's own position
              ' values, its components' position values (both bare), then component prep positions
              ' prefixed with the prep's Description.
              Dim ediProductFrameList_ediProductFrameEdiPositionList = (From ediProductFrameRow In ediProductFrameList
                                                                        Join ediProductFrameEdiPositionRow In ediProductFrameEdiPositionList
                                                                        On ediProductFrameRow.Field(Of Integer)("EdiProductFrameId") _
                                                                         Equals ediProductFrameEdiPositionRow.Field(Of Integer)("EdiProductFrameId")
                                                                        Select New With {
                                                                          .ediProductFrameRow = ediProductFrameRow,
                                                                          .ediProductFrameEdiPositionRow = ediProductFrameEdiPositionRow
                                                                        }) _
                                                                 .Where(Function(e) ediProductId = e.ediProductFrameRow.Field(Of Integer)("EdiProductId") _
                                                                                    AndAlso Not (e.ediProductFrameEdiPositionRow.Field(Of String)("Value") Is Nothing))
              Dim dList1 = ediProductFrameList_ediProductFrameEdiPositionList _
                            .Select(Function(e) e.ediProductFrameEdiPositionRow.Field(Of String)("Value")) _
                            .Distinct()
              Dim ediProductFrameComponentList = ediProductFrameComponent.AsEnumerable()
              Dim ediProductFrameList_ediProductFrameComponentList = (From ediProductFrameRow In ediProductFrameList
                                                                      Join ediProductFrameComponentRow In ediProductFrameComponentList
                                                                      On ediProductFrameRow.Field(Of Integer)("EdiProductFrameId") _
                                                                       Equals ediProductFrameComponentRow.Field(Of Integer)("EdiProductFrameId")
                                                                      Select New With {
                                                                        .ediProductFrameRow = ediProductFrameRow,
                                                                        .ediProductFrameComponentRow = ediProductFrameComponentRow
                                                                      })
              Dim ediProductFrameComponentEdiPositionList = ediProductFrameComponentEdiPosition.AsEnumerable()
              Dim ediProductFrameList_ediProductFrameComponentList_ediProductFrameComponentEdiPositionList = (From e In ediProductFrameList_ediProductFrameComponentList
                                                                                                               Join ediProductFrameComponentEdiPositionRow In ediProductFrameComponentEdiPositionList
                                                                                                               On e.ediProductFrameComponentRow.Field(Of Integer)("EdiProductFrameComponentId") _
                                                                                        Equals ediProductFrameComponentEdiPositionRow.Field(Of Integer)("EdiProductFrameComponentId")
                                                                                                               Select New With {
                                                                                                                 .e = e,
                                                                                                                 .ediProductFrameComponentEdiPositionRow = ediProductFrameComponentEdiPositionRow
                                                                                                                }) _
                                                                                                          .Where(Function(e) ediProductId = e.e.ediProductFrameRow.Field(Of Integer)("EdiProductId") _
                                                                                                                 AndAlso Not (e.ediProductFrameComponentEdiPositionRow.Field(Of String)("Value") Is Nothing))
              Dim dList2 = ediProductFrameList_ediProductFrameComponentList_ediProductFrameComponentEdiPositionList _
                            .Select(Function(e) e.ediProductFrameComponentEdiPositionRow.Field(Of String)("Value")) _
                            .Distinct()
              ' descriptionList2 is a deferred union of the two bare lists; it is enumerated only
              ' when it is combined with dList3 and turned into a list below.
              Dim descriptionList2 = dList1.Union(dList2)
              Dim ediProductFrameComponentPrepList = ediProductFrameComponentPrep.AsEnumerable()
              Dim ediProductFrameList_ediProductFrameComponentList_ediProductFrameComponentPrepList = (From e In ediProductFrameList_ediProductFrameComponentList
                                                                                                       Join ediProductFrameComponentPrepRow In ediProductFrameComponentPrepList
                                                                                                       On e.ediProductFrameComponentRow.Field(Of Integer)("EdiProductFrameComponentId") _
                                                                                             Equals ediProductFrameComponentPrepRow.Field(Of Integer)("EdiProductFrameComponentId")
                                                                                                       Select New With {
                                                                                                          .e = e,
                                                                                                          .ediProductFrameComponentPrepRow = ediProductFrameComponentPrepRow
                                                                                                        })
              Dim ediProductFrameComponentPrepEdiPositionList = ediProductFrameComponentPrepEdiPosition.AsEnumerable()
              Dim ediProductFrameList_ediProductFrameComponentList_ediProductFrameComponentPrepList_ediProductFrameComponentPrepEdiPositionList = (From e In ediProductFrameList_ediProductFrameComponentList_ediProductFrameComponentPrepList
                                                                                                                                                    Join ediProductFrameComponentPrepEdiPositionRow In ediProductFrameComponentPrepEdiPositionList
                                                                                                                                                    On e.ediProductFrameComponentPrepRow.Field(Of Integer)("EdiProductFrameComponentPrepId") _
                                                                                                                            Equals ediProductFrameComponentPrepEdiPositionRow.Field(Of Integer)("EdiProductFrameComponentPrepId")
                                                                                                                                                    Select New With {
                                                                                                                                                     .e = e,
                                                                                                                                                     .ediProductFrameComponentPrepEdiPositionRow = ediProductFrameComponentPrepEdiPositionRow
                                                                                                                                                    }) _
                                                                                                                                               .Where(Function(e) ediProductId = e.e.e.ediProductFrameRow.Field(Of Integer)("EdiProductId") _
                                                                                                                                                      AndAlso Not (e.ediProductFrameComponentPrepEdiPositionRow.Field(Of String)("Value") Is Nothing))
              Dim dList3 = ediProductFrameList_ediProductFrameComponentList_ediProductFrameComponentPrepList_ediProductFrameComponentPrepEdiPositionList _
                            .Select(Function(e) (e.e.ediProductFrameComponentPrepRow.Field(Of String)("Description") & ": " & e.ediProductFrameComponentPrepEdiPositionRow.Field(Of String)("Value"))) _
                            .Distinct()
              descriptionList = descriptionList2.Union(dList3).Distinct().ToList()
            Case ProductType.Elevation
              Dim ediProductElevationList = ediProductElevation.AsEnumerable()
              Dim ediProductElevationComponentList = ediProductElevationComponent.AsEnumerable()
              ' Elevation lines are all prefixed: component positions use the component's
              ' Description, and prep part positions use the prep part's Description. Positions
              ' attached to the elevation row itself are not read in this case.
              Dim ediProductElevationList_ediProductElevationComponentList = (From ediProductElevationRow In ediProductElevationList
                                                                              Join ediProductElevationComponentRow In ediProductElevationComponentList
                                                                              On ediProductElevationRow.Field(Of Integer)("EdiProductElevationId") _
                                                                         Equals ediProductElevationComponentRow.Field(Of Integer)("EdiProductElevationId")
                                                                              Select New With {
                                                                                .ediProductElevationRow = ediProductElevationRow,
                                                                                .ediProductElevationComponentRow = ediProductElevationComponentRow
                                                                              })
              Dim ediProductElevationComponentEdiPositionList = ediProductElevationComponentEdiPosition.AsEnumerable()
              Dim ediProductElevationList_ediProductElevationComponentList_ediProductElevationComponentEdiPositionList = (From e In ediProductElevationList_ediProductElevationComponentList
                                                                                                                          Join ediProductElevationComponentEdiPositionRow In ediProductElevationComponentEdiPositionList
                                                                                                                          On e.ediProductElevationComponentRow.Field(Of Integer)("EdiProductElevationComponentId") _
                                                                                                                   Equals ediProductElevationComponentEdiPositionRow.Field(Of Integer)("EdiProductElevationComponentId")
                                                                                                                          Select New With {
                                                                                                                            .e = e,
                                                                                                                            .ediProductElevationComponentEdiPositionRow = ediProductElevationComponentEdiPositionRow
                                                                                                                          }) _
                                                                                       .Where(Function(e) ediProductId = e.e.ediProductElevationRow.Field(Of Integer)("EdiProductId") _
                                                                                              AndAlso Not (e.ediProductElevationComponentEdiPositionRow.Field(Of String)("Value") Is Nothing))
              Dim dList1 = ediProductElevationList_ediProductElevationComponentList_ediProductElevationComponentEdiPositionList _
                            .Select(Function(e) (e.e.ediProductElevationComponentRow.Field(Of String)("Description") & ": " & e.ediProductElevationComponentEdiPositionRow.Field(Of String)("Value"))).Distinct()
              Dim ediProductElevationPrepPartList = ediProductElevationPrepPart.AsEnumerable()
              Dim ediProductElevationList_ediProductElevationPrepPartList = (From ediProductElevationRow In ediProductElevationList
                                                                             Join ediProductElevationPrepPartRow In ediProductElevationPrepPartList
                                                                             On ediProductElevationRow.Field(Of Integer)("EdiProductElevationId") _
                                                                      Equals ediProductElevationPrepPartRow.Field(Of Integer)("EdiProductElevationId")
                                                                             Select New With {
                                                                               .ediProductElevationRow = ediProductElevationRow,
                                                                               .ediProductElevationPrepPartRow = ediProductElevationPrepPartRow
                                                                             })
              Dim ediProductElevationPrepPartEdiPositionList = ediProductElevationPrepPartEdiPosition.AsEnumerable()
              Dim ediProductElevationList_ediProductElevationPrepPartList_ediProductElevationPrepPartEdiPositionList = (From e In ediProductElevationList_ediProductElevationPrepPartList
                                                                                                                        Join ediProductElevationPrepPartEdiPositionRow In ediProductElevationPrepPartEdiPositionList
                                                                                                                        On e.ediProductElevationPrepPartRow.Field(Of Integer)("EdiProductElevationPrepPartId") _
                                                                                                Equals ediProductElevationPrepPartEdiPositionRow.Field(Of Integer)("EdiProductElevationPrepPartId")
                                                                                                                        Select New With {
                                                                                                                          .e = e,
                                                                                                                          .ediProductElevationPrepPartEdiPositionRow = ediProductElevationPrepPartEdiPositionRow
                                                                                                                        }) _
                                                                                     .Where(Function(e) ediProductId = e.e.ediProductElevationRow.Field(Of Integer)("EdiProductId") _
                                                                                                        AndAlso Not (e.ediProductElevationPrepPartEdiPositionRow.Field(Of String)("Value") Is Nothing))
              Dim dList2 = ediProductElevationList_ediProductElevationPrepPartList_ediProductElevationPrepPartEdiPositionList _
                            .Select(Function(e) (e.e.ediProductElevationPrepPartRow.Field(Of String)("Description") & ": " & e.ediProductElevationPrepPartEdiPositionRow.Field(Of String)("Value"))).Distinct()
              descriptionList = dList1.Union(dList2).Distinct().ToList()
            ' All three part types read the same part position table and write bare values, with
            ' no description prefix.
            Case ProductType.Part, ProductType.DPART, ProductType.FPART
              Dim ediProductPartList = ediProductPart.AsEnumerable()
              Dim ediProductPartEdiPositionList = ediProductPartEdiPosition.AsEnumerable()
              Dim ediProductPartList_ediProductPartEdiPositionList = (From ediProductPartRow In ediProductPartList
                                                                      Join ediProductPartEdiPositionRow In ediProductPartEdiPositionList
                                                                      On ediProductPartRow.Field(Of Integer)("EdiProductPartId") _
                                                               Equals ediProductPartEdiPositionRow.Field(Of Integer)("EdiProductPartId")
                                                                      Select New With {
                                                                        .ediProductPartRow = ediProductPartRow,
                                                                        .ediProductPartEdiPositionRow = ediProductPartEdiPositionRow
                                                                      }) _
                                                                .Where(Function(e) ediProductId = e.ediProductPartRow.Field(Of Integer)("EdiProductId") _
                                                                       AndAlso Not (e.ediProductPartEdiPositionRow.Field(Of String)("Value") Is Nothing))
              descriptionList = ediProductPartList_ediProductPartEdiPositionList _
                         .Select(Function(e) e.ediProductPartEdiPositionRow.Field(Of String)("Value")) _
                         .Distinct() _
                         .ToList()
          End Select
          ' Lines are joined with CR-LF into one text node, in the order Union produced them.
          ' Example: door values "A" and "B" plus a prep line "C: D" give three lines, "A", "B"
          ' and "C: D".
          If (IsSomething(descriptionList)) Then
            XmlHelper.AddTextElement(xmlDoc, element, mappingRow(TagNameColName).ToString, String.Join(vbCrLf, descriptionList))
          End If

        ' These ids are listed so that this method writes nothing for them at this level; the case
        ' has no body. NetSize is instead passed to getValue in the width, height, undercut and
        ' clearance cases above.
        Case SpecialProcessing.NetSize, SpecialProcessing.PrepQuantity, SpecialProcessing.CutoutType,
             SpecialProcessing.CutoutLiteStyle, SpecialProcessing.CutoutWindowKitType, SpecialProcessing.CutoutLouverType,
             SpecialProcessing.CutoutSurround, SpecialProcessing.CutoutWindowPocketSize, SpecialProcessing.CutoutWindowStopHeight,
             SpecialProcessing.CutoutWindowFixedSide, SpecialProcessing.SpecialLocation, SpecialProcessing.GlazingGlassType,
             SpecialProcessing.GlazingExteriorDoorFlag, SpecialProcessing.PrepLeafFlag, SpecialProcessing.PrepSDILocation

      End Select

    Else

      'If the EDI column has child columns, it's a complex node, but not subject to any special processing
      'process each row in the child table
      If (mappingRow.Table.ChildRelations.Count > 0 _
          AndAlso IsSomething(mappingRow.GetChildRows(mappingRow.Table.ChildRelations(0)))) Then

        'Add a node
        Dim newElement As System.Xml.XmlElement = XmlHelper.AddElement(xmlDoc, element, mappingRow(TagNameColName).ToString)
        ' Children from the mapping table's first child relation are processed in ascending
        ' SortColName order, which fixes the order of their tags under the new element. Each child
        ' may itself take the special-processing branch or recurse again.
        For Each childMappingRow In From o In mappingRow.GetChildRows(mappingRow.Table.ChildRelations(0)) Order By o.Field(Of Integer)(SortColName)
          ' The new element, not the original parent, is passed down as the parent, and the row
          ' argument is passed through unchanged.
          processOrderLineData(xmlDoc, newElement, childMappingRow, ediProductId, row, productType)
        Next

        'If the node has no children, remove it
        If (Not newElement.HasChildNodes) Then
          ' Removes the wrapper when none of its children produced output, so no empty container
          ' tag is left in the document. Nested wrappers are checked first as the recursion
          ' unwinds, so a wrapper holding only empty wrappers is removed as well.
          element.RemoveChild(newElement)
        End If

      ElseIf (IsNotNothing(mappingRow, EdiPositionIdColName) _
            AndAlso mappingRow.Field(Of Integer)(EdiPositionIdColName) > 0) Then
        'if there is an EDI position for this mapping row, process it
        Select Case productType
          ' Mapped positions read from the first current row of the matching product table for
          ' this EdiProductId. Indexing with (0) expects such a row to exist, and a product type
          ' not listed here writes nothing.
          Case ProductType.Door
            XmlHelper.AddTextElement(xmlDoc,
                                     element,
                                     mappingRow(TagNameColName).ToString,
                                     getValue(mappingRow, ediProductDoor.Select("EdiProductId = " & ediProductId.ToString, "", DataViewRowState.CurrentRows)(0), productType))
          Case ProductType.Frame
            XmlHelper.AddTextElement(xmlDoc,
                                     element,
                                     mappingRow(TagNameColName).ToString,
                                     getValue(mappingRow, ediProductFrame.Select("EdiProductId = " & ediProductId.ToString, "", DataViewRowState.CurrentRows)(0), productType))
          ' Elevations read from ediProductElevation in the same way as doors and frames read from
          ' their own tables.
          Case ProductType.Elevation
            XmlHelper.AddTextElement(xmlDoc,
                                     element,
                                     mappingRow(TagNameColName).ToString,
                                     getValue(mappingRow, ediProductElevation.Select("EdiProductId = " & ediProductId.ToString, "", DataViewRowState.CurrentRows)(0), productType))
          ' All three part types share the ediProductPart table for their mapped position values.
          Case ProductType.Part, ProductType.DPART, ProductType.FPART
            XmlHelper.AddTextElement(xmlDoc,
                                     element,
                                     mappingRow(TagNameColName).ToString,
                                     getValue(mappingRow, ediProductPart.Select("EdiProductId = " & ediProductId.ToString, "", DataViewRowState.CurrentRows)(0), productType))
        End Select
      ElseIf (IsNotNothing(mappingRow, DefaultValueColName)) Then
        'if there is a default, in 278, just put it in
        XmlHelper.AddTextElement(xmlDoc, element, mappingRow(TagNameColName).ToString, mappingRow(DefaultValueColName).ToString)
      End If

    End If

  End Sub

End Class
