Imports System.IO
Imports System.Net.Sockets
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Builds order files from stubs/SampleOrder.xml, opens them in the dialog as Main does, presses its
''' buttons and reads what it writes.
''' </summary>
Public Module Helpers

    Public ReadOnly RepositoryRoot As String = findRoot()

    Private Function findRoot() As String
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(folder, "stubs", "SampleOrder.xml"))
            folder = Path.GetDirectoryName(folder.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return folder
    End Function

    ''' <summary>The sample order with its own folder for the log, Destination and CommonPath.</summary>
    Public Function SampleOrder() As DataSet
        ResetSettings()
        Dim order As New DataSet()
        order.ReadXml(Path.Combine(RepositoryRoot, "stubs", "SampleOrder.xml"))
        Dim folder As String = Path.Combine(Path.GetTempPath(), "PrilaRoTests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(folder, "Common"))
        SetConfiguration(order, "Destination", Path.Combine(folder, "Orders"))
        SetConfiguration(order, "CommonPath", Path.Combine(folder, "Common"))
        order.ExtendedProperties("Folder") = folder
        Return order
    End Function

    Public Sub SetConfiguration(order As DataSet, key As String, value As String)
        Dim rows As DataRow() = order.Tables("Configuration").Select("Key = '" & key & "'")
        If rows.Length = 0 Then
            order.Tables("Configuration").Rows.Add(key, value)
        Else
            rows(0)("Value") = value
        End If
    End Sub

    Public Function Folder(order As DataSet) As String
        Return CStr(order.ExtendedProperties("Folder"))
    End Function

    ''' <summary>Writes the order as Dalmeno exports it, with its inline schema, and returns its path.</summary>
    Public Function Save(order As DataSet) As String
        Dim fileName As String = Path.Combine(Folder(order), "order.xml")
        Using writer As XmlWriter = XmlWriter.Create(fileName, New XmlWriterSettings With {.NewLineHandling = NewLineHandling.Entitize})
            order.WriteXml(writer, XmlWriteMode.WriteSchema)
        End Using
        Return fileName
    End Function

    ''' <summary>Opens the order in the dialog and waits until its Shown handler has loaded it.</summary>
    Public Function Open(fileName As String) As PrilaRoDialog
        Dim dialog As New PrilaRoDialog(fileName)
        dialog.Show()
        PumpUntil(Function() dialog.CloseButton.Enabled)
        Return dialog
    End Function

    Public Function Open(order As DataSet) As PrilaRoDialog
        Return Open(Save(order))
    End Function

    Public Sub PumpUntil(done As Func(Of Boolean))
        Dim until As Date = Date.Now.AddSeconds(30)
        Do Until done()
            If Date.Now > until Then Throw New TimeoutException("The dialog did not get there in time")
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Application.DoEvents()
    End Sub

    ''' <summary>Presses Send and returns what the dialog's status list then shows.</summary>
    Public Function Send(dialog As PrilaRoDialog) As List(Of String)
        dialog.SendButton.PerformClick()
        PumpUntil(Function() dialog.CloseButton.Enabled)
        Return Status(dialog)
    End Function

    Public Function Status(dialog As PrilaRoDialog) As List(Of String)
        Return dialog.StatusListBox.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToList()
    End Function

    ''' <summary>Opens the order, presses Send and returns the order XML it saved.</summary>
    Public Function SendAndRead(order As DataSet) As XmlDocument
        Using dialog As PrilaRoDialog = Open(order)
            Send(dialog)
        End Using
        Return SavedOrder(order)
    End Function

    Public Function SavedOrder(order As DataSet, Optional suffix As String = "") As XmlDocument
        Dim po As String = CStr(order.Tables("PurchaseOrder").Rows(0)("PurchaseOrderNumber"))
        Dim document As New XmlDocument()
        document.Load(Path.Combine(Folder(order), "Orders", po, po & suffix & ".xml"))
        Return document
    End Function

    ''' <summary>The OrderLineData of the order line with this line number.</summary>
    Public Function LineData(document As XmlDocument, lineNumber As Integer) As XmlElement
        Return CType(document.SelectSingleNode("/Order/OrderLine[LineNumber='" & lineNumber & "']/OrderLineData"), XmlElement)
    End Function

    Public Function Text(node As XmlNode, xpath As String) As String
        Return node.SelectSingleNode(xpath)?.InnerText
    End Function

    Public Function Texts(node As XmlNode, xpath As String) As String()
        Return node.SelectNodes(xpath).Cast(Of XmlNode).Select(Function(n) n.InnerText).ToArray()
    End Function

    ''' <summary>Adds a position row with this value to tableName, linked through keyColumn to the row keyValue.</summary>
    Public Sub AddPosition(order As DataSet, tableName As String, keyColumn As String, keyValue As Integer, ediPositionId As Integer, value As String)
        Dim table As DataTable = order.Tables(tableName)
        Dim row As DataRow = table.NewRow()
        row(0) = table.Rows.Count + 1000
        row(keyColumn) = keyValue
        row("EdiPositionId") = ediPositionId
        row("Value") = value
        table.Rows.Add(row)
    End Sub

    Public Sub RemovePositions(order As DataSet, tableName As String, filter As String)
        For Each row As DataRow In order.Tables(tableName).Select(filter)
            row.Delete()
        Next
        order.AcceptChanges()
    End Sub

    Public Sub ResetSettings()
        Dim settings As PrilaRo.My.MySettings = PrilaRo.My.MySettings.Default
        settings("UseEdge") = False
        settings("SendToRenvetec") = False
        settings("UseTest") = False
        settings("RenvetecProductionAddress") = StandIn.Address(StandIn.Port)
        settings("RenvetecTestAddress") = StandIn.Address(StandIn.Port)
    End Sub

    ''' <summary>Calls a non-public member of a control, for the handlers that only the user's keys reach.</summary>
    Public Function CallPrivate(target As Object, name As String, ParamArray args As Object()) As Object
        Dim method As MethodInfo = target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing,
                                                              args.Select(Function(a) a.GetType()).ToArray(), Nothing)
        Return method.Invoke(target, args)
    End Function

End Module

''' <summary>Runs the Renvetec stand-in of stubs/RenvetecService on this machine for the tests that send.</summary>
Public Class StandIn
    Implements IDisposable

    Public Const Port As Integer = 8444
    Public Const EmptyPort As Integer = 8445
    Public Const ClosedPort As Integer = 8446

    Public ReadOnly OrdersFolder As String = Path.Combine(Path.GetTempPath(), "PrilaRoTests", "Renvetec" & Guid.NewGuid().ToString("N"))
    Private ReadOnly processes As New List(Of Process)

    Public Shared Function Address(port As Integer) As String
        Return "https://localhost:" & port & "/RaldevexDOTService.svc"
    End Function

    ''' <summary>Starts the stand-in on the port; with empty, it answers every call with nothing.</summary>
    Public Sub Start(port As Integer, Optional empty As Boolean = False)
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(RepositoryRoot, "stubs", "RenvetecService", "bin", "Debug", "RenvetecService.exe") &
                                         """ --port " & port & " --orders """ & OrdersFolder & """" & If(empty, " --empty", ""))
        info.UseShellExecute = False
        processes.Add(Process.Start(info))
        Dim until As Date = Date.Now.AddSeconds(20)
        Do
            Try
                Using client As New TcpClient("localhost", port)
                    Exit Do
                End Using
            Catch ex As SocketException
                If Date.Now > until Then Throw
                Threading.Thread.Sleep(100)
            End Try
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each running As Process In processes
            If Not running.HasExited Then running.Kill()
            running.WaitForExit()
        Next
    End Sub

End Class

''' <summary>
''' Runs PrilaRo.exe itself, as Dalmeno starts it, and works its windows with xdotool on the tests'
''' X display, for the jobs that only Main and the message loop do.
''' </summary>
Public Class ProgramWindow
    Implements IDisposable

    Private ReadOnly program As Process

    Public Sub New(argument As String)
        Dim info As New ProcessStartInfo("mono", """" & GetType(PrilaRoDialog).Assembly.Location & """ """ & argument & """")
        info.UseShellExecute = False
        program = Process.Start(info)
    End Sub

    Public Function FindWindow(namePattern As String) As String
        Return xdotool("search --name """ & namePattern & """").FirstOrDefault()
    End Function

    Public Function WaitForWindow(namePattern As String) As String
        Dim until As Date = Date.Now.AddSeconds(30)
        Dim window As String = FindWindow(namePattern)
        Do While window Is Nothing AndAlso Date.Now < until AndAlso Not program.HasExited
            Threading.Thread.Sleep(200)
            window = FindWindow(namePattern)
        Loop
        Return window
    End Function

    ''' <summary>Presses the key in the named window until the program ends, as a user presses again when a window is slow to take keys.</summary>
    Public Function PressUntilExit(namePattern As String, key As String) As Boolean
        Dim until As Date = Date.Now.AddSeconds(20)
        Do Until program.WaitForExit(1000) OrElse Date.Now > until
            Dim window As String = FindWindow(namePattern)
            If window IsNot Nothing Then
                xdotool("windowfocus " & window)
                xdotool("key " & key)
            End If
        Loop
        Return program.HasExited
    End Function

    ''' <summary>Clicks at x, y in the window until a window named namePattern opens, as a user clicks again on a button that is not enabled yet.</summary>
    Public Function ClickUntilWindow(window As String, x As Integer, y As Integer, namePattern As String) As String
        Dim until As Date = Date.Now.AddSeconds(30)
        Dim opened As String = Nothing
        Do While opened Is Nothing AndAlso Date.Now < until AndAlso Not program.HasExited
            xdotool("mousemove --window " & window & " " & x & " " & y & " click 1")
            Threading.Thread.Sleep(1000)
            opened = FindWindow(namePattern)
        Loop
        Return opened
    End Function

    Private Shared Function xdotool(arguments As String) As String()
        Dim info As New ProcessStartInfo("xdotool", arguments)
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Using run As Process = Process.Start(info)
            Dim output As String = run.StandardOutput.ReadToEnd()
            run.WaitForExit()
            Return output.Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not program.HasExited Then program.Kill()
        program.WaitForExit()
        program.Dispose()
    End Sub

End Class
