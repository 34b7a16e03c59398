' Wraps one shared Serializer to read and write XML through strings, documents, files and streams,
' and deep-copies objects with a binary serialization round trip. The Deserialize methods fill an
' existing target instead of returning a new object.
Imports System.Xml
Imports System.IO

Public Class Helpers

    ''' <summary>
    ''' One Serializer instance is shared by every call.
    ''' </summary>
    Shared serializer As New Serializer

    Public Shared Function Clone(source As BaseItem, newGUID As Boolean) As Object
        If source Is Nothing Then Return Nothing
        Dim copy As Object = Clone(source)
        ' Gives the copy a fresh Guid so it is not mistaken for the source; the copy must be a
        ' BaseItem.
        If newGUID Then CType(copy, BaseItem).Guid = System.Guid.NewGuid.ToString
        Return copy
    End Function

    Public Shared Function Clone(source As Object) As Object
        If Not IsNothing(source) Then
            Using stream As New MemoryStream()
                ' The binary round trip copies the whole reachable object graph, so every type in
                ' it must be marked Serializable, as the FEI classes are.
                Dim formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, New System.Runtime.Serialization.StreamingContext(System.Runtime.Serialization.StreamingContextStates.Clone))
                formatter.Serialize(stream, source)
                ' Serialize leaves the position at the end; without rewinding, Deserialize would
                ' find nothing to read.
                stream.Seek(0, SeekOrigin.Begin)
                Return formatter.Deserialize(stream)
            End Using
        End If
        Return Nothing
    End Function

    Public Shared Function SerializeToString(ByVal source As Object) As String
        Return serializer.WriteString(source)
    End Function

    Public Shared Function SerializeToXML(ByVal source As Object) As XmlDocument
        Return serializer.WriteDocument(source)
    End Function

    Public Shared Sub SerializeToFile(ByVal source As Object, ByVal path As String, Optional replaceFile As Boolean = False, Optional Compressed As Boolean = False)
        serializer.WriteFile(source, path, replaceFile, Compressed)
    End Sub
    Public Shared Sub SerializeToFile2(ByVal source As Object, ByVal path As String, Optional replaceFile As Boolean = False, Optional Compressed As Boolean = False)
        serializer.WriteFile2(source, path, replaceFile, Compressed)
    End Sub

    Public Shared Function SerializeToStream(ByVal source As Object, Optional Compressed As Boolean = False) As MemoryStream
        Dim Inner As MemoryStream = serializer.WriteStream(source)

        If Compressed Then
            Dim Output As MemoryStream = New MemoryStream
            ' Compressed output is the inner XML stream placed in a zip stream under the entry
            ' name project.xml.
            serializer.CompressToZipStream(Inner, Output, "project.xml", 3)
            Return Output
        Else
            Return Inner
        End If

    End Function

    Public Shared Sub DeserializeFromBytes(ByVal byteArray As Byte(), ByVal target As Object, Optional Compressed As Boolean = False)
        ' The stream wraps the given array rather than copying it.
        Dim ms As System.IO.MemoryStream = New System.IO.MemoryStream(byteArray)
        serializer.ReadXml(ms, target, Compressed)
    End Sub

    Public Shared Sub DeserializeFromString(ByVal source As String, ByVal target As Object)
        Dim xml As New XmlDocument
        ' LoadXml throws on malformed text before the serializer sees it.
        xml.LoadXml(source)
        serializer.ReadXml(xml, target)
    End Sub

    Public Shared Sub DeserializeFromXML(ByVal source As XmlDocument, ByVal target As Object)
        serializer.ReadXml(source, target)
    End Sub

    Public Shared Sub DeserializeFromPath(ByVal path As String, ByVal target As Object, Optional Compressed As Boolean = False)
        serializer.ReadXml(path, target, Compressed)
    End Sub

    Public Shared Sub DeserializeFromPath2(ByVal path As String, ByVal target As Object, Optional Compressed As Boolean = False)
        serializer.ReadXml2(path, target, Compressed)
    End Sub


End Class
