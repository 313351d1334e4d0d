#Region " Imports "

Imports System.Xml
Imports System.Xml.Schema

#End Region

#Region " XmlHelper "

'''' <summary>
'''' This class contains all of the XML helper functions.
'''' </summary>
<Diagnostics.DebuggerStepThrough()>
Public Class XmlHelper

#Region " Constructors "

    ''' <summary>
    ''' Creates the XML helper.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
    End Sub

#End Region

#Region " CreateXmlDeclaration "

    ''' <summary>
    ''' Creates an XML declaration using strings passed in.
    ''' </summary>
    ''' <param name="xmlDoc">The XML document to work with.</param>
    ''' <param name="version">The XML version.</param>
    ''' <param name="encoding">The encoding type.</param>
    ''' <param name="standalone">Whether the XML is needed to be stand alone or not.</param>
    ''' <returns>An XML declaration.</returns>
    ''' <remarks></remarks>
    Public Shared Function CreateXmlDeclaration(ByVal xmlDoc As XmlDocument, ByVal version As String, ByVal encoding As String, ByVal standalone As String) As XmlDeclaration
        ' XmlDocument accepts only "1.0" for version and "yes", "no" or empty for standalone,
        ' and throws ArgumentException otherwise. The declaration is returned unattached and
        ' must be passed to AddElement.
        Return xmlDoc.CreateXmlDeclaration(version, encoding, standalone)
    End Function

#End Region

#Region " CreateElement "

    ''' <summary>
    ''' Creates an XML element in the XML document.
    ''' </summary>
    ''' <param name="xmlDoc">The XML document to work with.</param>
    ''' <param name="elementName">The element to be created.</param>
    ''' <returns>An XML element.</returns>
    ''' <remarks></remarks>
    Public Shared Function CreateElement(ByVal xmlDoc As XmlDocument, ByVal elementName As String) As XmlElement
        ' The element is created in no namespace and stays detached until it is appended.
        Return xmlDoc.CreateElement(elementName)
    End Function

#End Region

#Region " CreateAttribute "

    ''' <summary>
    ''' Creates an attribute given a prefix, local name, and namespace.
    ''' </summary>
    ''' <param name="xmlDoc">The XML document to work with.</param>
    ''' <param name="prefix">The attribute prefix.</param>
    ''' <param name="localName">The attribute local name.</param>
    ''' <param name="namespaceUri">The attribute namespace.</param>
    ''' <returns>An XML attribute node.</returns>
    ''' <remarks></remarks>
    Public Shared Function CreateAttribute(ByVal xmlDoc As XmlDocument, ByVal prefix As String, ByVal localName As String, ByVal namespaceUri As String) As XmlAttribute
        ' The attribute is only created here, not attached to any element.
        Return xmlDoc.CreateAttribute(prefix, localName, namespaceUri)
    End Function

    ''' <summary>
    ''' Creates an attribute given a prefix, local name, namespace, and value.
    ''' </summary>
    ''' <param name="xmlDoc">The XML document to work with.</param>
    ''' <param name="prefix">The attribute prefix.</param>
    ''' <param name="localName">The attribute local name.</param>
    ''' <param name="namespaceUri">The attribute namespace.</param>
    ''' <param name="value">The attribute value.</param>
    ''' <returns>An XML attribute node.</returns>
    ''' <remarks></remarks>
    Public Shared Function CreateAttribute(ByVal xmlDoc As XmlDocument, _
                ByVal prefix As String, ByVal localName As String, ByVal namespaceUri As String, ByVal value As String) As XmlAttribute

        Dim xmlAttribute As XmlAttribute = CreateAttribute(xmlDoc, prefix, localName, namespaceUri)
        xmlAttribute.Value = value
        Return xmlAttribute
    End Function

#End Region

#Region " AddAttribute "

    ''' <summary>
    ''' Creates and adds an attribute to an XML element.
    ''' </summary>
    ''' <param name="xmlDoc">The XML document to work with.</param>
    ''' <param name="xmlElement">The XML element to add an attribute to.</param>
    ''' <param name="prefix">The attribute prefix.</param>
    ''' <param name="localName">The attribute local name.</param>
    ''' <param name="namespaceUri">The attribute namespace.</param>
    ''' <param name="value">The attribute value.</param>
    ''' <remarks></remarks>
    Public Shared Sub AddAttribute(ByVal xmlDoc As XmlDocument, ByVal xmlElement As XmlElement, _
                ByVal prefix As String, ByVal localName As String, ByVal namespaceUri As String, ByVal value As String)

        ' SetAttributeNode replaces any attribute with the same local name and namespace
        ' already on the element.
        xmlElement.SetAttributeNode(CreateAttribute(xmlDoc, prefix, localName, namespaceUri, value))
    End Sub

    ''' <summary>
    ''' Add an attribute to the specified element
    ''' </summary>
    ''' <param name="xmlElement">The XML element to add an attribute to.</param>
    ''' <param name="name">Attribute name</param>
    ''' <param name="value">Attribute value (string)</param>
    ''' <remarks></remarks>
    Public Shared Sub AddAttribute(ByVal xmlElement As XmlElement, _
                ByVal name As String, ByVal value As String)

        ' Sets a no-namespace attribute, overwriting any existing value of the same name.
        xmlElement.SetAttribute(name, value)
    End Sub

#End Region

#Region " AddElement "

    ''' <summary>
    ''' Adds an element to an XML document.
    ''' </summary>
    ''' <param name="xmlDoc">The XML document to work with.</param>
    ''' <param name="element">The XML declatation element to add to the document.</param>
    ''' <remarks></remarks>
    Public Shared Sub AddElement(ByVal xmlDoc As XmlDocument, ByVal element As XmlDeclaration)
        ' The declaration must be the first node, so append it before the root element.
        xmlDoc.AppendChild(element)
    End Sub

    ''' <summary>
    ''' Adds an element to the root of an XML document.
    ''' </summary>
    ''' <param name="xmlDoc">The XML document to work with.</param>
    ''' <param name="element">The element to add to the document.</param>
    ''' <remarks></remarks>
    Public Shared Sub AddElement(ByVal xmlDoc As XmlDocument, ByVal element As XmlElement)
        ' Nothing as the parent means the document itself.
        AddElement(xmlDoc, Nothing, element)
    End Sub

    ''' <summary>
    ''' Adds an element to a another XML element.
    ''' </summary>
    ''' <param name="xmlDoc">The XML document to work with.</param>
    ''' <param name="parentElement">The XML element to be the parent.</param>
    ''' <param name="element">The XML element to be the child of the parent.</param>
    ''' <remarks></remarks>
    Public Shared Sub AddElement(ByVal xmlDoc As XmlDocument, ByVal parentElement As XmlElement, ByVal element As XmlElement)
        ' With no parent the element becomes the document root, and XmlDocument throws if a
        ' root element already exists.
        If IsNotNothing(parentElement) Then
            parentElement.AppendChild(element)
        Else
            xmlDoc.AppendChild(element)
        End If
    End Sub

#End Region

#Region " AddTextElement "

    ''' <summary>
    ''' Adds an element to the root of an XML document.
    ''' </summary>
    ''' <param name="xmlDoc">The XML document to work with.</param>
    ''' <param name="elementName">The XML element to be created.</param>
    ''' <returns>An XML element to be used to create subsequent XML.</returns>
    ''' <remarks></remarks>
    Public Shared Function AddElement(ByVal xmlDoc As XmlDocument, ByVal elementName As String) As XmlElement
        ' Nothing as the parent makes the new element the root.
        Return AddElement(xmlDoc, Nothing, elementName)
    End Function

    ''' <summary>
    ''' Adds an element to a another XML element.
    ''' </summary>
    ''' <param name="xmlDoc">The XML document to work with.</param>
    ''' <param name="parentElement">The XML element to be the parent.</param>
    ''' <param name="elementName">The XML element to be created.</param>
    ''' <returns>An XML element to be used to create subsequent XML.</returns>
    ''' <remarks></remarks>
    Public Shared Function AddElement(ByVal xmlDoc As XmlDocument, ByVal parentElement As XmlElement, ByVal elementName As String) As XmlElement
        Dim xmlElement As XmlElement = xmlDoc.CreateElement(elementName)
        If IsNotNothing(parentElement) Then
            parentElement.AppendChild(xmlElement)
        Else
            xmlDoc.AppendChild(xmlElement)
        End If
        Return xmlElement
    End Function

#End Region

#Region " AddTextElement "

    ''' <summary>
    ''' Adds a text element to a another XML element.
    ''' </summary>
    ''' <param name="xmlDoc">The XML document to work with.</param>
    ''' <param name="parentElement">The XML element to be the parent.</param>
    ''' <param name="elementName">The XML element containing text.</param>
    ''' <param name="value">The text value to be added.</param>
    ''' <returns>An XML element to be used to create subsequent XML.</returns>
    ''' <remarks></remarks>
    Public Shared Function AddTextElement(ByVal xmlDoc As XmlDocument, ByVal parentElement As XmlElement, ByVal elementName As String, ByVal value As String) As XmlElement
        Return AddTextElement(xmlDoc, parentElement, elementName, value, Nothing)
    End Function

    ''' <summary>
    ''' Adds a text element to a another XML element.
    ''' </summary>
    ''' <param name="xmlDoc">The XML document to work with.</param>
    ''' <param name="parentElement">The XML element to be the parent.</param>
    ''' <param name="elementName">The XML element containing text.</param>
    ''' <param name="value">The text value to be added.</param>
    ''' <param name="defaultValue">The default value if one is not provided.</param>
    ''' <returns>An XML element to be used to create subsequent XML.</returns>
    ''' <remarks></remarks>
    Public Shared Function AddTextElement(ByVal xmlDoc As XmlDocument, ByVal parentElement As XmlElement, ByVal elementName As String, ByVal value As String, ByVal defaultValue As String) As XmlElement
        Dim xmlElement As XmlElement = Nothing
        ' When both value and defaultValue fail IsNotNothing, no element is created or added
        ' and Nothing is returned, so callers must check the result before using it.
        If IsNotNothing(value) OrElse IsNotNothing(defaultValue) Then
            xmlElement = xmlDoc.CreateElement(elementName)

            ' If neither value passes IsSomething, the element is still appended but left
            ' without text.
            If IsSomething(value) OrElse IsSomething(defaultValue) Then
                ' value wins whenever it passes IsSomething, so an empty value gives
                ' defaultValue. IIf evaluates both arguments and returns Object.
                xmlElement.InnerText = IIf(IsSomething(value), value, defaultValue)
            End If

            If IsNotNothing(parentElement) Then
                parentElement.AppendChild(xmlElement)
            Else
                xmlDoc.AppendChild(xmlElement)
            End If
        End If

        Return xmlElement
    End Function

#End Region

#Region " ValidateXML "

    ''' <summary>
    ''' Validates the XML string against the schema provided.
    ''' </summary>
    ''' <param name="xmlDoc">The XML document to work with.</param>
    ''' <param name="schema">The schema to validate the XML document against.</param>
    ''' <remarks></remarks>
    Public Shared Sub ValidateXML(ByVal xmlDoc As XmlDocument, ByVal schema As String)
        ' A Nothing target namespace makes the schema's own targetNamespace apply. Each call
        ' adds one more schema to the document's set.
        xmlDoc.Schemas.Add(Nothing, XmlReader.Create(New IO.StringReader(schema)))
        ' The whole document is checked against every schema in xmlDoc.Schemas, not just the
        ' one passed in.
        xmlDoc.Validate(AddressOf validationEventHandler)
    End Sub

    Private Shared Sub validationEventHandler(ByVal sender As Object, ByVal e As ValidationEventArgs)
        ' Rethrowing turns the first reported issue into an exception from ValidateXML, so
        ' validation stops there and callers never see later issues.
        Throw e.Exception
    End Sub

#End Region

End Class

#End Region
