' Declares the WCF contract for the test endpoint, matching the production contract apart from
' namespace and action URIs.
Option Strict On
Option Explicit On


Namespace RenvetecTestServiceReference
    
    ''' <summary>
    ''' The interface name repeats the production one; only the enclosing namespace tells them
    ''' apart.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://test-service.example/", ConfigurationName:="RenvetecTestServiceReference.RaldevexDOTService")>  _
    Public Interface RaldevexDOTService
        
        ''' <summary>
        ''' Actions share the service namespace.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://test-service.example/RaldevexDOTService/ProcessXML", ReplyAction:="http://test-service.example/RaldevexDOTService/ProcessXMLResponse")>  _
        Function ProcessXML(ByVal xmlString As String) As String

    End Interface
    
End Namespace
