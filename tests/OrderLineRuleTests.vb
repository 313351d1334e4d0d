''' <summary>The order-line rules of processOrderLineData, its prep and cutout walks and its lookups.</summary>
Public Class OrderLineRuleTests

    ''' <summary>
    ''' Sends the order and returns one line's data element. The name says door, but the helper
    ''' works for any line number.
    ''' </summary>
    Private Shared Function door(order As DataSet, line As Integer) As XmlElement
        Return LineData(SendAndRead(order), line)
    End Function

    <Fact>
    Public Sub OpeningTypeAndActiveLeafFollowThePair()
        Dim document As XmlDocument = SendAndRead(SampleOrder())
        Assert.Equal({"E", "TRUE"}, {Text(LineData(document, 1), "OpeningType"), Text(LineData(document, 1), "ActiveLeaf")})
        Assert.Equal({"E", ""}, {Text(LineData(document, 2), "OpeningType"), Text(LineData(document, 2), "ActiveLeaf")})
        Assert.Equal({Nothing, ""}, {Text(LineData(document, 3), "OpeningType"), Text(LineData(document, 3), "ActiveLeaf")})
        Assert.Null(Text(LineData(document, 6), "ActiveLeaf"))

        Dim order As DataSet = SampleOrder()
        order.Tables("Opening").Rows(0)("OpeningType") = "SW"
        AddPosition(order, "EdiProductDoorEdiPosition", "EdiProductDoorId", 3, 835, "LHR")
        document = SendAndRead(order)
        Assert.Equal({"D", "D", "LHR"}, {Text(LineData(document, 1), "OpeningType"), Text(LineData(document, 2), "OpeningType"), Text(LineData(document, 3), "OpeningType")})
    End Sub

    <Fact>
    Public Sub AFrameWithoutHeightSendsItsWidthAsTheHeight()
        Dim order As DataSet = SampleOrder()
        ' With the frame height at 0, the width of 72 is sent as the height and the width is sent
        ' as 0.
        order.Tables("EdiProductFrame").Rows(0)("Height") = 0D
        Dim frame As XmlElement = LineData(SendAndRead(order), 4)
        Assert.Equal({"0", "72"}, {Text(frame, "Width"), Text(frame, "Height")})

        ' A position 2408 of "Y" on the frame keeps the sizes where they are, so the height stays
        ' 0.
        AddPosition(order, "EdiProductFrameEdiPosition", "EdiProductFrameId", 1, 2408, "Y")
        frame = LineData(SendAndRead(order), 4)
        Assert.Equal({"72", "0"}, {Text(frame, "Width"), Text(frame, "Height")})
    End Sub

    <Fact>
    Public Sub NetSizeDecidesBetweenNominalAndNetSizesAndDropsUndercutAndClearances()
        Dim order As DataSet = SampleOrder()
        AddPosition(order, "EdiProductDoorEdiPosition", "EdiProductDoorId", 1, 911, "Y")
        RemovePositions(order, "EdiProductDoorEdiPosition", "EdiProductDoorId = 3 AND EdiPositionId = 911")
        Dim document As XmlDocument = SendAndRead(order)

        Dim flagged As XmlElement = LineData(document, 1)
        Assert.Equal({"36", "84"}, {Text(flagged, "NetWidth"), Text(flagged, "NetHeight")})
        Assert.Null(flagged.SelectSingleNode("NominalWidth"))
        Assert.Null(flagged.SelectSingleNode("Undercut"))
        Assert.Null(flagged.SelectSingleNode("Clearances"))

        ' IsNetSize alone picks the net sizes, but only a 911 of "Y" drops the undercut.
        Dim netSizeColumn As XmlElement = LineData(document, 3)
        Assert.Equal({"36", "84"}, {Text(netSizeColumn, "NetWidth"), Text(netSizeColumn, "NetHeight")})
        Assert.Null(netSizeColumn.SelectSingleNode("NominalWidth"))
        Assert.Equal("0.75", Text(netSizeColumn, "Undercut"))

        Dim nominal As XmlElement = LineData(document, 2)
        ' The door without either flag keeps its nominal sizes of 35 by 83 and its undercut.
        Assert.Equal({"35", "83", "0.75"}, {Text(nominal, "NominalWidth"), Text(nominal, "NominalHeight"), Text(nominal, "Undercut")})
        Assert.Null(nominal.SelectSingleNode("NetWidth"))
    End Sub

    <Fact>
    Public Sub PrepQuantityLocationAndSpecialLocationsFollowThePrepCount()
        Dim order As DataSet = SampleOrder()
        ' Prep 11 is the HNG45 hinge prep. Its quantity is lowered from 3 to 2, and its position
        ' 2170 is set to "2".
        order.Tables("EdiProductDoorPrep").Select("EdiProductDoorPrepId = 11")(0)("Quantity") = 2
        order.Tables("EdiProductDoorPrepEdiPosition").Select("EdiProductDoorPrepId = 11 AND EdiPositionId = 2170")(0)("Value") = "2"
        AddPosition(order, "EdiProductDoorPrepEdiPosition", "EdiProductDoorPrepId", 11, 2404, "SDI-4")
        ' Prep 13 gets a position 2170 of "0".
        AddPosition(order, "EdiProductDoorPrepEdiPosition", "EdiProductDoorPrepId", 13, 2170, "0")
        Dim line As XmlElement = door(order, 1)

        Dim hinge As XmlNode = line.SelectSingleNode("Prep[PrepCode='HNG45']")
        ' The test expects a PrepQuantity of 4 from a Quantity of 2 and a 2170 value of "2". The
        ' location comes from position 2404 and replaces "SDI-STD".
        Assert.Equal({"4", "SDI-4"}, {Text(hinge, "PrepQuantity"), Text(hinge, "PrepLocation")})
        ' Only the first two of the three special locations remain.
        Assert.Equal({"9.842520", "39.370079"}, Texts(hinge, "SpecialLocation/Dimension"))
        Dim lockset As XmlNode = line.SelectSingleNode("Prep[PrepCode='161']")
        ' The lockset prep with a 2170 value of "0" is sent with quantity 0 and no special
        ' locations at all.
        Assert.Equal({"0", "SDI-L"}, {Text(lockset, "PrepQuantity"), Text(lockset, "PrepLocation")})
        Assert.Empty(Texts(lockset, "SpecialLocation"))
        ' The untouched second prep keeps a quantity of 1.
        Dim liteKit As XmlNode = line.SelectNodes("Prep")(1)
        Assert.Equal("1", Text(liteKit, "PrepQuantity"))
    End Sub

    <Fact>
    Public Sub TheHighestCutoutPositionOfAPrepSetsItsCutoutCount()
        ' Prep 12 produces two LITE cutouts in the sample.
        Assert.Equal({"LITE", "LITE"}, Texts(door(SampleOrder(), 1), "Cutout/CutoutType"))

        Dim order As DataSet = SampleOrder()
        ' Removing position 2343 from prep 12 leaves only one cutout, so the highest cutout
        ' position present sets the count.
        RemovePositions(order, "EdiProductDoorPrepEdiPosition", "EdiProductDoorPrepId = 12 AND EdiPositionId = 2343")
        Assert.Equal({"LITE"}, Texts(door(order, 1), "Cutout/CutoutType"))

        order = SampleOrder()
        AddPosition(order, "EdiProductDoorPrepEdiPosition", "EdiProductDoorPrepId", 12, 2345, "LOUVER")
        AddPosition(order, "EdiProductDoorPrepEdiPosition", "EdiProductDoorPrepId", 12, 2364, "L3")
        AddPosition(order, "EdiProductDoorPrepEdiPosition", "EdiProductDoorPrepId", 12, 2352, "1.25")
        ' The 2403 value is in millimetres, and 50.8 mm / 25.4 gives the Dimension of 2 asserted
        ' below.
        AddPosition(order, "EdiProductDoorPrepEdiPosition", "EdiProductDoorPrepId", 12, 2403, "50.8")
        Dim line As XmlElement = door(order, 1)
        Assert.Equal({"LITE", "LITE", "LOUVER"}, Texts(line, "Cutout/CutoutType"))
        Dim third As XmlNode = line.SelectSingleNode("Cutout[CutoutType='LOUVER']")
        Assert.Equal({"L3", "1.25"}, {Text(third, "LouverType"), Text(third, "PocketSize")})
        ' "TF" and "CLP" are not set by this test, so they come from the mapping for this cutout.
        Assert.Equal({"TF", "CLP", "2"}, Texts(third, "CutoutLocation[Dimension='2']/*"))
    End Sub

    <Fact>
    Public Sub ThroatIsGivenOrDerivedFromTheThickness()
        Dim order As DataSet = SampleOrder()
        ' The same order is changed step by step, so each send builds on the changes made before
        ' it.
        RemovePositions(order, "EdiProductFrameEdiPosition", "EdiPositionId = 205")
        order.Tables("EdiProductFrameEdiPosition").Select("EdiPositionId = 2153")(0)("Value") = "7"
        ' With position 205 gone and position 2153 at "7", the throat is derived as 6.
        Assert.Equal("6", Text(LineData(SendAndRead(order), 4), "Throat"))

        AddPosition(order, "EdiProductFrameEdiPosition", "EdiProductFrameId", 1, 2178, "5.5")
        ' A given throat in position 2178 takes precedence over the derived one.
        Assert.Equal("5.5", Text(LineData(SendAndRead(order), 4), "Throat"))

        RemovePositions(order, "EdiProductFrameEdiPosition", "EdiPositionId IN (2178, 2153)")
        ' With neither position present, the throat comes out as 4.75.
        Assert.Equal("4.75", Text(LineData(SendAndRead(order), 4), "Throat"))
    End Sub

    <Fact>
    Public Sub HeadFaceFallsBackFrom2389To2151ToTheDefault()
        Dim order As DataSet = SampleOrder()
        order.Tables("EdiProductFrameEdiPosition").Select("EdiPositionId = 2151")(0)("Value") = "1.5"
        ' With only position 2151 set, its value becomes the head face.
        Assert.Equal("1.5", Text(LineData(SendAndRead(order), 4), "HeadFace"))

        AddPosition(order, "EdiProductFrameEdiPosition", "EdiProductFrameId", 1, 2389, "4")
        ' Position 2389 takes precedence over position 2151.
        Assert.Equal("4", Text(LineData(SendAndRead(order), 4), "HeadFace"))

        RemovePositions(order, "EdiProductFrameEdiPosition", "EdiPositionId IN (2389, 2151)")
        ' With both positions removed, the head face falls back to 2.
        Assert.Equal("2", Text(LineData(SendAndRead(order), 4), "HeadFace"))
    End Sub

    <Fact>
    Public Sub SpecialInformationListsEachValueOnceWithPrepDescriptions()
        Dim document As XmlDocument = SendAndRead(SampleOrder())
        ' SpecialInformation lines are split on CRLF or LF, so either line ending gives the same
        ' list.
        Dim lines = Function(line As Integer) Text(LineData(document, line), "SpecialInformation").Split({ControlChars.CrLf, ControlChars.Lf}, StringSplitOptions.None)
        Assert.Equal({"HMD-1", "16", "44.45", "SC", "Gray", "6.35", "3.175"}, lines(2))
        ' Prep values are prefixed with the prep's description, as in "Hinge: ".
        Assert.Equal({"HMD-2", "20", "44.45", "White", "Y", "Hinge: HNG45", "Hinge: 4", "Hinge: SDI-HD"}, lines(3))
        Assert.Equal({"Frame", "FR-16", "KD-3", "16", "5.75", "SU", "2", "Gray", "Grout", "Strike: ASA", "Strike: 1", "Strike: SDI-40", "Strike: 1016"}, lines(4))
        Assert.Equal({"Mullion: 14", "Mullion: Black", "Closer Reinforcement: CR", "Closer Reinforcement: 1", "Closer Reinforcement: SDI-C"}, lines(5))
        Assert.Equal({"Part", "ANCHOR-W", "AW-1", "16"}, lines(6))
    End Sub

    <Fact>
    Public Sub EachOrderLineReadsItsOwnProductsValues()
        Dim order As DataSet = SampleOrder()
        order.Tables("EdiProduct").Rows.Add(7, "CD")
        order.Tables("EdiProductFrame").Rows.Add(2, 7, 1, 914.4D, 2133.6D)
        AddPosition(order, "EdiProductFrameEdiPosition", "EdiProductFrameId", 2, 2150, "14")
        AddPosition(order, "EdiProductFrameEdiPosition", "EdiProductFrameId", 2, 2393, "KD-4")
        order.Tables("PurchaseOrderDetail").Rows.Add(1007, 7, 7, CInt(ProductType.Frame), 1)
        Dim document As XmlDocument = SendAndRead(order)
        Assert.Equal({"18", "16", "20", "16", "14"}, {1, 2, 3, 4, 7}.Select(Function(line) Text(LineData(document, line), "Details/Gauge")))
        Assert.Equal({"HC", "SC", "Grout"}, {1, 2, 4}.Select(Function(line) Text(LineData(document, line), "Details/Finish/Core")))
        Assert.Equal({"KD-3", "KD-4"}, {4, 7}.Select(Function(line) Text(LineData(document, line), "ProductCode")))
    End Sub

    <Fact>
    Public Sub ValuesComeFromTheMostDetailedLevelFirst()
        Dim order As DataSet = SampleOrder()
        ' The door prep's gauge of 12 replaces the door's gauge of 18.
        AddPosition(order, "EdiProductDoorPrepEdiPosition", "EdiProductDoorPrepId", 11, 2150, "12")
        AddPosition(order, "EdiProductFrameEdiPosition", "EdiProductFrameId", 1, 2160, "Red")
        AddPosition(order, "EdiProductFrameEdiPosition", "EdiProductFrameId", 1, 2155, "Steel")
        ' The core is set at both the frame level and the component prep level. The prep's "Foam"
        ' wins over the frame's "Steel".
        AddPosition(order, "EdiProductFrameComponentPrepEdiPosition", "EdiProductFrameComponentPrepId", 1, 2155, "Foam")
        ' The elevation prep part's gauge of 10 replaces the elevation's 14.
        AddPosition(order, "EdiProductElevationPrepPartEdiPosition", "EdiProductElevationPrepPartId", 1, 2150, "10")
        Dim document As XmlDocument = SendAndRead(order)
        Assert.Equal("12", Text(LineData(document, 1), "Details/Gauge"))
        Assert.Equal({"Red", "Foam"}, {Text(LineData(document, 4), "Details/Finish/Paint/Color"), Text(LineData(document, 4), "Details/Finish/Core")})
        Assert.Equal("10", Text(LineData(document, 5), "Details/Gauge"))
    End Sub

    <Fact>
    Public Sub MillimetresAreConvertedToInchesWhenTheyAreNumbers()
        Dim order As DataSet = SampleOrder()
        order.Tables("EdiProductDoorEdiPosition").Select("EdiProductDoorId = 1 AND EdiPositionId = 2152")(0)("Value") = "N/A"
        order.Tables("EdiProductDoorEdiPosition").Select("EdiProductDoorId = 1 AND EdiPositionId = 2146")(0)("Value") = "12.7"
        Dim line As XmlElement = door(order, 1)
        ' "N/A" is not a number, so it is passed through as text. 12.7 mm / 25.4 gives 0.5 inches.
        Assert.Equal({"N/A", "0.5"}, {Text(line, "Details/Thickness"), Text(line, "Clearances/TopClearance")})
    End Sub

End Class
