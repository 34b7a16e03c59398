Imports System.Globalization
Imports System.ServiceModel
Imports Teltavel.Model.DTO
Imports Teltavel.Bl.CalculationServices.Coils
Imports TeltavelTheBest_Interface

Namespace Global.Teltavel.Bl.CalculationServices.Services

    ''' <summary>Fluid properties from the fluid-property service: its host (setting TeltavelTheBest.Host.Path) is started
    ''' on first use as its own process, one instance id per engine, and stopped when the engine is released.</summary>
    Public Class FluidPropertyService
        Implements IDisposable

        Private _host As Process
        Private _factory As ChannelFactory(Of ITeltavelTheBest)
        Private _service As ITeltavelTheBest
        Private ReadOnly _cache As New Dictionary(Of String, FluidState)
        Private ReadOnly _loaded As New HashSet(Of Integer)
        Private Const Side As Integer = 1   ' the fluid side of the coil

        ''' <summary>Water or brine between tIn and tOut (°C); Nothing when the service cannot be reached or the fluid is out of range.</summary>
        Public Function Secondary(ByVal f As FluidDtoFull, ByVal concentration As Double, ByVal tIn As Double, ByVal tOut As Double) As FluidState
            Dim key As String = String.Format(CultureInfo.InvariantCulture, "S{0}|{1:0.0}|{2:0.00}", f.IndFluido, concentration, (tIn + tOut) / 2)
            If Not _cache.ContainsKey(key) Then
                If Not Loaded(f.IndFluido, f.FileName) Then Return Nothing
                Dim pr As PropTF_FluidoSecondario = _service.CalcolaProprietaTermofisiche(f.IndFluido, Side, concentration, tIn, tOut, 0)
                If pr.ErrorNr <> 0 OrElse pr.Densita <= 0 OrElse pr.Viscosita <= 0 Then Return Nothing
                ' the service gives the specific heat of a secondary fluid in kJ/kgK
                _cache(key) = New FluidState With {.Density = pr.Densita, .SpecificHeat = pr.CaloreSpecifico * 1000, .Conductivity = pr.CondTermica, .Viscosity = pr.Viscosita}
            End If
            Return _cache(key)
        End Function

        ''' <summary>A fluid's liquid at temperature t (°C) and pressure (kPa): refrigerant or condensate.</summary>
        Public Function Liquid(ByVal indFluido As Integer, ByVal fileName As String, ByVal t As Double, ByVal pressure_kPa As Double) As FluidState
            Dim key As String = String.Format(CultureInfo.InvariantCulture, "L{0}|{1:0.00}", indFluido, t)
            If Not _cache.ContainsKey(key) Then
                If Not Loaded(indFluido, fileName) Then Return Nothing
                Dim pr As PropTF_Refrigerante = _service.CalcolaProprietaRefrigerante_PROP8_RiscRaffr(indFluido, Side, t, t, pressure_kPa)
                If pr.Densita <= 0 OrElse pr.Viscosita <= 0 Then Return Nothing
                _cache(key) = New FluidState With {.Density = pr.Densita, .SpecificHeat = pr.CaloreSpecifico, .Conductivity = pr.CondTermica, .Viscosity = pr.Viscosita}
            End If
            Return _cache(key)
        End Function

        ''' <summary>A refrigerant's saturation pressure (bar A) at t (°C); 0 when the service cannot be reached.</summary>
        Public Function SaturationPressure(ByVal r As RefrigerantDtoFull, ByVal t As Double) As Double
            If Not Loaded(r.IndFluido, r.FileName) Then Return 0
            Return _service.CalcolaProprietaRefrigerante_PROP8_EspansioneDiretta(r.IndFluido, Side, t, t, 0, 0).Pressione
        End Function

        ''' <summary>Latent heat of water (J/kg) at t (°C).</summary>
        Public Function LatentHeatOfWater(ByVal indFluido As Integer, ByVal t As Double) As Double
            If Service() Is Nothing Then Return 0
            Return _service.CALEN(Side, indFluido, t) * 1000
        End Function

        ''' <summary>Saturation temperature of steam (°C) at a pressure in bar A.</summary>
        Public Function SteamSaturationTemperature(ByVal p_barA As Double) As Double
            If Service() Is Nothing Then Return 0
            Return _service.TSL(p_barA)
        End Function

        ''' <summary>The service loads each fluid once, from its file under the DLL's Database folder.</summary>
        Private Function Loaded(ByVal indFluido As Integer, ByVal fileName As String) As Boolean
            If Service() Is Nothing Then Return False
            If _loaded.Contains(indFluido) Then Return True
            Dim file As String = IO.Path.Combine(CalculationModule.Settings("globalDLLPath"), "Database", fileName)
            If Not _service.INIZFLUIDO(New INIZFLUIDO_Input With {.IndFluido = indFluido, .IndLato = Side, .Filename = file}).Inizializzato Then Return False
            _loaded.Add(indFluido)
            Return True
        End Function

        Private Function Service() As ITeltavelTheBest
            If _service IsNot Nothing Then Return _service
            Try
                Dim hostPath As String = CalculationModule.Settings("TeltavelTheBest.Host.Path")
                If String.IsNullOrEmpty(hostPath) OrElse Not IO.File.Exists(hostPath) Then Return Nothing
                Dim instanceId As String = Guid.NewGuid().ToString("N")
                Dim onMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing
                Dim psi As New ProcessStartInfo(If(onMono, "mono", hostPath), If(onMono, """" & hostPath & """ ", "") & instanceId) With {
                    .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardInput = True, .CreateNoWindow = True,
                    .WorkingDirectory = IO.Path.GetDirectoryName(hostPath)}
                _host = Process.Start(psi)
                Dim address As String = HostReady(_host)
                If address Is Nothing Then Dispose() : Return Nothing
                _factory = New ChannelFactory(Of ITeltavelTheBest)(ServiceBinding(), New EndpointAddress(address))
                _service = _factory.CreateChannel()
            Catch ex As Exception
                Dispose()
            End Try
            Return _service
        End Function

        ''' <summary>Waits for the host's ready line "Pronto: address" and returns the address; Nothing when it does not start.</summary>
        Private Shared Function HostReady(host As Process) As String
            Dim reading = host.StandardOutput.ReadLineAsync()
            Do While reading.Wait(20000) AndAlso reading.Result IsNot Nothing
                If reading.Result.StartsWith("Pronto: ") Then Return reading.Result.Substring(8).Trim()
                reading = host.StandardOutput.ReadLineAsync()
            Loop
            Return Nothing
        End Function

        Private Shared Function ServiceBinding() As NetTcpBinding
            Dim b As New NetTcpBinding(SecurityMode.None)
            b.SendTimeout = TimeSpan.FromMinutes(10)
            b.ReceiveTimeout = TimeSpan.FromMinutes(10)
            Return b
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Try
                If _factory IsNot Nothing Then _factory.Abort()
                If _host IsNot Nothing AndAlso Not _host.HasExited Then
                    _host.StandardInput.WriteLine()
                    If Not _host.WaitForExit(3000) Then _host.Kill()
                End If
            Catch ex As Exception
            End Try
            _factory = Nothing : _service = Nothing : _host = Nothing
            _cache.Clear()
            _loaded.Clear()
        End Sub
    End Class

End Namespace
