Imports System.Runtime.CompilerServices
Imports System.Xml

''' <summary>
''' Extension forms of the XmlHelper members, so a document can add to itself. The work is done by
''' XmlHelper.
''' </summary>
Public Module ObjectExtensions

    <Extension()>
    Public Function AddElement(ByVal xmlDoc As XmlDocument, ByVal parentElement As XmlElement, ByVal elementName As String) As XmlElement
        Return XmlHelper.AddElement(xmlDoc, parentElement, elementName)
    End Function

    <Extension()>
    Public Function AddTextElement(ByVal xmlDoc As XmlDocument, ByVal parentElement As XmlElement, ByVal elementName As String, ByVal value As String) As XmlElement
        Return XmlHelper.AddTextElement(xmlDoc, parentElement, elementName, value)
    End Function

End Module
