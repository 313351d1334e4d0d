' WCF client proxy for the production RaldevexDOTService contract. Each constructor passes its
' arguments straight to ClientBase, which builds the channel from a named endpoint configuration,
' an address or an explicit binding. ProcessXML forwards an XML string over that channel and
' returns the service's string reply.
Option Strict On
Option Explicit On


Namespace RenvetecProductionServiceReference
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class RaldevexDOTServiceClient
        Inherits System.ServiceModel.ClientBase(Of PrilaRo.RenvetecProductionServiceReference.RaldevexDOTService)
        Implements PrilaRo.RenvetecProductionServiceReference.RaldevexDOTService
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' The string address overrides the address held in the named endpoint configuration.
        ''' </summary>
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
        ''' The call blocks until the service replies, and nothing here catches communication or
        ''' fault exceptions, so they reach the caller.
        ''' </summary>
        Public Function ProcessXML(ByVal xmlString As String) As String Implements PrilaRo.RenvetecProductionServiceReference.RaldevexDOTService.ProcessXML
            Return MyBase.Channel.ProcessXML(xmlString)
        End Function
    End Class
End Namespace
