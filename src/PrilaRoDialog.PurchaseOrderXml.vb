' Builds a purchase-order XML document from the dialog's data tables and form controls, writes it
' to disk and, when a setting asks for it, posts it to a SOAP service over HTTPS. Header values
' come from the purchaseOrder, salesOrder, configuration and address tables, with several fields
' falling back through a chain of alternatives. Then one OrderLine is written per current
' purchaseOrderDetail row in LineNumber order, and processOrderLineData fills each line from the
' OrderLineData1 mapping rows. Combo-box selections are turned into mapping-table rows by id, and
' the service's reply is saved beside the request and summarised in StatusListBox and the file
' log.
Imports System.Xml
Imports System.IO
Imports System.Net
Imports System.ServiceModel
Imports PrilaRo.ObjectExtensions

Partial Public Class PrilaRoDialog
	Inherits Form

#Region " PO Xml "

	''' <summary>
	''' Builds the order XML, saves it as destination\PO\PO.xml and, when SendToRenvetec is set, sends
	''' it. Returns False only when there is no purchase order, no PO number or no product of type 1
	''' to 4. A send that returns nothing still returns True. Exceptions from file, parsing or
	''' service calls are not caught here.
	''' </summary>
	Private Function createPurchaseOrderXML() As Boolean
		' Stays False unless every guard below passes; it is set True only after the document is
		' saved and any send has been handled, even when the service returns nothing.
		Dim successful As Boolean = False

		If IsNotNothing(purchaseOrder) Then
			fFileLogger.AppendLine("Retreiving Purchase Order Number")
			' The empty-string default makes a missing PO number fail the IsSomething test below,
			' so nothing is written or sent for it.
			Dim purchaseOrderNumber As String = Utility.GetValue(purchaseOrder, "PurchaseOrderNumber", 1, "")

			If IsSomething(purchaseOrderNumber) Then
				fFileLogger.AppendLine("Checking for products")
				' The type filter only gates the whole export; the line loop further down walks
				' every current detail row, whatever its type.
				If IsNotNothing(purchaseOrderDetail) AndAlso IsSomething(purchaseOrderDetail.Select("ProductType IN (1, 2, 3, 4)", "", DataViewRowState.CurrentRows)) Then
					fFileLogger.AppendLine("Creating XML Document")
					Dim xmlDoc As New XmlDocument()
					' Added before the root so the declaration is the document's first node.
					XmlHelper.AddElement(xmlDoc, XmlHelper.CreateXmlDeclaration(xmlDoc, "1.0", "utf-8", Nothing))

					fFileLogger.AppendLine("Creating Order Element")
					Dim orderElement As XmlElement = XmlHelper.AddElement(xmlDoc, "Order")
					XmlHelper.AddAttribute(orderElement, "XMLversion", "RaldevexSchema_1_29_2016")
					XmlHelper.AddAttribute(orderElement, "TransferSequenceNumber", "1")
					XmlHelper.AddAttribute(orderElement, "SoftwareName", "DALMENO")
					' Taken from the running assembly's version info, so it changes with each
					' build's version number.
					XmlHelper.AddAttribute(orderElement, "SoftwareVersion", My.Application.Info.Version.ToString())

					fFileLogger.AppendLine("Creating Header Information")
					Dim headerInformationElement As XmlElement = XmlHelper.AddElement(xmlDoc, orderElement, "HeaderInformation")
					Dim manufacturer As String = Utility.GetValue(ediProduct, "Manufacturer", 1, "")
					' Maps the EDI manufacturer code to a name; a code other than CD, CC or GR
					' passes Nothing as the element text.
					XmlHelper.AddTextElement(xmlDoc, headerInformationElement, "Manufacturer", If(manufacturer = "CD", "Ceco", If(manufacturer = "CC", "Curries", If(manufacturer = "GR", "Graham", Nothing))))
					' The same checkbox decides later whether an EdgeProject value in the reply is
					' shown and opened.
					If UseEdgeCheckBox.Checked Then
						XmlHelper.AddTextElement(xmlDoc, headerInformationElement, "OrderCompletionInEDGE", "Y")
					End If
					' Reads the configuration row whose Key is IsMetric; a missing row defaults to
					' "False", giving Imperial, while text that CBool cannot convert throws.
					XmlHelper.AddTextElement(xmlDoc, headerInformationElement, "MeasurementSystem", If(CBool(Utility.GetValue(configuration, "Value", 1, "Key = 'IsMetric'", Nothing, "False")), "Metric", "Imperial"))
					XmlHelper.AddTextElement(xmlDoc, headerInformationElement, "POnumber", purchaseOrderNumber)
					Dim projectInfoElement As XmlElement = XmlHelper.AddElement(xmlDoc, headerInformationElement, "ProjectInfo")
					' With no sales order value, the PO number becomes the project name and the
					' description falls back to the fixed text, which covers purchase orders
					' raised for stock.
					XmlHelper.AddTextElement(xmlDoc, projectInfoElement, "ProjectName", Utility.GetValue(salesOrder, "OrderNumber", 1, purchaseOrderNumber))
					XmlHelper.AddTextElement(xmlDoc, projectInfoElement, "ProjectDesc", Utility.GetValue(salesOrder, "OrderDescription", 1, "Stock Replenishment"))

					' Falls back from the sales order's address to the customer ship-to address
					' and then to the PO's warehouse address; if all three are empty, no project
					' location elements are written.
					Dim addressId As String = Utility.GetValue(salesOrder, "OrderAddressId", 1,
																	  Utility.GetValue(salesOrder, "CustomerShipToAddressId", 1,
																					   Utility.GetValue(purchaseOrder, "WarehouseAddressId", 1)))
					If IsSomething(addressId) Then
						Dim orderAddress As Address = getAddress(addressId)
						' Address1 and Address2 are joined by Concatenate with a space into one
						' element.
						XmlHelper.AddTextElement(xmlDoc, projectInfoElement, "ProjectAddress", Concatenate(orderAddress.Address1, orderAddress.Address2, " "))
						XmlHelper.AddTextElement(xmlDoc, projectInfoElement, "ProjectCity", orderAddress.City)
						XmlHelper.AddTextElement(xmlDoc, projectInfoElement, "ProjectState", orderAddress.ProvinceState)
						XmlHelper.AddTextElement(xmlDoc, projectInfoElement, "ProjectZip", orderAddress.PostalZipCode)
						XmlHelper.AddTextElement(xmlDoc, projectInfoElement, "ProjectCountry", getCountry2(orderAddress.Country))
					End If

					XmlHelper.AddTextElement(xmlDoc, headerInformationElement, "ProjectTransferSequenceNumber", "1")
					XmlHelper.AddTextElement(xmlDoc, headerInformationElement, "CustomerNumber", Utility.GetValue(purchaseOrder, "SupplierCustomerAccount", 1))
					Dim soldToInfoElement As XmlElement = XmlHelper.AddElement(xmlDoc, headerInformationElement, "SoldToInfo")
					XmlHelper.AddTextElement(xmlDoc, soldToInfoElement, "SoldToName", Utility.GetValue(purchaseOrder, "DivisionPOName", 1))
					' Unlike the other address blocks, the sold-to address is fetched with no
					' emptiness check on DivisionPOAddressId.
					Dim billToAddress As Address = getAddress(Utility.GetValue(purchaseOrder, "DivisionPOAddressId", 1))
					XmlHelper.AddTextElement(xmlDoc, soldToInfoElement, "SoldToAddress1", Concatenate(billToAddress.Address1, billToAddress.Address2, " "))
					XmlHelper.AddTextElement(xmlDoc, soldToInfoElement, "SoldToCity", billToAddress.City)
					XmlHelper.AddTextElement(xmlDoc, soldToInfoElement, "SoldToState", billToAddress.ProvinceState)
					XmlHelper.AddTextElement(xmlDoc, soldToInfoElement, "SoldToZip", billToAddress.PostalZipCode)
					XmlHelper.AddTextElement(xmlDoc, soldToInfoElement, "SoldToCountry", getCountry2(billToAddress.Country))

					Dim shippingInfoElement As XmlElement = XmlHelper.AddElement(xmlDoc, headerInformationElement, "ShippingInfo")
					' One flag chooses both the shipping name and the shipping address id,
					' customer ship-to fields for direct shipments and division or warehouse
					' fields otherwise.
					Dim isDirectShipment As Boolean = CBool(Utility.GetValue(purchaseOrder, "IsDirectShipment", 1))
					XmlHelper.AddTextElement(xmlDoc, shippingInfoElement, "ShippingName", Utility.GetValue(purchaseOrder, IIf(isDirectShipment, "CustomerShipToName", "DivisionPOName"), 1))
					addressId = Utility.GetValue(purchaseOrder, IIf(isDirectShipment, "CustomerShipToAddressId", "WarehouseAddressId"), 1)
					If IsSomething(addressId) Then
						Dim shipToAddress As Address = getAddress(addressId)

						' The street lines come from the address table's multi-line Address text
						' rather than from the Address object. Lines split on CRLF: "A", "B", "C",
						' "D" give ShippingAddress1 "A", ShippingAddress2 "B" and ShippingAddress3
						' "C D".
						Dim shipToAddressText As String = Utility.GetValue(address, "Address", 1, "AddressId = " & addressId, Nothing, Nothing)
						If IsSomething(shipToAddressText) Then
							Dim splitAddress() As String = Split(shipToAddressText, vbCrLf)
							If splitAddress.Length > 0 Then XmlHelper.AddTextElement(xmlDoc, shippingInfoElement, "ShippingAddress1", splitAddress(0))
							If splitAddress.Length > 1 Then XmlHelper.AddTextElement(xmlDoc, shippingInfoElement, "ShippingAddress2", splitAddress(1))
							If splitAddress.Length > 2 Then XmlHelper.AddTextElement(xmlDoc, shippingInfoElement, "ShippingAddress3", String.Join(" ", splitAddress, 2, splitAddress.Length - 2))
						End If
						XmlHelper.AddTextElement(xmlDoc, shippingInfoElement, "ShippingCity", shipToAddress.City)
						XmlHelper.AddTextElement(xmlDoc, shippingInfoElement, "ShippingProvinceState", shipToAddress.ProvinceState)
						XmlHelper.AddTextElement(xmlDoc, shippingInfoElement, "ShippingZip", shipToAddress.PostalZipCode)
						XmlHelper.AddTextElement(xmlDoc, shippingInfoElement, "ShippingCountry", getCountry2(shipToAddress.Country))
					End If
					' Only direct shipments are flagged as going to the jobsite; otherwise the
					' element is left out.
					If isDirectShipment Then XmlHelper.AddTextElement(xmlDoc, shippingInfoElement, "ShipToJobsite", "Y")

					Dim shContactInfoElement As XmlElement = XmlHelper.AddElement(xmlDoc, shippingInfoElement, "SHContactInfo")
					' contactName and contactAddressId fall back to the orderer's values and are
					' reused for ContactInfo below, so both blocks describe the same person.
					Dim contactName As String = Utility.GetValue(purchaseOrder, "ContactName", 1,
																		Utility.GetValue(purchaseOrder, "OrderedByName", 1))
					XmlHelper.AddTextElement(xmlDoc, shContactInfoElement, "SHContactName", contactName)
					Dim contactAddressId As String = Utility.GetValue(purchaseOrder, "ContactAddressId", 1,
																			 Utility.GetValue(purchaseOrder, "OrderedByContactAddressId", 1))
					If IsSomething(contactAddressId) Then
						Dim contactAddress As Address = getAddress(contactAddressId)
						XmlHelper.AddTextElement(xmlDoc, shContactInfoElement, "SHContactPhoneNumber", contactAddress.Phone)
						XmlHelper.AddTextElement(xmlDoc, shContactInfoElement, "SHContactEmail", contactAddress.Email)
					End If

					' The selected value is cast to an Integer id and looked up; a row whose Sort
					' is 1 or less writes nothing, and so does an id with no row.
					If IsNotNothing(ShipViaComboBox.SelectedValue) Then
						Dim shipVia As RenvetecDoorFrameXmlMappingData.ShipViaRow =
								RenvetecDoorFrameXmlMappingData.ShipVia.FindByShipViaId(CInt(ShipViaComboBox.SelectedValue))
						If IsNotNothing(shipVia) AndAlso shipVia.Sort > 1 Then
							XmlHelper.AddTextElement(xmlDoc, shippingInfoElement, "ShipVia", shipVia.ShipVia)
							XmlHelper.AddTextElement(xmlDoc, shippingInfoElement, "ShipViaCode", shipVia.ShipViaCode)
						End If
					End If

					If IsNotNothing(CarrierComboBox.SelectedValue) Then
						Dim carrier As RenvetecDoorFrameXmlMappingData.CarrierRow =
								RenvetecDoorFrameXmlMappingData.Carrier.FindByCarrierId(CInt(CarrierComboBox.SelectedValue))
						If IsNotNothing(carrier) AndAlso carrier.Sort > 1 Then
							XmlHelper.AddTextElement(xmlDoc, shippingInfoElement, "Carrier", carrier.Carrier)
						End If
					End If

					If IsNotNothing(PrepaidCollectComboBox.SelectedValue) Then
						Dim prepaidCollect As RenvetecDoorFrameXmlMappingData.PrepaidCollectRow =
								RenvetecDoorFrameXmlMappingData.PrepaidCollect.FindByPrepaidCollectId(CInt(PrepaidCollectComboBox.SelectedValue))
						If IsNotNothing(prepaidCollect) AndAlso prepaidCollect.Sort > 1 Then
							XmlHelper.AddTextElement(xmlDoc, shippingInfoElement, "PrepaidCollect", prepaidCollect.PrepaidCollect)
						End If
					End If

					' The note text is written verbatim as the shipping instruction; an empty box
					' writes no element.
					If IsSomething(NoteTextBox.Text) Then XmlHelper.AddTextElement(xmlDoc, shippingInfoElement, "ShippingInstruction", NoteTextBox.Text)

					' Created before its children are known, then removed after the transfer
					' lookups if none of them added anything.
					Dim transferShipmentElement As XmlElement = XmlHelper.AddElement(xmlDoc, shippingInfoElement, "TransferShipment")
					If IsNotNothing(TransferPointComboBox.SelectedValue) Then
						Dim transferPoint As RenvetecDoorFrameXmlMappingData.TransferPointRow =
								RenvetecDoorFrameXmlMappingData.TransferPoint.FindByTransferPointId(CInt(TransferPointComboBox.SelectedValue))
						If IsNotNothing(transferPoint) AndAlso transferPoint.Sort > 1 Then
							XmlHelper.AddTextElement(xmlDoc, transferShipmentElement, "TSType", transferPoint.TransferShipmentType)
							XmlHelper.AddTextElement(xmlDoc, transferShipmentElement, "TransferPoint", transferPoint.TransferPoint)
							XmlHelper.AddTextElement(xmlDoc, transferShipmentElement, "TransferPointDesc", transferPoint.TransferPointDescription)
						End If
					End If

					' The ShipVia table is used here too, but only the ShipVia text is written for
					' the transfer leg, not the code.
					If IsNotNothing(TransferShipViaComboBox.SelectedValue) Then
						Dim shipVia As RenvetecDoorFrameXmlMappingData.ShipViaRow = RenvetecDoorFrameXmlMappingData.ShipVia.FindByShipViaId(CInt(TransferShipViaComboBox.SelectedValue))
						If IsNotNothing(shipVia) AndAlso shipVia.Sort > 1 Then XmlHelper.AddTextElement(xmlDoc, transferShipmentElement, "TSShipVia", shipVia.ShipVia)
					End If

					If IsNotNothing(TransferCarrierComboBox.SelectedValue) Then
						Dim carrier As RenvetecDoorFrameXmlMappingData.CarrierRow = RenvetecDoorFrameXmlMappingData.Carrier.FindByCarrierId(CInt(TransferCarrierComboBox.SelectedValue))
						If IsNotNothing(carrier) AndAlso carrier.Sort > 1 Then XmlHelper.AddTextElement(xmlDoc, transferShipmentElement, "TSCarrier", carrier.Carrier)
					End If

					' If no transfer point, ship via or carrier was chosen with Sort above 1, the
					' empty TransferShipment element is taken out of ShippingInfo.
					If Not transferShipmentElement.HasChildNodes Then shippingInfoElement.RemoveChild(transferShipmentElement)

					' Unlike TransferShipment, ContactInfo stays in the document even when no
					' contact address id fills it.
					Dim contactInfoElement As XmlElement = XmlHelper.AddElement(xmlDoc, headerInformationElement, "ContactInfo")

					If IsSomething(contactAddressId) Then
						Dim contactAddress As Address = getAddress(contactAddressId)
						XmlHelper.AddTextElement(xmlDoc, contactInfoElement, "ContactName", contactName)
						XmlHelper.AddTextElement(xmlDoc, contactInfoElement, "ContactPhone", contactAddress.Phone)
						XmlHelper.AddTextElement(xmlDoc, contactInfoElement, "ContactEmail", contactAddress.Email)
						XmlHelper.AddTextElement(xmlDoc, contactInfoElement, "ContactFax", contactAddress.Fax)
					End If

					' The PDF path comes from the configuration key PDFFilename; a path that is
					' missing or points to no file means no AttachmentInfo is written.
					Dim pdfFilename As String = Utility.GetValue(configuration, "Value", 1, "Key = 'PDFFilename'", Nothing, Nothing)
					If IsSomething(pdfFilename) AndAlso File.Exists(pdfFilename) Then
						Dim attachmentInfo As XmlElement = XmlHelper.AddElement(xmlDoc, headerInformationElement, "AttachmentInfo")
						' The attachment id is built from the PO number, not from the source
						' file's name.
						XmlHelper.AddTextElement(xmlDoc, attachmentInfo, "AttachmentID", purchaseOrderNumber & ".pdf")

						' The PDF is copied to the temp folder, overwriting any file of the same
						' name there, then CreateBase64File writes a .base64 file beside it. That
						' file's text becomes AttachmentFile, and both temp files are deleted
						' afterwards.
						File.Copy(pdfFilename, Path.Combine(Path.GetTempPath(), Path.GetFileName(pdfFilename)), True)
						Utility.CreateBase64File(Path.Combine(Path.GetTempPath(), Path.GetFileName(pdfFilename)), Path.Combine(Path.GetTempPath(), Path.GetFileNameWithoutExtension(pdfFilename) & ".base64"))

						XmlHelper.AddTextElement(xmlDoc, attachmentInfo, "AttachmentFile", ReadFile(Path.Combine(Path.GetTempPath(), Path.GetFileNameWithoutExtension(pdfFilename) & ".base64")).ToString(), "")
						File.Delete(Path.Combine(Path.GetTempPath(), Path.GetFileName(pdfFilename)))
						File.Delete(Path.Combine(Path.GetTempPath(), Path.GetFileNameWithoutExtension(pdfFilename) & ".base64"))
					End If

					Dim requiredDate As String = Utility.GetValue(purchaseOrder, "RequiredDate", 1)
					' CDate parses the stored text using the current culture; the output is always
					' year-month-day with zero-padded month and day.
					If IsSomething(requiredDate) Then XmlHelper.AddTextElement(xmlDoc, headerInformationElement, "RequiredDate", CDate(requiredDate).ToString("yyyy-MM-dd"))

					' A quote is written only when the prefix id is above 0 and a quote number is
					' entered; the revision comes from the combo's text and may be empty.
					If IsNotNothing(QuotePrefixComboBox.SelectedValue) AndAlso
					   CInt(QuotePrefixComboBox.SelectedValue) > 0 AndAlso
					   IsSomething(QuoteNumberTextBox.Text) Then
						Dim quotePrefix As RenvetecDoorFrameXmlMappingData.QuotePrefixRow =
								RenvetecDoorFrameXmlMappingData.QuotePrefix.FindByQuotePrefixId(CInt(QuotePrefixComboBox.SelectedValue))

						If IsNotNothing(quotePrefix) Then
							Dim quoteNumberElement As XmlElement = XmlHelper.AddElement(xmlDoc, headerInformationElement, "QuoteNumber")

							XmlHelper.AddTextElement(xmlDoc, quoteNumberElement, "QuotePrefix", quotePrefix.QuotePrefix)
							XmlHelper.AddTextElement(xmlDoc, quoteNumberElement, "QuoteNum", QuoteNumberTextBox.Text)
							XmlHelper.AddTextElement(xmlDoc, quoteNumberElement, "QuoteRevision", QuoteRevisionComboBox.Text)
						End If
					End If

					' Here the selected id itself must exceed 1, not the row's Sort as in the
					' shipping lookups.
					If IsNotNothing(ProgramTypeComboBox.SelectedValue) AndAlso CInt(ProgramTypeComboBox.SelectedValue) > 1 Then
						Dim programType As RenvetecDoorFrameXmlMappingData.ProgramTypeRow = RenvetecDoorFrameXmlMappingData.ProgramType.FindByProgramTypeId(CInt(ProgramTypeComboBox.SelectedValue))

						If IsNotNothing(programType) Then
							XmlHelper.AddTextElement(xmlDoc, headerInformationElement, "ProgramType", programType.ProgramType)
							XmlHelper.AddTextElement(xmlDoc, headerInformationElement, "ProgramTypeDesc", programType.ProgramTypeDescription)
						End If
					End If

					' Falls back to the configuration value CreatedByName when the PO has no
					' orderer name.
					XmlHelper.AddTextElement(xmlDoc, headerInformationElement, "SenderName", Utility.GetValue(purchaseOrder, "OrderedByName", 1,
																																	 Utility.GetValue(configuration, "Value", 1, "Key = 'CreatedByName'", Nothing, Nothing)))

					Dim orderedByAddressId As String = Utility.GetValue(purchaseOrder, "OrderedByContactAddressId", 1)
					' With an orderer address both email and phone come from it; otherwise only
					' SenderEmail is written, from the CreatedByEmail configuration value, and no
					' SenderPhone.
					If IsSomething(orderedByAddressId) Then
						Dim orderedByAddress As Address = getAddress(orderedByAddressId)
						XmlHelper.AddTextElement(xmlDoc, headerInformationElement, "SenderEmail", orderedByAddress.Email)
						XmlHelper.AddTextElement(xmlDoc, headerInformationElement, "SenderPhone", orderedByAddress.Phone)
					Else
						XmlHelper.AddTextElement(xmlDoc, headerInformationElement, "SenderEmail", Utility.GetValue(configuration, "Value", 1, "Key = 'CreatedByEmail'", Nothing, Nothing))
					End If

					fFileLogger.AppendLine("Creating Order Lines")
					' Lines are emitted in ascending LineNumber order. Field(Of Integer) throws on
					' a DBNull LineNumber, EdiProductId, ProductType, Quantity or
					' PurchaseOrderDetailId.
					For Each purchaseOrderDetailRow As DataRow In CurrentRows(purchaseOrderDetail).OrderBy(Function(o) o.Field(Of Integer)("LineNumber"))
						Dim ediProductId As Integer = purchaseOrderDetailRow.Field(Of Integer)("EdiProductId")
						' FirstOrDefault returns Nothing when no EDI product row has this id.
						Dim ediProductRow As DataRow = (From o In CurrentRows(ediProduct)
															Where o.Field(Of Integer)("EdiProductId") = ediProductId).FirstOrDefault

						Dim orderLineElement As XmlElement = XmlHelper.AddElement(xmlDoc, orderElement, "OrderLine")
						' The stored integer is cast straight to the ProductType enum, and that
						' value drives the part-number branch below.
						Dim detailProductType As ProductType = CType(purchaseOrderDetailRow.Field(Of Integer)("ProductType"), ProductType)
						' getValue receives the numeric key, the EDI product id, "Configured" and
						' the line's product type, and its result is written as the ProductType
						' text.
						XmlHelper.AddTextElement(xmlDoc, orderLineElement, "ProductType", getValue(2392,
																								  ediProductId,
																								  "Configured",
																								  detailProductType))
						XmlHelper.AddTextElement(xmlDoc, orderLineElement, "LineNumber", purchaseOrderDetailRow.Field(Of Integer)("LineNumber").ToString())

						' Elevation lines always get the fixed part number FRUNITS and skip the
						' getValue lookup.
						If detailProductType = ProductType.Elevation Then
							XmlHelper.AddTextElement(xmlDoc, orderLineElement, "PartNumber", "FRUNITS")
						Else
							Dim activeRating As String = Nothing
							' For doors, the first opening linked to this detail decides the
							' rating: on a pair opening the link's Active flag gives DRACT or
							' DRINACT; a single opening or no opening table gives DR. Other
							' non-elevation types pass Nothing.
							If detailProductType = ProductType.Door Then
								If IsSomething(purchaseOrderDetailOpening) Then
									Dim activeValues = From purchaseOrderDetailOpeningRow In CurrentRows(purchaseOrderDetailOpening)
													   Join openingRow In CurrentRows(opening)
													   On purchaseOrderDetailOpeningRow.Field(Of Integer)("OpeningId") Equals openingRow.Field(Of Integer)("OpeningId")
													   Where purchaseOrderDetailOpeningRow.Field(Of Integer)("PurchaseOrderDetailId") = purchaseOrderDetailRow.Field(Of Integer)("PurchaseOrderDetailId")
													   Take 1
													   Select New With {.IsPair = openingRow.Field(Of Boolean)("IsPair"),
																		.IsActive = purchaseOrderDetailOpeningRow.Field(Of Boolean)("Active")}

									If IsSomething(activeValues) AndAlso activeValues(0).IsPair Then
										activeRating = If(activeValues(0).IsActive, "DRACT", "DRINACT")
									Else
										activeRating = "DR"
									End If
								Else
									activeRating = "DR"
								End If
							End If
							XmlHelper.AddTextElement(xmlDoc, orderLineElement, "PartNumber", getValue(2218,
																									 ediProductId,
																									 activeRating,
																									 detailProductType))
						End If

						' CusPartNumber carries the detail row's id, and the line number is
						' written twice, as LineNumber and as POLineNumber.
						XmlHelper.AddTextElement(xmlDoc, orderLineElement, "CusPartNumber", purchaseOrderDetailRow.Field(Of Integer)("PurchaseOrderDetailId").ToString())
						XmlHelper.AddTextElement(xmlDoc, orderLineElement, "Quantity", purchaseOrderDetailRow.Field(Of Integer)("Quantity").ToString())

						If IsNotNothing(purchaseOrderDetailOpening) Then
							' Openings linked to this detail are grouped by opening number and
							' sort, and their quantities summed. Two links to opening "101" with
							' quantities 2 and 3 give one MarkNumber "101" with Qty 5; marks are
							' ordered by Sort and then by OpeningNumber.
							Dim query = (From purchaseOrderDetailOpeningRow In CurrentRows(purchaseOrderDetailOpening)
								   Where purchaseOrderDetailOpeningRow.Field(Of Integer)("PurchaseOrderDetailId") = purchaseOrderDetailRow.Field(Of Integer)("PurchaseOrderDetailId")
								   Join openingRow In CurrentRows(opening)
									 On purchaseOrderDetailOpeningRow.Field(Of Integer)("OpeningId") Equals openingRow.Field(Of Integer)("OpeningId")
								   Group By OpeningNumber = openingRow.Field(Of String)("OpeningNumber"),
											Sort = openingRow.Field(Of Integer)("Sort") Into Quantity = Sum(purchaseOrderDetailOpeningRow.Field(Of Integer)("Quantity"))
								   Select OpeningNumber, Sort, Quantity).OrderBy(Function(o) o.Sort).ThenBy(Function(o) o.OpeningNumber)

							If IsSomething(query) Then
								For Each mark In query
									Dim markNumberElement As XmlElement = XmlHelper.AddElement(xmlDoc, orderLineElement, "MarkNumber")

									XmlHelper.AddTextElement(xmlDoc, markNumberElement, "MarkID", mark.OpeningNumber)
									XmlHelper.AddTextElement(xmlDoc, markNumberElement, "Qty", mark.Quantity.ToString())
								Next
							End If
						End If

						XmlHelper.AddTextElement(xmlDoc, orderLineElement, "POLineNumber", purchaseOrderDetailRow.Field(Of Integer)("LineNumber").ToString())

						fFileLogger.AppendLine("Creating Order Line Data")
						Dim orderLineDataElement As XmlElement = XmlHelper.AddElement(xmlDoc, orderLineElement, "OrderLineData")

						' Mapping rows are processed in Sort order, which sets the order of the
						' children processOrderLineData adds under OrderLineData.
						For Each orderLineDataRow As RenvetecDoorFrameXmlMappingData.OrderLineData1Row In RenvetecDoorFrameXmlMappingData.OrderLineData1.OrderBy(Function(o) o.Sort)
							processOrderLineData(xmlDoc, orderLineDataElement, orderLineDataRow, ediProductId, purchaseOrderDetailRow, detailProductType)
						Next

						' The OrderLineData element is dropped when no mapping row produced output
						' for this line.
						If Not orderLineDataElement.HasChildNodes Then orderLineElement.RemoveChild(orderLineDataElement)
					Next

					fFileLogger.AppendLine("Saving data")
					' CreateDirectory also creates any missing parent folders, and Save overwrites
					' an existing file of the same name.
					Dim xmlFilename As String = Path.Combine(destination, purchaseOrderNumber, purchaseOrderNumber & ".xml")
					If Not Directory.Exists(Path.GetDirectoryName(xmlFilename)) Then
						fFileLogger.AppendLine("Creating destination folder")
						Directory.CreateDirectory(Path.GetDirectoryName(xmlFilename))
					End If
					xmlDoc.Save(xmlFilename)

					' The file is saved before sending, so it stays on disk even if the service
					' call throws.
					If My.Settings.SendToRenvetec Then
						fFileLogger.AppendLine("Sending data to Renvetec" & IIf(My.Settings.UseTest, " - Test", ""))
						Dim returnedXml As String = Nothing
						' With the default buffered transfer mode, WCF requires MaxBufferSize to
						' equal MaxReceivedMessageSize, so both are set from the same constant.
						Const MAX_SIZE As Integer = Integer.MaxValue - 100

						Dim binding As BasicHttpBinding = New BasicHttpBinding()
						' All four binding timeouts are 30 minutes, so a slow service can keep
						' this call running for a long time.
						binding.OpenTimeout = TimeSpan.FromMinutes(30)
						binding.SendTimeout = TimeSpan.FromMinutes(30)
						binding.ReceiveTimeout = TimeSpan.FromMinutes(30)
						binding.CloseTimeout = TimeSpan.FromMinutes(30)
						binding.MaxBufferPoolSize = MAX_SIZE
						binding.MaxBufferSize = MAX_SIZE
						binding.MaxReceivedMessageSize = MAX_SIZE
						' Transport security needs an https endpoint address. Setting
						' SecurityProtocol changes it for the whole process, not just this client.
						binding.Security.Mode = BasicHttpSecurityMode.Transport
						ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12


						' The UseTest setting picks both the test client type and the test
						' address. Both branches share the binding and send the whole document as
						' one string through ProcessXML.
						If My.Settings.UseTest Then
							Using renvetecService As New RenvetecTestServiceReference.RaldevexDOTServiceClient(binding, New EndpointAddress(My.Settings.RenvetecTestAddress))
								returnedXml = renvetecService.ProcessXML(xmlDoc.OuterXml)
							End Using
						Else
							Using renvetecService As New RenvetecProductionServiceReference.RaldevexDOTServiceClient(binding, New EndpointAddress(My.Settings.RenvetecProductionAddress))
								returnedXml = renvetecService.ProcessXML(xmlDoc.OuterXml)
							End Using
						End If

						fFileLogger.AppendLine("Processing returned data")
						If IsSomething(returnedXml) Then
							Dim responseXmlDoc As XmlDocument = New XmlDocument()
							' LoadXml throws on a reply that is not well-formed XML; a good reply
							' is saved beside the request as the same name with "_Response"
							' appended.
							responseXmlDoc.LoadXml(returnedXml)
							responseXmlDoc.Save(Path.Combine(Path.GetDirectoryName(xmlFilename), Path.GetFileNameWithoutExtension(xmlFilename) & "_Response.xml"))
							Dim responseData As DataSet = New DataSet()
							' DataSet.ReadXml infers tables from the reply's elements; only the
							' first row of a table named ReturnXML is read below.
							responseData.ReadXml(New XmlNodeReader(responseXmlDoc))

							fFileLogger.AppendLine("Checking response")
							' A reply with no ReturnXML table, no rows or no Status column shows
							' nothing, and the method still returns True.
							If responseData.Tables.Contains("ReturnXML") AndAlso CurrentRowCount(responseData.Tables("ReturnXML")) > 0 Then
								If responseData.Tables("ReturnXML").Columns.Contains("Status") Then
									StatusListBox.Items.Add("")
									StatusListBox.Items.Add("Status = " & responseData.Tables("ReturnXML")(0).Item("Status").ToString())
									fFileLogger.AppendLine("Status = " & responseData.Tables("ReturnXML")(0).Item("Status").ToString())

									If responseData.Tables("ReturnXML").Columns.Contains("OrderNumber") Then
										StatusListBox.Items.Add("")
										StatusListBox.Items.Add("Order Number = " & responseData.Tables("ReturnXML")(0).Item("OrderNumber").ToString())
										fFileLogger.AppendLine("Order Number = " & responseData.Tables("ReturnXML")(0).Item("OrderNumber").ToString())
									End If

									' The EdgeProject value is shown only when the EDGE checkbox
									' was ticked and the value is not empty.
									If UseEdgeCheckBox.Checked AndAlso responseData.Tables("ReturnXML").Columns.Contains("EdgeProject") AndAlso IsSomething(responseData.Tables("ReturnXML")(0).Item("EdgeProject").ToString()) Then
										StatusListBox.Items.Add("")
										StatusListBox.Items.Add("Edge Project = " & responseData.Tables("ReturnXML")(0).Item("EdgeProject").ToString())
										fFileLogger.AppendLine("Edge Project = " & responseData.Tables("ReturnXML")(0).Item("EdgeProject").ToString())

										Dim edgeProjectUri As Uri = Nothing
										' Only absolute http or https URIs are passed to
										' Process.Start as the file name; any other value is shown
										' and logged but not opened.
										If Uri.TryCreate(responseData.Tables("ReturnXML")(0).Item("EdgeProject").ToString(), UriKind.Absolute, edgeProjectUri) AndAlso
										   (edgeProjectUri.Scheme = Uri.UriSchemeHttps OrElse edgeProjectUri.Scheme = Uri.UriSchemeHttp) Then
											Using oProcess As New Process()
												oProcess.StartInfo.FileName = edgeProjectUri.AbsoluteUri
												oProcess.Start()
											End Using
										End If
									End If
								End If
							End If
						Else
							StatusListBox.Items.Add("")
							StatusListBox.Items.Add("No data was returned from Renvetec.")
							fFileLogger.AppendLine("No data was returned from Renvetec.")
						End If

						' Forces the status list to repaint now rather than waiting for the next
						' paint message.
						StatusListBox.Refresh()
					End If

					' Reached whether or not a send happened and whatever status the service
					' reported.
					successful = True
				End If
			End If
		End If

		Return successful
	End Function

#End Region

End Class
