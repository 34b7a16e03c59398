Module AttributeExtensions

    ''' <summary>
    ''' Returns the specified attribute if it is applied to this enumeration value
    ''' </summary>
    ''' <typeparam name="TAttribute">The attribute type to return</typeparam>
    ''' <param name="value">The enumeration value this extension method applies to</param>
    ''' <returns>The attributes if specified, Nothing otherwise</returns>
    ''' <remarks>based on this answer on StackOverflow: http://stackoverflow.com/a/10261848/359538</remarks>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function GetAttribute(Of TAttribute As Attribute)(ByVal value As [Enum]) As TAttribute
        Dim _Type As Type = value.[GetType]()
        Dim _Name As String = [Enum].GetName(_Type, value)
        ' Returns Nothing when the member has no TAttribute; two or more make SingleOrDefault
        ' throw. A value with no member name gives GetName Nothing, and GetField then throws.
        Return _Type.GetField(_Name).GetCustomAttributes(False).OfType(Of TAttribute).SingleOrDefault()
    End Function

End Module
