''' <summary>
''' This class is used by the FEI Directive..  A fan class can implement
''' the IFEICalculation.  A Ductwork will add its value here
''' </summary>
''' <remarks>
''' If a fan class is not ducted then efficency should be total static efficiency.
''' FEI will be set to false and comment will say "Impeller fan is required to be tested ducted"
''' </remarks>
Public Interface IFEICalculation
	''' <summary>
	''' This property is read-write, so a Ductwork can add its value to the fan's calculation.
	''' </summary>
	Property FEICalculation() As FEICalculation
End Interface
