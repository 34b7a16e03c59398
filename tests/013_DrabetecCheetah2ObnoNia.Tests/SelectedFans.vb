Imports Drabetec.Cheetah2
Imports Drabetec.Cheetah2.ObnoNia

''' <summary>
''' A selection as 005's centrifugal screen asks for it: belt driven, single scroll, optimised
''' speed, 50 Hz, "AC Motor" at 400 V, 10 % service factor, 20 °C.
''' </summary>
Module SelectedFans
    Function BeltInfo(Volume As Double, Pressure As Double, ParamArray Groups() As String) As RALVOTROSelectionInformation
        Dim info As New RALVOTROSelectionInformation
        info.Volume = Volume
        info.Pressure = Pressure
        info.FanGroups = New ArrayList(Groups)
        info.Construction = "SingleScroll"
        info.DriveType = Constants.DriveType.Belt
        info.Hertz = Constants.Hertz.Hertz50
        info.MotorBrand = "AC Motor"
        info.MotorVoltage = 400
        info.ServiceFactor = 0.1
        info.SelectionType = Constants.SelectionType.Optimized
        info.Handing = Constants.FanHanding.CW90
        info.Conditions.OperatingTemperature = 20
        Return info
    End Function

    Class Outcome
        Public Selected As New List(Of RALVOTROFan)
        Public Rejected As New List(Of RALVOTROFan)
        Public Count As Integer = -1
        Public Result As RALVOTROFan
    End Class

    Function RunSelection(info As RALVOTROSelectionInformation, Optional DoAeroDynamic As Boolean = True) As Outcome
        TestDatabase.Use()
        Dim o As New Outcome
        Dim sel As New Selection
        AddHandler sel.OnFanSelected, Sub(f As RALVOTROFan, ByRef c As Boolean) o.Selected.Add(f)
        AddHandler sel.OnFanUnSelected, Sub(f As RALVOTROFan, ByRef c As Boolean) o.Rejected.Add(f)
        AddHandler sel.OnFanSelectionComplete, Sub(n As Integer) o.Count = n
        o.Result = sel.Selection(info, DoAeroDynamic)
        Return o
    End Function

    ''' <summary>
    ''' BDB630 style S1 selected for 2.5 m³/s at 700 Pa (about 1112 rpm on a 4 kW 4-pole motor).
    ''' </summary>
    Function BDB630() As RALVOTROFan
        Return RunSelection(BeltInfo(2.5, 700, "BDB")).Selected.First(Function(f) f.SKU = "BDB630" And f.FanStyle = "S1")
    End Function

    Function Connection() As Mono.Data.Sqlite.SqliteConnection
        Return New Mono.Data.Sqlite.SqliteConnection(Global.Drabetec.Cheetah2.ObnoNia.My.MySettings.Default.ConnectionString)
    End Function
End Module
