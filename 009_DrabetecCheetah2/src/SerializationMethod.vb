''' <summary>
''' Used during serialisation.  By default .Net serialisation will serialise
''' objects by reference.  This method enables the serialisation of an object
''' to automatically serialise all child objects in a list or other property
''' A reference can also be serialised only, the reference is used to look
''' up an object in a global list such as Product.
''' </summary>
Public Enum SerializationMethod
	''' <summary>The object will be serialized with no references to child objects</summary>
	Shallow
	''' <summary>The object will be serialized with references for all objects it is related with</summary>
	Deep
End Enum
