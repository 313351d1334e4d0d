''' <summary>The header rules of createPurchaseOrderXML: addresses, fallbacks and the dialog's choices.</summary>
Public Class HeaderRuleTests

    ''' <summary>
    ''' SendAndRead saves the DataSet as it stands to the test folder's order.xml, opens it in the
    ''' dialog, presses Send and loads the file written under Orders/&lt;PurchaseOrderNumber&gt;/.
    ''' Each call therefore reflects any edits made to the order before it.
    ''' </summary>
    Private Shared Function header(order As DataSet) As XmlNode
        Return SendAndRead(order).SelectSingleNode("/Order/HeaderInformation")
    End Function

    <Fact>
    Public Sub AddressLinesAreJoinedOrSplitByTheirElement()
        Dim sample As XmlNode = header(SampleOrder())
        Assert.Equal("Riverside Medical Center 57 River Rd", Text(sample, "ProjectInfo/ProjectAddress"))
        Assert.Equal("Dalmeno Doors Inc. 200 Main St Suite 300", Text(sample, "SoldToInfo/SoldToAddress1"))
        ' The XPath matches every element whose name begins with ShippingAddress, so this checks
        ' both how many numbered address lines there are and their order.
        Assert.Equal({"Riverside Medical Center", "55 River Rd", "Building B Dock 4"}, Texts(sample, "ShippingInfo/*[starts-with(name(), 'ShippingAddress')]"))

        Dim order As DataSet = SampleOrder()
        ' After address 3 is changed to a bare street, exactly one ShippingAddress element is
        ' expected, holding that text.
        order.Tables("Address").Select("AddressId = 3")(0)("Address") = "55 River Rd"
        Assert.Equal({"55 River Rd"}, Texts(header(order), "ShippingInfo/*[starts-with(name(), 'ShippingAddress')]"))
    End Sub

    <Fact>
    Public Sub WithoutASalesOrderOrDirectShipmentTheWarehouseIsUsed()
        Dim order As DataSet = SampleOrder()
        ' The SalesOrder table is removed and IsDirectShipment is cleared together. The asserts
        ' then expect the PO number as project name, the warehouse as project and shipping
        ' address, and no ShipToJobsite element.
        order.Tables.Remove("SalesOrder")
        order.Tables("PurchaseOrder").Rows(0)("IsDirectShipment") = False
        Dim info As XmlNode = header(order)
        Assert.Equal({"PO-10452", "Stock Replenishment", "Dalmeno Warehouse 100 Industrial Pkwy", "US"},
                     {Text(info, "ProjectInfo/ProjectName"), Text(info, "ProjectInfo/ProjectDesc"), Text(info, "ProjectInfo/ProjectAddress"), Text(info, "ProjectInfo/ProjectCountry")})
        Assert.Equal({"Dalmeno Doors Inc.", "Dalmeno Warehouse", "100 Industrial Pkwy", "Columbus"},
                     {Text(info, "ShippingInfo/ShippingName"), Text(info, "ShippingInfo/ShippingAddress1"), Text(info, "ShippingInfo/ShippingAddress2"), Text(info, "ShippingInfo/ShippingCity")})
        Assert.Null(info.SelectSingleNode("ShippingInfo/ShipToJobsite"))
    End Sub

    <Fact>
    Public Sub BlankChoicesAndAQuoteWithoutNumberAddNothing()
        Dim order As DataSet = SampleOrder()
        ' Open is used instead of SendAndRead so the quote prefix can be set before Send. A prefix
        ' is chosen here, but no quote number is given.
        Using dialog As PrilaRoDialog = Open(order)
            dialog.QuotePrefixComboBox.SelectedValue = 1
            Send(dialog)
        End Using
        Dim info As XmlNode = SavedOrder(order).SelectSingleNode("/Order/HeaderInformation")
        ' Each element must be absent, not empty, because SelectSingleNode returns Nothing only
        ' when no node matches.
        For Each name As String In {"ShippingInfo/ShipVia", "ShippingInfo/Carrier", "ShippingInfo/PrepaidCollect", "ShippingInfo/TransferShipment", "QuoteNumber", "ProgramType", "OrderCompletionInEDGE", "AttachmentInfo"}
            Assert.Null(info.SelectSingleNode(name))
        Next
    End Sub

    <Fact>
    Public Sub ManufacturerAndMeasurementSystemComeFromTheOrder()
        ' The name for code XX is CStr(Nothing). Text returns Nothing only for a missing node, so
        ' this case expects no Manufacturer element at all.
        For Each manufacturer In {New With {.Code = "CC", .Name = "Curries"}, New With {.Code = "GR", .Name = "Graham"}, New With {.Code = "XX", .Name = CStr(Nothing)}}
            ' A new SampleOrder on each pass resets the settings and gives a fresh folder.
            Dim order As DataSet = SampleOrder()
            order.Tables("EdiProduct").Rows(0)("Manufacturer") = manufacturer.Code
            SetConfiguration(order, "IsMetric", "True")
            Dim info As XmlNode = header(order)
            Assert.Equal(manufacturer.Name, Text(info, "Manufacturer"))
            Assert.Equal("Metric", Text(info, "MeasurementSystem"))
        Next
    End Sub

    <Fact>
    Public Sub SenderAndContactFallBackWhenTheOrderNamesNone()
        Dim order As DataSet = SampleOrder()
        Dim purchaseOrder As DataRow = order.Tables("PurchaseOrder").Rows(0)
        ' The first pass clears the ordering contact and the contact name. The sender and contact
        ' are then expected to be Pat Orderer, the email is kept, and SenderPhone is left out.
        purchaseOrder("OrderedByContactAddressId") = DBNull.Value
        purchaseOrder("ContactName") = DBNull.Value
        Dim info As XmlNode = header(order)
        Assert.Equal({"Pat Orderer", "dana.buyer@dalmeno.example"}, {Text(info, "SenderName"), Text(info, "SenderEmail")})
        Assert.Null(info.SelectSingleNode("SenderPhone"))
        Assert.Equal("Pat Orderer", Text(info, "ContactInfo/ContactName"))

        ' The second pass edits the same DataSet further. ContactInfo must still exist, since
        ' HasChildNodes on Nothing would throw.
        purchaseOrder("OrderedByName") = DBNull.Value
        purchaseOrder("ContactAddressId") = DBNull.Value
        info = header(order)
        Assert.Equal("Dana Buyer", Text(info, "SenderName"))
        Assert.False(info.SelectSingleNode("ContactInfo").HasChildNodes)
    End Sub

End Class
