Imports System.Collections
Imports System.Globalization
Imports System.IO
Imports System.IO.Compression
Imports System.Reflection
Imports System.Xml

''' <summary>
''' XML serialization for Helpers. Every instance field of an object, public or not, through the
''' whole class hierarchy, becomes an element named after the field; fields marked NonSerialized
''' or XmlIgnore, events and GDI objects are left out. A value whose type differs from the
''' field's type carries a type attribute. Compressed data is a zip holding one entry. ReadXml
''' fills an object that already exists.
''' </summary>
Public Class Serializer

    ''' <summary>
    ''' This is the root element's name. ReadXml does not check it and reads fields from whatever
    ''' root the document has.
    ''' </summary>
    Private Const Root As String = "Cheetah"

    Public Function WriteDocument(ByVal source As Object) As XmlDocument
        Dim doc As New XmlDocument
        Dim el As XmlElement = doc.CreateElement(Root)
        ' Reading fills the caller's target and does not look at this attribute.
        el.SetAttribute("type", source.GetType().AssemblyQualifiedName)
        doc.AppendChild(el)
        ' The visiting set compares by reference. Two distinct but equal objects are both written,
        ' and only an instance met again inside its own subtree is cut.
        WriteFields(el, source, New HashSet(Of Object)(New ReferenceComparer))
        Return doc
    End Function

    Public Function WriteString(ByVal source As Object) As String
        Using sw As New StringWriter(CultureInfo.InvariantCulture)
            WriteDocument(source).Save(sw)
            Return sw.ToString()
        End Using
    End Function

    Public Function WriteStream(ByVal source As Object) As MemoryStream
        Dim ms As New MemoryStream
        WriteDocument(source).Save(ms)
        ' The stream is rewound so callers can read it from the start.
        ms.Seek(0, SeekOrigin.Begin)
        Return ms
    End Function

    ''' <summary>
    ''' An existing file is left alone unless replaceFile is set.
    ''' </summary>
    Public Sub WriteFile(ByVal source As Object, ByVal path As String, Optional ByVal replaceFile As Boolean = False, Optional ByVal Compressed As Boolean = False)
        ' The check comes before FileMode.Create, which would truncate an existing file.
        If File.Exists(path) AndAlso Not replaceFile Then Throw New IOException("File already exists: " & path)
        Dim Inner As MemoryStream = WriteStream(source)
        Using fs As New FileStream(path, FileMode.Create)
            If Compressed Then
                ' A compressed file holds a single entry named project.xml. Level 3 is not 0, so
                ' it maps to Optimal.
                CompressToZipStream(Inner, fs, "project.xml", 3)
            Else
                Inner.WriteTo(fs)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' This does exactly what WriteFile does, with the same defaults.
    ''' </summary>
    Public Sub WriteFile2(ByVal source As Object, ByVal path As String, Optional ByVal replaceFile As Boolean = False, Optional ByVal Compressed As Boolean = False)
        WriteFile(source, path, replaceFile, Compressed)
    End Sub

    ''' <summary>
    ''' Writes Inner as the one entry EntryName of a zip in Output. Level 0 stores, any other level
    ''' compresses. A seekable Output is rewound for reading.
    ''' </summary>
    Public Sub CompressToZipStream(ByVal Inner As Stream, ByVal Output As Stream, ByVal EntryName As String, ByVal Level As Integer)
        ' The leaveOpen flag keeps Output alive after the archive is disposed. Disposing writes
        ' the zip's directory, so the rewind comes after it.
        Using zip As New ZipArchive(Output, ZipArchiveMode.Create, True)
            Using es As Stream = zip.CreateEntry(EntryName, If(Level = 0, CompressionLevel.NoCompression, CompressionLevel.Optimal)).Open()
                ' Inner is rewound first, so all of it is copied whatever its position.
                Inner.Seek(0, SeekOrigin.Begin)
                Inner.CopyTo(es)
            End Using
        End Using
        If Output.CanSeek Then Output.Seek(0, SeekOrigin.Begin)
    End Sub

    Public Sub ReadXml(ByVal source As Stream, ByVal target As Object, Optional ByVal Compressed As Boolean = False)
        ' This keeps leading and trailing spaces in string values, which are read back as
        ' InnerText.
        Dim doc As New XmlDocument With {.PreserveWhitespace = True}
        If Compressed Then
            Using zip As New ZipArchive(source, ZipArchiveMode.Read, True)
                ' Only the first entry is read, whatever its name.
                Using es As Stream = zip.Entries(0).Open()
                    doc.Load(es)
                End Using
            End Using
        Else
            doc.Load(source)
        End If
        ReadXml(doc, target)
    End Sub

    ''' <summary>
    ''' The target, not the root's type attribute, decides which fields are read.
    ''' </summary>
    Public Sub ReadXml(ByVal source As XmlDocument, ByVal target As Object)
        ReadFields(source.DocumentElement, target)
    End Sub

    ''' <summary>
    ''' FileAccess.Read lets read-only files be loaded.
    ''' </summary>
    Public Sub ReadXml(ByVal path As String, ByVal target As Object, Optional ByVal Compressed As Boolean = False)
        Using fs As New FileStream(path, FileMode.Open, FileAccess.Read)
            ReadXml(fs, target, Compressed)
        End Using
    End Sub

    ''' <summary>
    ''' This does exactly what the path overload of ReadXml does.
    ''' </summary>
    Public Sub ReadXml2(ByVal path As String, ByVal target As Object, Optional ByVal Compressed As Boolean = False)
        ReadXml(path, target, Compressed)
    End Sub

#Region "Fields"
    ''' <summary>
    ''' A collection's items are written as i or e elements, so the fields of its framework base
    ''' class are left out.
    ''' </summary>
    Private Shared Function Fields(ByVal t As Type) As List(Of FieldInfo)
        ' Lists and dictionaries write their items as i or e elements.
        Dim collection As Boolean = GetType(IList).IsAssignableFrom(t) OrElse GetType(IDictionary).IsAssignableFrom(t)
        Dim chain As New List(Of Type)
        While t IsNot Nothing AndAlso t IsNot GetType(Object)
            ' Inserting at the front puts base classes first, and reading uses the same order. For
            ' collections, base types in System namespaces, such as List(Of T), are dropped
            ' because their internal storage would repeat the items.
            If Not (collection AndAlso t.Namespace IsNot Nothing AndAlso t.Namespace.StartsWith("System")) Then chain.Insert(0, t)
            t = t.BaseType
        End While
        Dim result As New List(Of FieldInfo)
        For Each ct As Type In chain
            ' DeclaredOnly, applied on each class in the chain, picks up private fields of base
            ' classes, which GetFields on the derived type alone would miss.
            For Each f As FieldInfo In ct.GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
                If f.IsNotSerialized OrElse f.IsDefined(GetType(Xml.Serialization.XmlIgnoreAttribute), False) Then Continue For
                If Skipped(f.FieldType) Then Continue For
                result.Add(f)
            Next
        Next
        Return result
    End Function

    ''' <summary>
    ''' Delegates cover event backing fields; MarshalByRefObject covers GDI objects such as fonts,
    ''' pens and brushes.
    ''' </summary>
    Private Shared Function Skipped(ByVal t As Type) As Boolean
        Return GetType([Delegate]).IsAssignableFrom(t) OrElse GetType(MarshalByRefObject).IsAssignableFrom(t)
    End Function

    ''' <summary>
    ''' Simple types are written as element text; all others become nested elements.
    ''' </summary>
    Private Shared Function IsSimple(ByVal t As Type) As Boolean
        Return t.IsPrimitive OrElse t.IsEnum OrElse t Is GetType(String) OrElse t Is GetType(Decimal) OrElse t Is GetType(DateTime) OrElse
            t Is GetType(Guid) OrElse t Is GetType(TimeSpan) OrElse t Is GetType(Color)
    End Function

    Private Sub WriteFields(ByVal el As XmlElement, ByVal source As Object, ByVal visiting As HashSet(Of Object))
        ' Value types cannot form reference cycles, and boxing would give a new reference each
        ' time, so only reference types are tracked.
        If Not source.GetType().IsValueType Then visiting.Add(source)
        If TypeOf source Is IDictionary Then
            For Each e As DictionaryEntry In CType(source, IDictionary)
                Dim entry As XmlElement = el.OwnerDocument.CreateElement("e")
                el.AppendChild(entry)
                ' Keys and values are declared as Object, so every non-null one carries a type
                ' attribute.
                WriteValue(entry, "k", e.Key, GetType(Object), visiting)
                WriteValue(entry, "v", e.Value, GetType(Object), visiting)
            Next
        ElseIf TypeOf source Is IList Then
            ' The item type lets lists of one type skip the type attribute on each item.
            Dim itemType As Type = ItemTypeOf(source.GetType())
            For Each item As Object In CType(source, IList)
                WriteValue(el, "i", item, itemType, visiting)
            Next
            ' An array stops after its items.
            If source.GetType().IsArray Then Return
        End If
        For Each f As FieldInfo In Fields(source.GetType())
            ' Names that are not valid XML are escaped; ReadFields encodes them the same way to
            ' match.
            WriteValue(el, XmlConvert.EncodeLocalName(f.Name), f.GetValue(source), f.FieldType, visiting)
        Next
        ' Removing the object on the way out lets it appear again in a sibling branch.
        If Not source.GetType().IsValueType Then visiting.Remove(source)
    End Sub

    Private Sub WriteValue(ByVal parent As XmlElement, ByVal name As String, ByVal value As Object, ByVal declared As Type, ByVal visiting As HashSet(Of Object))
        Dim el As XmlElement = parent.OwnerDocument.CreateElement(name)
        parent.AppendChild(el)
        ' A value met again inside itself is written as Nothing, so a cycle ends.
        If value Is Nothing OrElse Skipped(value.GetType()) OrElse visiting.Contains(value) Then
            el.SetAttribute("nil", "true")
            Return
        End If
        Dim t As Type = value.GetType()
        ' A Nullable(Of Integer) field holding 5 boxes as Integer, which matches the underlying
        ' type, so it gets no attribute. A field declared as Object holding 1.5 gets the Double
        ' type name.
        If t IsNot declared AndAlso Nullable.GetUnderlyingType(declared) IsNot t Then el.SetAttribute("type", t.AssemblyQualifiedName)
        If IsSimple(t) Then
            el.InnerText = ToText(value)
        Else
            WriteFields(el, value, visiting)
        End If
    End Sub

    Private Shared Function ToText(ByVal value As Object) As String
        ' A Color is written as its ARGB integer, and an enum as its number rather than its name.
        If TypeOf value Is Color Then Return CType(value, Color).ToArgb().ToString(CultureInfo.InvariantCulture)
        If value.GetType().IsEnum Then Return Convert.ToInt64(value).ToString(CultureInfo.InvariantCulture)
        ' The "R" format writes a Double so that it parses back to the same value.
        If TypeOf value Is Double Then Return CDbl(value).ToString("R", CultureInfo.InvariantCulture)
        If TypeOf value Is Single Then Return CSng(value).ToString("R", CultureInfo.InvariantCulture)
        ' The "o" format keeps the DateTime kind, which RoundtripKind restores on reading.
        If TypeOf value Is DateTime Then Return CDate(value).ToString("o", CultureInfo.InvariantCulture)
        Return Convert.ToString(value, CultureInfo.InvariantCulture)
    End Function

    Private Shared Function FromText(ByVal text As String, ByVal t As Type) As Object
        If t Is GetType(Color) Then Return Color.FromArgb(Integer.Parse(text, CultureInfo.InvariantCulture))
        If t.IsEnum Then Return [Enum].ToObject(t, Long.Parse(text, CultureInfo.InvariantCulture))
        If t Is GetType(Guid) Then Return New Guid(text)
        If t Is GetType(TimeSpan) Then Return TimeSpan.Parse(text, CultureInfo.InvariantCulture)
        If t Is GetType(DateTime) Then Return DateTime.Parse(text, CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind)
        ' Other primitives, String and Decimal are parsed in the invariant culture, so "1.5" reads
        ' the same under any user locale.
        Return Convert.ChangeType(text, t, CultureInfo.InvariantCulture)
    End Function

    Private Shared Function ItemTypeOf(ByVal t As Type) As Type
        If t.IsArray Then Return t.GetElementType()
        While t IsNot Nothing
            ' The first generic type with one type argument gives the item type, so a class
            ' deriving from List(Of Accessory) gives Accessory. Without one, Object is used and
            ' every item carries a type attribute.
            If t.IsGenericType AndAlso t.GetGenericArguments().Length = 1 Then Return t.GetGenericArguments()(0)
            t = t.BaseType
        End While
        Return GetType(Object)
    End Function

    Private Sub ReadFields(ByVal el As XmlElement, ByVal target As Object)
        ' Only elements are kept, because PreserveWhitespace also loads whitespace text nodes.
        Dim children As New List(Of XmlElement)
        For Each n As XmlNode In el.ChildNodes
            If TypeOf n Is XmlElement Then children.Add(CType(n, XmlElement))
        Next
        Dim pos As Integer = 0
        If TypeOf target Is IDictionary Then
            Dim d As IDictionary = CType(target, IDictionary)
            ' Existing contents are replaced, not merged.
            d.Clear()
            ' Items come first and end at the first element with another name; the children after
            ' them are fields.
            While pos < children.Count AndAlso children(pos).Name = "e"
                ' The first two child nodes of each e are taken as the key and the value. Both are
                ' read as Object, so their type attributes decide what is created.
                d.Add(ReadValue(CType(children(pos).ChildNodes(0), XmlElement), GetType(Object)), ReadValue(CType(children(pos).ChildNodes(1), XmlElement), GetType(Object)))
                pos += 1
            End While
        ElseIf TypeOf target Is IList AndAlso Not target.GetType().IsArray Then
            Dim l As IList = CType(target, IList)
            Dim itemType As Type = ItemTypeOf(target.GetType())
            l.Clear()
            While pos < children.Count AndAlso children(pos).Name = "i"
                l.Add(ReadValue(children(pos), itemType))
                pos += 1
            End While
        End If
        ' Each field is searched for forward from the last match, so elements must follow the
        ' base-first order of Fields. A missing element leaves the field as constructed, and an
        ' unmatched element is passed over.
        For Each f As FieldInfo In Fields(target.GetType())
            Dim name As String = XmlConvert.EncodeLocalName(f.Name)
            For i As Integer = pos To children.Count - 1
                If children(i).Name = name Then
                    f.SetValue(target, ReadValue(children(i), f.FieldType))
                    pos = i + 1
                    Exit For
                End If
            Next
        Next
    End Sub

    Private Function ReadValue(ByVal el As XmlElement, ByVal declared As Type) As Object
        If el.GetAttribute("nil") = "true" Then Return Nothing
        ' An unknown type name throws because throwOnError is True. Without the attribute, the
        ' declared type is used, unwrapped from Nullable.
        Dim t As Type = If(el.HasAttribute("type"), Type.GetType(el.GetAttribute("type"), True), If(Nullable.GetUnderlyingType(declared), declared))
        If IsSimple(t) Then Return FromText(el.InnerText, t)
        If t.IsArray Then
            Dim items As New List(Of XmlElement)
            For Each n As XmlNode In el.ChildNodes
                If TypeOf n Is XmlElement Then items.Add(CType(n, XmlElement))
            Next
            ' The array length is the number of child elements, and each item is read against the
            ' element type.
            Dim a As Array = Array.CreateInstance(t.GetElementType(), items.Count)
            For i As Integer = 0 To items.Count - 1
                a.SetValue(ReadValue(items(i), t.GetElementType()), i)
            Next
            Return a
        End If
        Dim obj As Object
        ' Value types and classes without a parameterless constructor are created without running
        ' any constructor, so all their fields are default until ReadFields sets them. Other
        ' classes run that constructor, even a private one, so field initialisers apply first.
        If t.IsValueType OrElse t.GetConstructor(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic, Nothing, Type.EmptyTypes, Nothing) Is Nothing Then
            obj = Runtime.Serialization.FormatterServices.GetUninitializedObject(t)
        Else
            obj = Activator.CreateInstance(t, True)
        End If
        ReadFields(el, obj)
        Return obj
    End Function

    ''' <summary>
    ''' Identity comparison keeps overridden Equals and GetHashCode in serialized types from
    ''' affecting cycle detection.
    ''' </summary>
    Private Class ReferenceComparer
        Implements IEqualityComparer(Of Object)
        Public Shadows Function Equals(ByVal x As Object, ByVal y As Object) As Boolean Implements IEqualityComparer(Of Object).Equals
            Return x Is y
        End Function
        Public Shadows Function GetHashCode(ByVal obj As Object) As Integer Implements IEqualityComparer(Of Object).GetHashCode
            ' RuntimeHelpers.GetHashCode ignores overrides, matching the Is test in Equals.
            Return Runtime.CompilerServices.RuntimeHelpers.GetHashCode(obj)
        End Function
    End Class
#End Region
End Class
