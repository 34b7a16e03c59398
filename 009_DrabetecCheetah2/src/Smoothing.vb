''' <summary>
''' getValues hands results back through its ByRef arrays, so callers pass array variables that
''' it may replace.
''' </summary>
Public Interface Smoothing
	''' <summary>
	''' Different ways to smooth the data
	''' </summary>
	Enum Method
		''' <summary>
		''' None is the first member, so it is zero and is what an unset Method holds.
		''' </summary>
		None
		Linear
		CubicSpline
		Bezier
		Polynomial
		AMCA4Point 'Method to smooth the AMCA ratings
		''' <summary>
		''' Members are numbered from zero in declared order, so new methods go last to keep
		''' existing values.
		''' </summary>
		CatmullRom
	End Enum

	''' <summary>
	''' Takes x/y data and returns a smoother set
	''' </summary>
	''' <param name="xAxis">
	''' x axis that they data will be smoothed from
	''' </param>
	''' <param name="yAxis">
	''' y axis that Values will be smoothed from
	''' </param>
	''' <remarks>
	''' All measurements will be SI units.
	''' </remarks>
	Sub setValues(ByRef xAxis() As Double, ByRef yAxis() As Double)
	''' <summary>
	''' gets smoothed values
	''' </summary>
	''' <param name="NoOfPoints">No of Points to be returned</param>
	''' <param name="xAxis">x axis</param>
	''' <param name="yAxis">y axis</param>
	''' <param name="minX">minimum point to return.  Default is any point (min value for double type)</param>
	''' <param name="maxX">maximum point to return.  Default is any point (max value for double type)</param>
	''' <remarks>
	''' All units will be SI units
	''' </remarks>
	Sub getValues(ByVal NoOfPoints As Integer, ByRef xAxis() As Double, ByRef yAxis() As Double, Optional ByVal minX As Double = Double.MinValue, Optional ByVal maxX As Double = Double.MaxValue)
	''' <summary>
	''' Smoothing variable that can be used in various smothing methods
	''' </summary>
	''' <remarks>
	''' Obviously this value will be method specific
	''' </remarks>
	Property SmoothingCoEfficent() As Double
End Interface
