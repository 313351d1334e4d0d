' Declares the WCF contract for the production endpoint, whose one operation sends an XML string
' and returns a string reply.
Option Strict On
Option Explicit On


Namespace RenvetecProductionServiceReference
    
    ''' <summary>
    ''' ConfigurationName must match the contract named in the client configuration.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="https://service.example/", ConfigurationName:="RenvetecProductionServiceReference.RaldevexDOTService")>  _
    Public Interface RaldevexDOTService
        
        ''' <summary>
        ''' Actions share the service namespace.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://service.example/RaldevexDOTService/ProcessXML", ReplyAction:="https://service.example/RaldevexDOTService/ProcessXMLResponse")>  _
        Function ProcessXML(ByVal xmlString As String) As String

    End Interface
    
End Namespace
