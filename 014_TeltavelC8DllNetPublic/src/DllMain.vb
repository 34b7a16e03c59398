Imports Teltavel.Model.Enums

''' <summary>The public entry points of the C8 DLL (DLLService is Friend): the calls of the test screen.</summary>
Public Module DllMain

    ''' <summary>What a design must meet: requested power with its tolerances (%), the largest pressure drops with theirs, the rows.</summary>
    Public Structure TDesignParams
        ''' <summary>
        ''' Tolerances are percentages of PowerReq: a design is kept when (Capacity − PowerReq) /
        ''' PowerReq · 100 lies between −PowerReqNegTol and +PowerReqPosTol, so PowerReq 50 with +10
        ''' and −5 accepts 47.5 to 55 kW.
        ''' </summary>
        Public PowerReq As Double           ' kW
        Public PowerReqPosTol As Double     ' %
        Public PowerReqNegTol As Double     ' %
        ''' <summary>
        ''' A value of 0 or less switches the air-drop check off; otherwise the limit is MaxPrDpAir
        ''' · (1 + MaxPrDpAirPosTol / 100), so 100 Pa with 20 % allows up to 120 Pa.
        ''' </summary>
        Public MaxPrDpAir As Double         ' Pa
        Public MaxPrDpAirPosTol As Double   ' %
        ''' <summary>
        ''' Same rule as the air drop: 0 or less means no limit, otherwise the limit is raised by
        ''' MaxPrDpFluidPosTol percent.
        ''' </summary>
        Public MaxPrDpFluid As Double       ' kPa
        Public MaxPrDpFluidPosTol As Double ' %
        ''' <summary>
        ''' A MinRows below 1 is searched from 1, MaxRows is capped by the geometry's MaxRows, and
        ''' SetDesignData rejects MinRows greater than MaxRows.
        ''' </summary>
        Public MinRows As Integer
        Public MaxRows As Integer
        ''' <summary>
        ''' SetDesignData copies this over the manifold position read from input index 14.
        ''' </summary>
        Public ManifoldPos As Integer
    End Structure

    ''' <summary>
    ''' Every entry point here forwards to the shared DLLService instance and returns its result
    ''' unchanged.
    ''' </summary>
    Public Function Init(ByVal sPath As String, ByVal sDatabasePath As String, ByVal iLng As EC6Languages) As Integer
        Return DLLService.Instance.Init(sPath, sDatabasePath, iLng)
    End Function

    Public Function DllRelease() As Integer
        Return DLLService.Instance.DllRelease()
    End Function

    Public Function GeometriesList(ByVal iModality As Integer) As List(Of String)
        Return DLLService.Instance.GeometriesList(iModality)
    End Function

    Public Function MaterialsList() As List(Of String)
        Return DLLService.Instance.MaterialsList()
    End Function

    Public Function ManifoldsList() As List(Of String)
        Return DLLService.Instance.ManifoldsList()
    End Function

    Public Function FluidsList(ByVal iFluidType As EC6FluidTypes) As List(Of String)
        Return DLLService.Instance.FluidsList(iFluidType)
    End Function

    ''' <summary>
    ''' ByRef so the service can grow or replace the caller's output array.
    ''' </summary>
    Public Function CalculateFromArray(ByVal inputArray() As String, ByRef sOutputArray() As String) As Integer
        Return DLLService.Instance.CalculateFromArray(inputArray, sOutputArray)
    End Function

    ''' <summary>
    ''' ByRef so a newly sized two-dimensional result array can be handed back to the caller.
    ''' </summary>
    Public Function CalculateFromArray_Design(ByVal inputArray() As String, ByVal myDesignParameters As TDesignParams, ByRef dOutputArray(,) As Double) As Integer
        Return DLLService.Instance.CalculateFromArray_Design(inputArray, myDesignParameters, dOutputArray)
    End Function

End Module
