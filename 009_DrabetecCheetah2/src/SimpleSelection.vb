''' <summary>
''' Implement this interface to specify your selection without going through
''' interrogation.  Used for common pre-sliections that can be done efficiently
''' using this approach.
''' </summary>
Public Interface SimpleSelection
	''' <summary>
	''' Get Products from Selection
	''' </summary>
	''' <param name="SelectionInformation">The Units need to be set but it is used to set the base fan</param>
	''' <param name="DataFileLocation">A file location where data can be loaded (where nessecary)</param>
	''' <returns>All Products that can be selected using this selection criteria</returns>
	Function GetProducts(Optional ByVal SelectionInformation As SelectionInformation = Nothing, Optional ByVal DataFileLocation As String = "") As List(Of String)

	''' <summary>
	''' Carrys out the selection
	''' </summary>
	''' <param name="Products">List of Products to perform selection on</param>
	''' <param name="SelectionInformation">Selction info for the selection.  All units need to be set.</param>
	''' <param name="DataFileLocation">A file location where data can be loaded (where nessecary)</param>
	''' <returns>A List of Fans that meet the selection criteria</returns>
	Function Selection(ByVal Products As List(Of String), ByVal SelectionInformation As SelectionInformation, Optional ByVal DataFileLocation As String = "") As List(Of Fan)
End Interface
