' Stand-in for Renvetec's SOAP web service (RaldevexDOTService), which can't be reached from here.
' It serves the one operation PrilaRo calls, ProcessXML (SOAP 1.1 over HTTPS, the production and test
' contract namespaces of src/Renvetec*ServiceReference), on https://localhost:PORT/. It checks the order
' XML it gets, keeps each accepted order as a file, numbers the accepted orders and answers a ReturnXML
' with Status, OrderNumber and, when the order asks for it, an EdgeProject link.
'
'   mono RenvetecService.exe [--port 8443] [--orders FOLDER] [--empty]
'
' --empty answers every call with an empty result. The HTTPS certificate for PORT must be in
' ~/.config/.mono/httplistener (scripts/cert.sh makes it).
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml

''' <summary>
''' Main reads the options into the module fields, then handles requests one at a time on its single
''' thread, so numbering orders needs no locking; an exception from handle is printed and the loop
''' goes on. handle takes the first element of the SOAP Body, and processOrder checks the order XML
''' in its text. Each accepted order is saved before its number is returned, because nextOrderNumber
''' works out the next number only from the RV files already in the folder: with RV000007.xml there,
''' the next order is RV000008.
''' </summary>
Module Program

    Private Const SoapNamespace As String = "http://schemas.xmlsoap.org/soap/envelope/"

    Private port As Integer = 8443
    Private ordersFolder As String = "RenvetecOrders"
    Private answerEmpty As Boolean = False

    Sub Main(args() As String)
        For i As Integer = 0 To args.Length - 1
            Select Case args(i)
                Case "--port" : i += 1 : port = Integer.Parse(args(i))
                Case "--orders" : i += 1 : ordersFolder = args(i)
                Case "--empty" : answerEmpty = True
                Case Else : Throw New ArgumentException("Unknown option " & args(i))
            End Select
        Next
        Directory.CreateDirectory(ordersFolder)

        Dim listener As New HttpListener()
        listener.Prefixes.Add("https://localhost:" & port & "/")
        listener.Start()
        Console.WriteLine("Renvetec stand-in listening on https://localhost:{0}/ (orders in {1}{2})", port, Path.GetFullPath(ordersFolder), If(answerEmpty, ", empty answers", ""))
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                handle(context)
            Catch ex As Exception
                Console.WriteLine("Error: " & ex.Message)
            End Try
        Loop
    End Sub

    Private Sub handle(context As HttpListenerContext)
        Dim request As String
        Using reader As New StreamReader(context.Request.InputStream, Encoding.UTF8)
            request = reader.ReadToEnd()
        End Using

        Dim envelope As New XmlDocument()
        Dim operation As XmlElement = Nothing
        Try
            envelope.LoadXml(request)
            Dim manager As New XmlNamespaceManager(envelope.NameTable)
            manager.AddNamespace("s", SoapNamespace)
            operation = TryCast(envelope.SelectSingleNode("/s:Envelope/s:Body/*", manager), XmlElement)
        Catch ex As XmlException
        End Try
        If operation Is Nothing OrElse operation.LocalName <> "ProcessXML" Then
            reply(context, 500, fault("Expected a SOAP 1.1 ProcessXML call"))
            Return
        End If

        Dim result As String = If(answerEmpty, "", processOrder(operation.InnerText))
        Dim body As New StringBuilder()
        body.Append("<s:Envelope xmlns:s=""").Append(SoapNamespace).Append("""><s:Body>")
        body.Append("<ProcessXMLResponse xmlns=""").Append(operation.NamespaceURI).Append(""">")
        body.Append("<ProcessXMLResult>").Append(Global.System.Security.SecurityElement.Escape(result)).Append("</ProcessXMLResult>")
        body.Append("</ProcessXMLResponse></s:Body></s:Envelope>")
        reply(context, 200, body.ToString())
    End Sub

    ''' <summary>Checks one order, keeps it when it is accepted, and returns the ReturnXML answer.</summary>
    Private Function processOrder(orderXml As String) As String
        Dim order As New XmlDocument()
        Try
            order.LoadXml(orderXml)
        Catch ex As XmlException
            Return returnXml("Rejected: the order is not XML", Nothing, Nothing)
        End Try

        Dim poNumber As String = order.SelectSingleNode("/Order/HeaderInformation/POnumber")?.InnerText
        If order.DocumentElement.Name <> "Order" Then Return returnXml("Rejected: the document is not an Order", Nothing, Nothing)
        If String.IsNullOrWhiteSpace(poNumber) Then Return returnXml("Rejected: the order has no POnumber", Nothing, Nothing)
        If order.SelectNodes("/Order/OrderLine").Count = 0 Then Return returnXml("Rejected: the order has no order lines", Nothing, Nothing)

        Dim orderNumber As String = "RV" & nextOrderNumber().ToString("000000")
        order.Save(Path.Combine(ordersFolder, orderNumber & ".xml"))
        Console.WriteLine("Accepted {0} as {1}", poNumber, orderNumber)

        Dim edgeProject As String = Nothing
        If order.SelectSingleNode("/Order/HeaderInformation/OrderCompletionInEDGE")?.InnerText = "Y" Then
            edgeProject = "https://localhost:" & port & "/edge/" & orderNumber
        End If
        Return returnXml("Accepted", orderNumber, edgeProject)
    End Function

    ''' <summary>One more than the highest number kept so far, so the numbering survives a restart.</summary>
    Private Function nextOrderNumber() As Integer
        Dim highest As Integer = 0
        For Each file As String In Directory.GetFiles(ordersFolder, "RV*.xml")
            Dim number As Integer
            If Integer.TryParse(Path.GetFileNameWithoutExtension(file).Substring(2), number) Then highest = Math.Max(highest, number)
        Next
        Return highest + 1
    End Function

    Private Function returnXml(status As String, orderNumber As String, edgeProject As String) As String
        Dim answer As New XmlDocument()
        Dim root As XmlElement = answer.CreateElement("ReturnXML")
        answer.AppendChild(root)
        For Each field In {New KeyValuePair(Of String, String)("Status", status),
                           New KeyValuePair(Of String, String)("OrderNumber", orderNumber),
                           New KeyValuePair(Of String, String)("EdgeProject", edgeProject)}
            If field.Value IsNot Nothing Then root.AppendChild(answer.CreateElement(field.Key)).InnerText = field.Value
        Next
        Return answer.OuterXml
    End Function

    Private Function fault(message As String) As String
        Return "<s:Envelope xmlns:s=""" & SoapNamespace & """><s:Body><s:Fault><faultcode>s:Client</faultcode><faultstring>" &
               Global.System.Security.SecurityElement.Escape(message) & "</faultstring></s:Fault></s:Body></s:Envelope>"
    End Function

    Private Sub reply(context As HttpListenerContext, status As Integer, body As String)
        Dim bytes As Byte() = Encoding.UTF8.GetBytes(body)
        context.Response.StatusCode = status
        context.Response.ContentType = "text/xml; charset=utf-8"
        context.Response.ContentLength64 = bytes.Length
        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
        context.Response.Close()
    End Sub

End Module
