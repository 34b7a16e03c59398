Imports Teltavel.Model.Enums
Imports Xunit

''' <summary>
''' The "engine" collection keeps these tests from running in parallel with other collections, since
''' they all share the DLLService singleton.
''' </summary>
<Collection("engine")>
Public Class DLLServiceTests

    <Fact>
    Public Sub InitWithoutActivationAnswersMinus7AndAWrongCodeIsRefused()
        Dim msg As String = ""
        ' Init with an empty second argument answers -7. The msg variable is then reused by
        ' Activate, which writes into it text that contains the machine serial.
        Assert.Equal(-7, DLLService.Instance.Init(Engine.Folder, "", EC6Languages.English))
        Assert.False(DLLService.Instance.Activate("1234ABCDG0B52146F000050001F450", msg))
        Assert.Contains(DLLService.Instance.GetSerial(), msg)
        Assert.False(DLLService.Instance.ActivateOnLine(msg))
        DLLService.Instance.DllRelease()     ' Init has replaced the container: start the engine afresh for the next test
    End Sub

    <Fact>
    Public Sub TheCatalogueListsComeFromTheDatabase()
        Dim s = Engine.Started()
        ' GeometriesList filters by modality number: 1 gives three geometries, and 6 gives the
        ' same list without the P25x22 entry.
        Assert.Equal({"P25x22 - tube 3/8""", "P30x26 - tube 1/2""", "P60x30 - tube 5/8"""}, s.GeometriesList(1).ToArray())
        Assert.Equal({"P30x26 - tube 1/2""", "P60x30 - tube 5/8"""}, s.GeometriesList(6).ToArray())
        Assert.Contains("Aluminium", s.MaterialsList())
        ' Started() bypasses activation, so these lists are read from the database folder under
        ' the test output directory.
        Assert.Equal(5, s.ManifoldsList().Count)
        Assert.Equal({"Ethylene glycol [10-60 %]"}, s.FluidsList(EC6FluidTypes.FT_EthyleneGlycol).ToArray())
        Assert.Contains("R410A - HFC blend R32/R125", s.FluidsList(EC6FluidTypes.FT_Refrigerant))
    End Sub

End Class
