' The model of the coil engine: the enums and the catalogue DTOs that DLLService uses.
Namespace Global.Teltavel.Model.Enums

    ''' <summary>
    ''' The language chosen here is passed to Init.
    ''' </summary>
    Public Enum EC6Languages
        Italian = 0
        English = 1
        German = 2
        French = 3
        Spanish = 4
    End Enum

    ''' <summary>
    ''' Input index 16 is cast to this enum; FT_Refrigerant selects the refrigerant catalogue, and
    ''' every other value filters Fluids by its integer value.
    ''' </summary>
    Public Enum EC6FluidTypes
        FT_Water = 0
        FT_EthyleneGlycol = 1
        FT_PropyleneGlycol = 2
        FT_Refrigerant = 3
        FT_Steam = 4
    End Enum

End Namespace

Namespace Global.Teltavel.Model.DTO

    Public Class GeometryDtoFull
        Public Property Id As Integer
        Public Property Descrizione As String
        ''' <summary>
        ''' Stored as a comma-wrapped list of modalities, because GetGeometryListByModality matches
        ''' it with LIKE '%,m,%'; for example ",1,2," matches modality 2.
        ''' </summary>
        Public Property Modalita As String
        Public Property TubeDiameter As Double      ' mm
        Public Property TubePitch As Double         ' mm, across the air flow
        Public Property RowPitch As Double          ' mm, along the air flow
        ''' <summary>
        ''' The design search steps the fin pitch in 0.25 mm increments from MinFinPitch to
        ''' MaxFinPitch.
        ''' </summary>
        Public Property MinFinPitch As Double       ' mm
        Public Property MaxFinPitch As Double       ' mm
        ''' <summary>
        ''' Caps the upper end of the row range in the design search.
        ''' </summary>
        Public Property MaxRows As Integer
    End Class

    Public Class MaterialDto
        Public Property Id As Integer
        Public Property Description As String
        Public Property Conductivity As Double      ' W/mK
    End Class

    Public Class ManifoldDto
        Public Property Id As Integer
        Public Property Descrizione As String
        Public Property Diameter As Double          ' mm, inside
    End Class

    Public Class FluidDtoFull
        Public Property Id As Integer
        Public Property Descrizione As String
        ''' <summary>
        ''' Compared with the integer value of EC6FluidTypes.
        ''' </summary>
        Public Property FluidType As Integer
        Public Property IndFluido As Integer
        Public Property FileName As String              ' fluid data for the fluid-property service, under Database/
        Public Property MinConcentration As Double
        Public Property MaxConcentration As Double

        ''' <summary>
        ''' The result must match input index 21 exactly for the fluid to be found.
        ''' </summary>
        Public Function ToFullDescription() As String
            ' With no maximum concentration, only the description is used; otherwise 10 and 50
            ' give "Name [10-50 %]", with the numbers formatted in the current culture.
            If MaxConcentration = 0 Then Return Descrizione
            Return String.Format("{0} [{1}-{2} %]", Descrizione, MinConcentration, MaxConcentration)
        End Function
    End Class

    Public Class RefrigerantDtoFull
        Public Property Id As Integer
        Public Property Name As String
        Public Property Descrizione As String
        Public Property IndFluido As Integer
        Public Property FileName As String
        Public Property MolarMass As Double             ' g/mol
        Public Property NormalBoilingPoint As Double    ' °C
        Public Property LatentHeatNbp As Double         ' kJ/kg at the normal boiling point
        Public Property CriticalTemperature As Double   ' °C

        ''' <summary>
        ''' Must match input index 26 exactly for the refrigerant to be found.
        ''' </summary>
        Public Function ToFullDescription() As String
            Return Name & " - " & Descrizione
        End Function
    End Class

End Namespace
