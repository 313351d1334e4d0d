' WCF client proxy for the test RaldevexDOTService contract, matching the production proxy member
' for member. Constructors hand their endpoint configuration name, address or binding to
' ClientBase. ProcessXML sends an XML string through the channel ClientBase opens and returns the
' reply string.
Option Strict On
Option Explicit On


Namespace RenvetecTestServiceReference
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class RaldevexDOTServiceClient
        Inherits System.ServiceModel.ClientBase(Of PrilaRo.RenvetecTestServiceReference.RaldevexDOTService)
        Implements PrilaRo.RenvetecTestServiceReference.RaldevexDOTService
        
        ''' <summary>
        ''' With no arguments, ClientBase uses the single endpoint configured for this contract in
        ''' the application configuration file.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Exceptions raised by the channel propagate unchanged to the caller.
        ''' </summary>
        Public Function ProcessXML(ByVal xmlString As String) As String Implements PrilaRo.RenvetecTestServiceReference.RaldevexDOTService.ProcessXML
            Return MyBase.Channel.ProcessXML(xmlString)
        End Function
    End Class
End Namespace
