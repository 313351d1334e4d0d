Imports System.IO

''' <summary>One test for each job the program does, driven through the dialog as a user drives it.</summary>
Public Class JobTests

    ''' <summary>
    ''' Opening the sample order must leave exactly one log file in the order folder's Log
    ''' subfolder, because Single throws on zero or several. It must also fill every lookup combo
    ''' box from its bound table without putting any line in the status list.
    ''' </summary>
    <Fact>
    Public Sub Job1_OpeningAnOrderLoadsItWritesTheLogAndFillsTheLists()
        Dim order As DataSet = SampleOrder()
        Using dialog As PrilaRoDialog = Open(order)
            Dim log As String = Directory.GetFiles(Path.Combine(Folder(order), "Log"), "*.log").Single()
            ' The log name is a timestamp with the date and time joined by an underscore and every
            ' other part split by hyphens, so the name carries no spaces or colons.
            Assert.Matches("^\d{4}-\d\d-\d\d_\d\d-\d\d-\d\d\.log$", Path.GetFileName(log))
            Assert.Contains("Loading EDI data", File.ReadAllText(log))
            Assert.True(dialog.SendButton.Enabled)
            Assert.Empty(Status(dialog))
            Assert.Equal("Deliver to dock 4, call 30 minutes ahead", dialog.NoteTextBox.Text)
            Assert.False(dialog.UseEdgeCheckBox.Checked)
            ' Revisions are listed by position. Job4 picks index 3 and expects the saved revision
            ' text "3".
            Assert.Equal(1000, dialog.QuoteRevisionComboBox.Items.Count)
            ' The combo boxes are bound to DataTables, so each item is a DataRowView. The text a
            ' user sees is that row's Display column.
            Dim shown = Function(box As ComboBox) box.Items.Cast(Of DataRowView).Select(Function(v) v("Display").ToString()).ToArray()
            ' Each lookup list starts with an empty entry, so an order can be sent with that
            ' choice left blank.
            Assert.Equal({"", "Best Way", "Customer Pickup", "Truck"}, shown(dialog.ShipViaComboBox))
            Assert.Equal({"", "Old Dominion", "FedEx Freight", "UPS Freight"}, shown(dialog.CarrierComboBox))
            Assert.Equal({"", "Old Dominion", "FedEx Freight", "UPS Freight"}, shown(dialog.TransferCarrierComboBox))
            Assert.Equal({"", "Prepaid", "Collect", "Prepaid and Add"}, shown(dialog.PrepaidCollectComboBox))
            Assert.Equal({"", "ATL - Atlanta Service Center", "DAL - Dallas Service Center"}, shown(dialog.TransferPointComboBox))
            Assert.Equal({"", "Q", "QE"}, shown(dialog.QuotePrefixComboBox))
            ' Contains is used rather than Equal, because the program types are editable and saved
            ' between starts, as the Job8 tests show.
            Assert.Contains("QS - Quick Ship", shown(dialog.ProgramTypeComboBox))
        End Using
    End Sub

    ''' <summary>
    ''' The path names a file that does not exist, so the program must show its Open dialog before
    ''' any main window appears.
    ''' </summary>
    <Fact>
    Public Sub Job2_StartingWithoutAnOrderAsksForOneAndCancelEnds()
        Using program As New ProgramWindow(Path.Combine(Folder(SampleOrder()), "missing.xml"))
            Assert.NotNull(program.WaitForWindow("^Open$"))
            ' Escape cancels the Open dialog. PressUntilExit reports whether the process ended,
            ' and a false result fails with the given message.
            Assert.True(program.PressUntilExit("^Open$", "Escape"), "The program went on after Cancel")
            ' After a cancel the main window must never have been created.
            Assert.Null(program.FindWindow("^Dalmeno To Renvetec$"))
        End Using
    End Sub

    <Fact>
    Public Sub Job3_AnOrderWithoutConfigurationCannotBeSent()
        Dim order As DataSet = SampleOrder()
        ' Without the Configuration table, loading can't find the settings that the send depends
        ' on.
        order.Tables.Remove("Configuration")
        Using dialog As PrilaRoDialog = Open(order)
            ' The five leading spaces are part of the status text, because error and result lines
            ' are indented under the step lines.
            Assert.Contains("     Cannot find configuration table", Status(dialog))
            Assert.False(dialog.SendButton.Enabled)
            Assert.Equal("Close", dialog.CloseButton.Text)
        End Using
    End Sub

    ''' <summary>
    ''' The file is written by hand and cut off inside open elements, so reading the XML fails and
    ''' the dialog must report it instead of crashing.
    ''' </summary>
    <Fact>
    Public Sub Job3_AnOrderThatCannotBeReadShowsWhy()
        Dim order As DataSet = SampleOrder()
        Dim fileName As String = Path.Combine(Folder(order), "order.xml")
        File.WriteAllText(fileName, "<EdiData><Configuration>")
        Using dialog As PrilaRoDialog = Open(fileName)
            Dim lines As List(Of String) = Status(dialog)
            Assert.Contains("There was an error loading the Renvetec files", lines)
            ' The general error line must be followed by at least one more line that gives the
            ' cause.
            Assert.NotEqual("There was an error loading the Renvetec files", lines.Last())
            Assert.False(dialog.SendButton.Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' ImportRow appends a copy of the first detail row, and Delete plus AcceptChanges removes the
    ''' original. The sample's first line now sits last in the table, yet the output must still list
    ''' it first with LineNumber 1.
    ''' </summary>
    <Fact>
    Public Sub Job4_SendSavesTheOrderWithItsHeaderAndLinesInLineOrder()
        Dim order As DataSet = SampleOrder()
        Dim details As DataTable = order.Tables("PurchaseOrderDetail")
        Dim first As DataRow = details.Rows(0)
        details.ImportRow(first)
        first.Delete()
        order.AcceptChanges()
        Dim document As XmlDocument
        Using dialog As PrilaRoDialog = Open(order)
            ' SelectedValue sets the key of a bound row, not its position. Ship-via value 2 comes
            ' out as "Best Way", the second item shown, and carrier value 3 comes out as the third
            ' item shown.
            dialog.ShipViaComboBox.SelectedValue = 2
            dialog.CarrierComboBox.SelectedValue = 3
            dialog.PrepaidCollectComboBox.SelectedValue = 2
            dialog.TransferPointComboBox.SelectedValue = 2
            dialog.TransferShipViaComboBox.SelectedValue = 4
            dialog.TransferCarrierComboBox.SelectedValue = 2
            dialog.QuotePrefixComboBox.SelectedValue = 1
            dialog.QuoteNumberTextBox.Text = "55012"
            ' The revision combo box is set by index, while the others are set by key.
            dialog.QuoteRevisionComboBox.SelectedIndex = 3
            dialog.ProgramTypeComboBox.SelectedValue = 3
            ' Send returns the status lines, and this line confirms that the order file was
            ' written.
            Assert.Contains("     PurchaseOrder EDI file was created. Please check above for errors or warnings", Send(dialog))
        End Using
        ' The saved file is read after the dialog is disposed, so the test checks the file on disk
        ' rather than the dialog's state.
        document = SavedOrder(order)
        Dim header As XmlNode = document.SelectSingleNode("/Order/HeaderInformation")
        Assert.Equal("Ceco", Text(header, "Manufacturer"))
        Assert.Equal("Imperial", Text(header, "MeasurementSystem"))
        Assert.Equal("PO-10452", Text(header, "POnumber"))
        Assert.Equal("SO-8812", Text(header, "ProjectInfo/ProjectName"))
        Assert.Equal("Riverside Medical Center - Phase 2", Text(header, "ProjectInfo/ProjectDesc"))
        Assert.Equal("CA", Text(header, "ProjectInfo/ProjectCountry"))
        Assert.Equal("C-2231", Text(header, "CustomerNumber"))
        Assert.Equal("Dalmeno Doors Inc.", Text(header, "SoldToInfo/SoldToName"))
        Assert.Equal("US", Text(header, "SoldToInfo/SoldToCountry"))
        Assert.Equal("Riverside Medical Center", Text(header, "ShippingInfo/ShippingName"))
        Assert.Equal("Y", Text(header, "ShippingInfo/ShipToJobsite"))
        ' The ship-via name and its code "BW" both come from the one selection made above.
        Assert.Equal({"Best Way", "BW", "FedEx Freight", "Prepaid"},
                     {Text(header, "ShippingInfo/ShipVia"), Text(header, "ShippingInfo/ShipViaCode"), Text(header, "ShippingInfo/Carrier"), Text(header, "ShippingInfo/PrepaidCollect")})
        ' The TransferShipment children are checked in document order, so their sequence in the
        ' output is part of the contract.
        Assert.Equal({"SC", "ATL", "Atlanta Service Center", "Truck", "Old Dominion"}, Texts(header, "ShippingInfo/TransferShipment/*"))
        Assert.Equal("Deliver to dock 4, call 30 minutes ahead", Text(header, "ShippingInfo/ShippingInstruction"))
        Assert.Equal({"Sam Site", "519-555-0400", "sam.site@riverside.example", "519-555-0401"}, Texts(header, "ContactInfo/*"))
        Assert.Equal("2027-01-15", Text(header, "RequiredDate"))
        ' QuoteNumber holds the prefix, the number typed into the text box and the revision as
        ' three children, in that order.
        Assert.Equal({"Q", "55012", "3"}, Texts(header, "QuoteNumber/*"))
        Assert.Equal({"QS", "Quick Ship"}, {Text(header, "ProgramType"), Text(header, "ProgramTypeDesc")})
        Assert.Equal({"Pat Orderer", "pat.orderer@dalmeno.example", "614-555-0500"},
                     {Text(header, "SenderName"), Text(header, "SenderEmail"), Text(header, "SenderPhone")})
        ' Six lines numbered 1 to 6 show that the row moved above is still numbered and placed by
        ' its line order.
        Assert.Equal({"1", "2", "3", "4", "5", "6"}, Texts(document, "/Order/OrderLine/LineNumber"))
        Assert.Equal({"DRACT", "DRINACT", "DR", "FR-16", "FRUNITS", "ANCHOR-W"}, Texts(document, "/Order/OrderLine/PartNumber"))
        Assert.Equal({"Configured", "Configured", "Configured", "Frame", "Configured", "Part"}, Texts(document, "/Order/OrderLine/ProductType"))
        Assert.Equal({"102", "2"}, Texts(document, "/Order/OrderLine[LineNumber='3']/MarkNumber/*"))
    End Sub

    <Fact>
    Public Sub Job4_AnOrderWithoutDoorsFramesPartsOrElevationsSaysSo()
        Dim order As DataSet = SampleOrder()
        ' With every detail row marked as hardware, no row counts as a door, frame, part or
        ' elevation.
        For Each row As DataRow In order.Tables("PurchaseOrderDetail").Rows
            row("ProductType") = ProductType.Hardware
        Next
        Using dialog As PrilaRoDialog = Open(order)
            Assert.Contains("     No products were found", Send(dialog))
        End Using
        ' When no product is found, the send stops before any output is written, so the Orders
        ' folder is never created.
        Assert.False(Directory.Exists(Path.Combine(Folder(order), "Orders")))
    End Sub

    <Fact>
    Public Sub Job5_OrderLineDataFollowsTheMappingForEachProduct()
        Dim document As XmlDocument = SendAndRead(SampleOrder())
        Dim door As XmlElement = LineData(document, 1)
        Assert.Equal({"HMD-1", "E", "TRUE", "36", "84", "0.625"},
                     {Text(door, "ProductCode"), Text(door, "OpeningType"), Text(door, "ActiveLeaf"), Text(door, "NominalWidth"), Text(door, "NominalHeight"), Text(door, "Undercut")})
        Assert.Equal({"0.125", "0.125", "0.1875"}, Texts(door, "Clearances/*"))
        Assert.Equal({"18", "1.75", "STL"}, {Text(door, "Details/Gauge"), Text(door, "Details/Thickness"), Text(door, "Details/Material")})
        Assert.Equal({"Gray", "Y"}, Texts(door, "Details/Finish/Paint/*"))
        Assert.Equal({"HNG45", "3", "SDI-STD"}, {Text(door, "Prep[1]/PrepCode"), Text(door, "Prep[1]/PrepQuantity"), Text(door, "Prep[1]/PrepLocation")})
        ' Special locations are written with six fixed decimals, while other lengths such as
        ' "0.625" drop their trailing zeros.
        Assert.Equal({"9.842520", "39.370079", "68.897638"}, Texts(door, "Prep[1]/SpecialLocation/Dimension"))
        ' Prep[3] is XPath's third Prep element, counted from 1.
        Assert.Equal("2.375", Text(door, "Prep[3]/Backset"))
        Assert.Equal({"LITE", "24", "10", "NL", "WK1", "FLUSH"}, {Text(door, "Cutout[2]/CutoutType"), Text(door, "Cutout[2]/CutoutHeight"), Text(door, "Cutout[2]/CutoutWidth"),
                                                              Text(door, "Cutout[2]/LiteStyle"), Text(door, "Cutout[2]/WindowKit"), Text(door, "Cutout[2]/Surround")})
        Assert.Equal("DALMENO", Text(door, "Label"))
        ' Width and Throat belong to frames. A door line reports nominal sizes instead.
        Assert.Null(door.SelectSingleNode("Width"))
        Assert.Null(door.SelectSingleNode("Throat"))

        Dim frame As XmlElement = LineData(document, 4)
        Assert.Equal({"72", "84", "72", "84", "4.875", "2"},
                     {Text(frame, "Width"), Text(frame, "Height"), Text(frame, "OverallWidth"), Text(frame, "OverallHeight"), Text(frame, "Throat"), Text(frame, "HeadFace")})
        Assert.Equal({"ASA", "1", "SDI-40"}, {Text(frame, "Prep/PrepCode"), Text(frame, "Prep/PrepQuantity"), Text(frame, "Prep/PrepLocation")})
        ' A frame carries Width and Height rather than nominal sizes, and it has no thickness.
        Assert.Null(frame.SelectSingleNode("NominalWidth"))
        Assert.Null(frame.SelectSingleNode("Details/Thickness"))

        Dim elevation As XmlElement = LineData(document, 5)
        Assert.Equal({"96", "108", "E-1", "14", "Black"},
                     {Text(elevation, "Width"), Text(elevation, "Height"), Text(elevation, "ElevationNumber"), Text(elevation, "Details/Gauge"), Text(elevation, "Details/Finish/Paint/Color")})
        Assert.Equal({"CR", "1", "SDI-C"}, {Text(elevation, "Prep/PrepCode"), Text(elevation, "Prep/PrepQuantity"), Text(elevation, "Prep/PrepLocation")})

        Dim part As XmlElement = LineData(document, 6)
        Assert.Equal({"AW-1", "16"}, {Text(part, "ProductCode"), Text(part, "Details/Gauge")})
        Assert.Null(part.SelectSingleNode("ActiveLeaf"))
        ' A part line has no active leaf and no preps.
        Assert.Null(part.SelectSingleNode("Prep"))
    End Sub

    <Fact>
    Public Sub Job6_APdfFileIsAttachedBase64Encoded()
        Dim order As DataSet = SampleOrder()
        Dim pdf As String = Path.Combine(Folder(order), "drawing.pdf")
        ' The 5000 bytes cycle through the values 0 to 250, so the content is binary rather than
        ' text, and the base64 round trip must give back every byte unchanged.
        Dim content As Byte() = Enumerable.Range(0, 5000).Select(Function(i) CByte(i Mod 251)).ToArray()
        File.WriteAllBytes(pdf, content)
        SetConfiguration(order, "PDFFilename", pdf)
        Dim attachment As XmlNode = SendAndRead(order).SelectSingleNode("/Order/HeaderInformation/AttachmentInfo")
        ' The attachment is named after the PO number, not after the file "drawing.pdf".
        Assert.Equal("PO-10452.pdf", Text(attachment, "AttachmentID"))
        Assert.Equal(content, Convert.FromBase64String(Text(attachment, "AttachmentFile")))
    End Sub

    <Fact>
    Public Sub Job7_SendingToRenvetecShowsWhatComesBack()
        Using service As New StandIn()
            service.Start(StandIn.Port)
            Dim order As DataSet = SampleOrder()
            PrilaRo.My.MySettings.Default("SendToRenvetec") = True
            Using dialog As PrilaRoDialog = Open(order)
                Dim lines As List(Of String) = Send(dialog)
                Assert.Contains("Status = Accepted", lines)
                Assert.Contains("Order Number = RV000001", lines)
                ' UseEdgeCheckBox starts unchecked, as Job1 asserts, so no Edge project line is
                ' shown.
                Assert.DoesNotContain(lines, Function(l) l.StartsWith("Edge Project"))
            End Using
            ' The reply is saved beside the order under the same name with a "_Response" suffix.
            Assert.Equal("Accepted", Text(SavedOrder(order, "_Response"), "/ReturnXML/Status"))
            Dim kept As New XmlDocument()
            kept.Load(Path.Combine(service.OrdersFolder, "RV000001.xml"))
            Assert.Equal("PO-10452", Text(kept, "/Order/HeaderInformation/POnumber"))
        End Using
    End Sub

    <Fact>
    Public Sub Job8_EditedProgramTypesAreSavedAndLoadedAtTheNextStart()
        Dim order As DataSet = SampleOrder()
        Using dialog As PrilaRoDialog = Open(order)
            ' The program types are edited in the typed dataset that the grid and combo box are
            ' bound to.
            Dim programTypes = dialog.RenvetecDoorFrameXmlMappingData.ProgramType
            Dim quickShip As DataRow = programTypes.Single(Function(r) r.ProgramType = "QS")
            quickShip("ProgramTypeDescription") = "Quick Ship Program"
            quickShip("Sort") = 1
            ' The new row is added with a Sort of 0, and the QS row above is given a Sort of 1.
            programTypes.AddProgramTypeRow("EXP", "Export", Nothing, 0)
            ' Send saves the configuration file before it creates the order, as the first status
            ' line in Job9 shows.
            Send(dialog)
        End Using
        Dim saved As New DataSet()
        saved.ReadXml(Path.Combine(Folder(order), "Common", "RenvetecDoorFrame_Config.xml"))
        Dim types = saved.Tables("ProgramType").AsEnumerable()
        Dim quick As DataRow = types.Single(Function(r) r("ProgramTypeCode").Equals("QS"))
        ' Display is built as code, " - ", description. Both rows are expected to be saved with
        ' Sort "2" even though 1 and 0 were set here, so the saved Sort is not a copy of the value
        ' set in the grid.
        Assert.Equal({"QS - Quick Ship Program", "2"}, {quick("Display"), quick("Sort")})
        Dim export As DataRow = types.Single(Function(r) r("ProgramTypeCode").Equals("EXP"))
        Assert.Equal({"EXP - Export", "2"}, {export("Display"), export("Sort")})

        Dim nextStart As DataSet = SampleOrder()
        ' Copying the saved configuration into a fresh order folder stands for the next start of
        ' the program.
        File.Copy(Path.Combine(Folder(order), "Common", "RenvetecDoorFrame_Config.xml"), Path.Combine(Folder(nextStart), "Common", "RenvetecDoorFrame_Config.xml"))
        Using dialog As PrilaRoDialog = Open(nextStart)
            Dim programTypes = dialog.RenvetecDoorFrameXmlMappingData.ProgramType
            Assert.Contains(programTypes, Function(r) r.Display = "EXP - Export")
            Assert.Contains(programTypes, Function(r) r.Display = "QS - Quick Ship Program")
        End Using
    End Sub

    <Fact>
    Public Sub Job8_TheSortCellTakesDigitsOnly()
        Using dialog As PrilaRoDialog = Open(SampleOrder())
            ' The program type grid is on the second tab. Selecting that tab lets the grid get a
            ' current cell, and PumpUntil processes messages until it has one.
            dialog.RenvetecTabControl.SelectedIndex = 1
            Dim grid As DataGridView = dialog.ProgramTypesDataGridView
            PumpUntil(Function() grid.CurrentCell IsNot Nothing)
            ' Column 2 of the current row is the Sort cell. BeginEdit(True) opens its editing
            ' control with the text selected.
            grid.CurrentCell = grid(2, grid.CurrentCell.RowIndex)
            Assert.True(grid.BeginEdit(True))
            Dim typed = Function(key As Char)
                            Dim args As New KeyPressEventArgs(key)
                            ' OnKeyPress is protected, so it is called by reflection. Handled set
                            ' to true means the key is refused.
                            CallPrivate(grid.EditingControl, "OnKeyPress", args)
                            Return args.Handled
                        End Function
            Assert.True(typed("x"c))
            Assert.False(typed("7"c))
            ' ChrW(8) is Backspace. It must stay allowed so that digits can be deleted.
            Assert.False(typed(ChrW(8)))
            ' CancelEdit drops the edit so that the dialog can close without committing anything.
            grid.CancelEdit()
        End Using
    End Sub

    <Fact>
    Public Sub Job9_CtrlCCopiesTheSelectedStatusLinesAndCloseCloses()
        ' No Using block is needed here, because the Close button must dispose the dialog itself.
        Dim dialog As PrilaRoDialog = Open(SampleOrder())
        Send(dialog)
        dialog.StatusListBox.SelectedIndices.Add(0)
        dialog.StatusListBox.SelectedIndices.Add(2)
        CallPrivate(dialog.StatusListBox, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.C))
        ' Each copied line ends with a newline, including the last one.
        Assert.Equal("Saving configuration file..." & Environment.NewLine & "Creating PurchaseOrder EDI file..." & Environment.NewLine, Clipboard.GetText())
        dialog.CloseButton.PerformClick()
        ' DoEvents lets the pending close be processed before IsDisposed is checked.
        Application.DoEvents()
        Assert.True(dialog.IsDisposed)
    End Sub

    <Fact>
    Public Sub Job9_AnUnhandledErrorShowsAMessageBox()
        Dim order As DataSet = SampleOrder()
        ' An EdiType value that the program does not handle makes it fail outside any handled
        ' step.
        SetConfiguration(order, "EdiType", "Unknown")
        Using program As New ProgramWindow(Save(order))
            Dim window As String = program.WaitForWindow("^Dalmeno To Renvetec$")
            ' The click goes to the given point inside the main window until a window titled Error
            ' appears, which shows that the failure reached a message box.
            Assert.NotNull(program.ClickUntilWindow(window, 523, 540, "^Error$"))
        End Using
    End Sub

End Class
