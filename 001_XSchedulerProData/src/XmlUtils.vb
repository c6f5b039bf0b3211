' Turns objects into XML text and back with XmlSerializer, working in memory through string
' writers and readers.
Imports System.Xml.Serialization
Imports System.IO

Public Class XmlUtils

	Public Shared Function DeserializeXml(Of T)(ByVal xmlFragment As String) As T
		' Nothing, empty or whitespace-only input returns the default of T without parsing.
		If xmlFragment = Nothing OrElse xmlFragment.Trim.Length = 0 Then
			Return Nothing
		End If
		Using reader As New StringReader(xmlFragment)
			Dim serializer As New XmlSerializer(GetType(T))
			Return serializer.Deserialize(reader)
		End Using
	End Function

	Public Shared Function SerializeXml(ByVal instance As Object) As String
		Dim writer As TextWriter = New StringWriter()
		Dim serializer As New XmlSerializer(instance.GetType())
		serializer.Serialize(writer, instance)
		Return writer.ToString()
	End Function
End Class
