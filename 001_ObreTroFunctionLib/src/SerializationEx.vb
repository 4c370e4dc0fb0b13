' Converts objects to and from XML text with XmlSerializer, choosing the serializer from the
' runtime type of the object passed in.
Imports System
Imports System.Xml.Serialization
Imports System.Text

Imports System.IO

Public Class SerializationEx

    Public Shared Function XmlStringToObject(ByVal _ObjectType As Object, ByVal _XmlString As String) As Object

        Dim LOC_XMLSerializer As XmlSerializer
        Dim LOC_XMLStringReader As StringReader

        ' _ObjectType must be a sample instance, not a Type; only its runtime type is used, and
        ' the instance itself is not filled.
        LOC_XMLSerializer = New XmlSerializer(_ObjectType.GetType())

        LOC_XMLStringReader = New StringReader(_XmlString)

        ' Returns a new object that the caller must cast; XML that does not fit the type makes
        ' Deserialize throw.
        Return LOC_XMLSerializer.Deserialize(LOC_XMLStringReader)

    End Function

    Public Shared Function ObjectToXmlString(ByVal _Object As Object) As String

        Dim LOC_XMLSerializer As XmlSerializer
        Dim LOC_XMLStringBuilder As StringBuilder

        ' A derived instance is serialized as its own runtime type, so its XML may not deserialize
        ' through a base-type sample.
        LOC_XMLSerializer = New XmlSerializer(_Object.GetType())

        LOC_XMLStringBuilder = New StringBuilder

        Dim LOC_XMLStringWriter As StringWriter
        LOC_XMLStringWriter = New StringWriter(LOC_XMLStringBuilder)

        LOC_XMLSerializer.Serialize(LOC_XMLStringWriter, _Object)

        ' StringWriter reports UTF-16, so the XML declaration names utf-16 whatever encoding the
        ' text is later saved in.
        Return LOC_XMLStringWriter.ToString()

    End Function


End Class
