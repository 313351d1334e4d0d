Imports System.IO

''' <summary>Sending to Renvetec through the WCF clients, against the stand-in on this machine.</summary>
Public Class ServiceTests
    Implements IClassFixture(Of ServiceTests.Services)

    Public Class Services
        Inherits StandIn

        Public Sub New()
            Start(Port)
            Start(EmptyPort, empty:=True)
        End Sub
    End Class

    Private ReadOnly service As Services

    Public Sub New(service As Services)
        Me.service = service
    End Sub

    ''' <summary>
    ''' The settings are applied after the dialog has opened, so they hold for the send. The send
    ''' setting is always turned on, and the Edge box is set from the argument.
    ''' </summary>
    Private Shared Function sendToRenvetec(order As DataSet, settings As IDictionary(Of String, Object), Optional useEdge As Boolean = False) As List(Of String)
        Using dialog As PrilaRoDialog = Open(order)
            For Each setting In settings
                PrilaRo.My.MySettings.Default(setting.Key) = setting.Value
            Next
            PrilaRo.My.MySettings.Default("SendToRenvetec") = True
            dialog.UseEdgeCheckBox.Checked = useEdge
            Return Send(dialog)
        End Using
    End Function

    <Fact>
    Public Sub UseTestSendsToTheTestEndpointWithItsContract()
        Dim lines As List(Of String) = sendToRenvetec(SampleOrder(), New Dictionary(Of String, Object) From {
            {"UseTest", True}, {"RenvetecProductionAddress", StandIn.Address(StandIn.ClosedPort)}})
        Assert.Contains("Status = Accepted", lines)
        Assert.Contains(lines, Function(l) l.StartsWith("Order Number = RV"))
    End Sub

    <Fact>
    Public Sub UseEdgeAsksForEdgeAndShowsTheProject()
        Dim order As DataSet = SampleOrder()
        Dim lines As List(Of String) = sendToRenvetec(order, New Dictionary(Of String, Object), useEdge:=True)
        ' "Order Number = " is 15 characters long, so Substring(15) leaves only the returned
        ' number.
        Dim orderNumber As String = lines.Single(Function(l) l.StartsWith("Order Number = ")).Substring(15)
        Assert.Contains("Edge Project = https://localhost:" & StandIn.Port & "/edge/" & orderNumber, lines)
        ' Checking the Edge box also marks the saved order for completion in Edge.
        Assert.Equal("Y", Text(SavedOrder(order), "/Order/HeaderInformation/OrderCompletionInEDGE"))
    End Sub

    <Fact>
    Public Sub AnEmptyReplySaysNoDataWasReturned()
        Dim order As DataSet = SampleOrder()
        Dim lines As List(Of String) = sendToRenvetec(order, New Dictionary(Of String, Object) From {{"RenvetecProductionAddress", StandIn.Address(StandIn.EmptyPort)}})
        Assert.Contains("No data was returned from Renvetec.", lines)
        Assert.DoesNotContain(lines, Function(l) l.StartsWith("Status"))
        Assert.False(File.Exists(Path.Combine(Folder(order), "Orders", "PO-10452", "PO-10452_Response.xml")))
    End Sub

    <Fact>
    Public Sub AFailingCallShowsTheErrorAndKeepsTheOrderFile()
        Dim order As DataSet = SampleOrder()
        ' Nothing listens on the closed port, so the call fails after the order file has already
        ' been saved.
        Dim lines As List(Of String) = sendToRenvetec(order, New Dictionary(Of String, Object) From {{"RenvetecProductionAddress", StandIn.Address(StandIn.ClosedPort)}})
        Assert.Contains("     There was an error creating the PurchaseOrder EDI file", lines)
        Assert.Equal("PO-10452", Text(SavedOrder(order), "/Order/HeaderInformation/POnumber"))
    End Sub

    <Fact>
    Public Sub SendToRenvetecOffOnlySavesTheOrder()
        Dim order As DataSet = SampleOrder()
        Dim kept As Integer = Directory.GetFiles(service.OrdersFolder).Length
        Using dialog As PrilaRoDialog = Open(order)
            Assert.DoesNotContain(Send(dialog), Function(l) l.StartsWith("Status") OrElse l.StartsWith("No data"))
        End Using
        Assert.Equal(kept, Directory.GetFiles(service.OrdersFolder).Length)
        Assert.Equal("PO-10452", Text(SavedOrder(order), "/Order/HeaderInformation/POnumber"))
    End Sub

End Class
