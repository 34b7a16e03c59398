Imports System.Reflection
Imports Teltavel.Bl
Imports Teltavel.Model.Enums

''' <summary>The engine behind the activation gate: what DLLService.Init does once CheckActivation has passed.</summary>
Friend Module Engine
    ''' <summary>
    ''' The test binaries folder: Started points every path setting at it or at its Database
    ''' subfolder.
    ''' </summary>
    Friend ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>
    ''' Each call returns the singleton, but the setup runs only once, because later calls return
    ''' early when InitializationDone is true. The initialized flag is set last, so a failing
    ''' RealInit throws and leaves the flag false, and the next call tries again.
    ''' </summary>
    Friend Function Started() As DLLService
        Dim s As DLLService = DLLService.Instance
        If s.InitializationDone Then Return s
        Settings("globalDLLPath") = Folder
        Settings("InstallationFolderPath") = IO.Path.Combine(Folder, "Database")
        Settings("TeltavelTheBest.Host.Path") = IO.Path.Combine(Folder, "TaldaNo.exe")
        SetField(s, "_sPath", Folder)
        SetField(s, "_container", IOCRegister.GetContainer(Folder))
        If InitService.RealInit(Folder, EC6Languages.English) <> 0 Then Throw New InvalidOperationException("RealInit failed")
        SetField(s, "_initializationDone", True)
        Return s
    End Function

    ''' <summary>
    ''' GetField returns Nothing for an unknown name, so a renamed private field makes SetValue
    ''' throw here.
    ''' </summary>
    Private Sub SetField(s As DLLService, name As String, value As Object)
        GetType(DLLService).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(s, value)
    End Sub

    ''' <summary>A water coil: P30x26, copper tubes, aluminium fins, 1000 x 1200 mm, 4 rows, 2.5 mm fins.</summary>
    Friend Function WaterCoil(modality As Integer, airDB As Double, airRH As Double, fluidIn As Double, fluidOut As Double, fluidFlow As Double) As String()
        ' Forty input positions, all blanked first, so unused slots such as 20 and 26 to 39 hold
        ' empty strings rather than Nothing.
        Dim a(39) As String
        For i As Integer = 0 To 39
            a(i) = ""
        Next
        ' Invariant culture writes 2.5 as "2.5", never "2,5", whatever the locale of the machine
        ' running the tests.
        Dim inv = Globalization.CultureInfo.InvariantCulture
        a(0) = "P30x26 - tube 1/2""" : a(1) = modality.ToString()
        a(2) = "Copper" : a(3) = "Aluminium" : a(4) = "0.35" : a(5) = "0.12"
        a(6) = "1020" : a(7) = "1200" : a(8) = "0" : a(9) = "17" : a(10) = "4" : a(11) = "2.5"
        a(12) = "Copper 42x1.2" : a(13) = "Copper 42x1.2" : a(14) = "0" : a(15) = "0"
        a(16) = "0" : a(17) = "1.5" : a(18) = airDB.ToString(inv) : a(19) = airRH.ToString(inv)
        a(21) = "Water" : a(22) = "0" : a(23) = fluidIn.ToString(inv) : a(24) = fluidOut.ToString(inv) : a(25) = fluidFlow.ToString(inv)
        Return a
    End Function
End Module
