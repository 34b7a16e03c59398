Imports Mono.Data.Sqlite

''' <summary>
''' The catalogue behind the selection: reads the candidate fans for a selection from the fan
''' database and raises OnFanData for each, then answers the checks Selection makes on a fan
''' (limits, motor, sound). Fan data is in m³/s, Pa, kW and rpm.
''' </summary>
Partial Public Class DataLayer

    Public Event OnFanData(ByVal Fan As RALVOTROFan, ByRef Cancel As Boolean)

    ''' <summary>
    ''' Reads every candidate model for the information (its fan groups and construction, and either
    ''' the one model named by SKUSpecified or the drive, supply frequency, minimum style and class,
    ''' and standard fans only unless IncludeNonStandard), makes each a RALVOTROFan with its test
    ''' curves and raises OnFanData for it, until a handler cancels. Returns the first fan that
    ''' came back without a rejection, or Nothing.
    ''' </summary>
    Public Function GetData(ByVal Info As RALVOTROSelectionInformation, ByVal Connection As SqliteConnection) As RALVOTROFan
        Dim Result As RALVOTROFan = Nothing
        Dim Where As New List(Of String)
        Dim Values As New List(Of Object)

        Where.Add("COMPILE = 1")
        If Info.FanGroups IsNot Nothing AndAlso Info.FanGroups.Count > 0 Then
            Dim Marks As New List(Of String)
            For Each Group As Object In Info.FanGroups
                Marks.Add("?")
                Values.Add(CStr(Group))
            Next
            Where.Add("fFanGroupId IN (" & String.Join(",", Marks) & ")")
        End If
        If Not String.IsNullOrEmpty(Info.Construction) Then
            Where.Add("nConstruction = ?")
            Values.Add(Info.Construction)
        End If
        If Not String.IsNullOrEmpty(Info.SKUSpecified) Then
            Where.Add("fFanModelId = ?")
            Values.Add(Info.SKUSpecified)
        Else
            Where.Add("fDrive = ?")
            Values.Add(If(Info.DriveType = Constants.DriveType.Direct, "DIRECT", "BELT"))
            If Info.Hertz = Constants.Hertz.Hertz50 Or Info.Hertz = Constants.Hertz.Hertz60 Then
                Where.Add("(fHz = 0 OR fHz = ?)")
                Values.Add(CInt(Info.Hertz))
            End If
            If Not String.IsNullOrEmpty(Info.MinStyle) Then
                Where.Add("fOrder >= (SELECT MIN(c.fOrder) FROM tClasses c WHERE c.fFanGroupId = tFanSelection.fFanGroupId AND c.fFanStyle = ?)")
                Values.Add(Info.MinStyle)
            End If
            If Not String.IsNullOrEmpty(Info.MinClass) Then
                Where.Add("fFanClass >= ?")
                Values.Add(Info.MinClass)
            End If
            If Not Info.IncludeNonStandard Then Where.Add("fStandard = 1")
        End If

        Dim Fans As New dbRALVOTRO.tFanSelectionDataTable
        Using Command As New SqliteCommand("SELECT * FROM tFanSelection WHERE " & String.Join(" AND ", Where) & " ORDER BY fFanGroupId, fFanSize, fOrder", Connection)
            For Each Value As Object In Values
                Command.Parameters.Add(New SqliteParameter() With {.Value = Value})
            Next
            Using Adapter As New SqliteDataAdapter(Command)
                Adapter.Fill(Fans)
            End Using
        End Using

        Dim GroupTypes As New Dictionary(Of String, String)
        Using Command As New SqliteCommand("SELECT fFanGroupId, fFanType FROM tFanGroups", Connection)
            Using Reader As SqliteDataReader = Command.ExecuteReader()
                While Reader.Read()
                    GroupTypes(Reader.GetString(0)) = If(Reader.IsDBNull(1), "", Reader.GetString(1))
                End While
            End Using
        End Using

        For Each Row As dbRALVOTRO.tFanSelectionRow In Fans
            Dim Fan As RALVOTROFan = MakeFan(Row, Info, If(GroupTypes.ContainsKey(Row.fFanGroupId), GroupTypes(Row.fFanGroupId), ""), Connection)
            Dim Cancel As Boolean = False
            RaiseEvent OnFanData(Fan, Cancel)
            If Result Is Nothing AndAlso String.IsNullOrEmpty(Fan.RejectionText) Then Result = Fan
            If Cancel Then Exit For
        Next
        Return Result
    End Function

    ''' <summary>
    ''' One candidate from its tFanSelection row, with its own copy of the selection information
    ''' and its test curves from tPoints, one per pitch angle, volume from high to low.
    ''' </summary>
    Private Function MakeFan(ByVal Row As dbRALVOTRO.tFanSelectionRow, ByVal Info As RALVOTROSelectionInformation, ByVal FanType As String, ByVal Connection As SqliteConnection) As RALVOTROFan
        Dim Fan As New RALVOTROFan
        With Fan
            .SelectionInformation = CType(Helpers.Clone(Info), RALVOTROSelectionInformation)
            .SKU = Row.fFanModelId
            .Description = If(Row.IsfFanModelCodeNull, Row.fFanModelId, Row.fFanModelCode)
            .FanGroupId = Row.fFanGroupId
            .FanTestId = Row.fFanTestId
            .FanType = FanTypeFromDatabase(FanType)
            .Poles = If(Row.IsfPolesNull, 0, Row.fPoles)
            .TestSpeed = Row.fTestSpeed
            .TestSize = Row.fImpellerDiameter
            .DesignSpeed = Row.fFanSpeed
            .ImpellerDesign = If(Row.IsfImpellerDesignNull, "", Row.fImpellerDesign)
            .FanStyle = If(Row.IsfFanStyleNull, "", Row.fFanStyle)
            .FanClass = If(Row.IsfFanClassNull, "", Row.fFanClass)
            .Standard = Not Row.IsfStandardNull AndAlso Row.fStandard
            .FanJ = CSng(If(Row.IsfFanJNull, 0, Row.fFanJ))
            .FanDimensionId = If(Row.IsfFanDimensionIdNull, "", Row.fFanDimensionId)
            .Diameter = Row.fFanSize
            .Area = If(Row.IsfOutletAreaNull, 0, Row.fOutletArea)
            .InletDiameter = If(Row.IsfInletDiameterNull, 0, Row.fInletDiameter)
            .InletArea = Math.PI * (.InletDiameter / 1000) ^ 2 / 4
            .Blades = If(Row.IsfBladesNull, 0, Row.fBlades)
            .MaximumSpeed = Row.fFanSpeed
            ' A fixed-speed selection runs the fan at its design speed (a direct drive's motor speed).
            .SelectionSpeed = Row.fFanSpeed
            .OutletWidth = If(Row.IsfFanWidthNull, 0, Val(Row.fFanWidth))
            .SmoothingMethod = .Curves.SmoothingMethod.ToString()
            .SmoothingCoEfficient = .Curves.SmoothingPoints
            If Not Row.IsfSelectionTypeNull AndAlso Row.fSelectionType <> "" Then
                .SelectionType = CType([Enum].Parse(GetType(RALVOTROConstants.SelectionType), Row.fSelectionType), RALVOTROConstants.SelectionType)
            End If
            .SelectionInformation.DriveType = If(.Poles > 0, Constants.DriveType.Direct, Constants.DriveType.Belt)
        End With

        Using Command As New SqliteCommand("SELECT fPitchAngle, fVolume, fStaticPressure, fAbsorbedPower FROM tPoints WHERE fFanTestId = ? ORDER BY fPitchAngle, fVolume DESC", Connection)
            Command.Parameters.Add(New SqliteParameter() With {.Value = Row.fFanTestId})
            Dim Points As New SortedDictionary(Of Integer, List(Of Double()))
            Using Reader As SqliteDataReader = Command.ExecuteReader()
                While Reader.Read()
                    Dim Pitch As Integer = Reader.GetInt32(0)
                    If Not Points.ContainsKey(Pitch) Then Points(Pitch) = New List(Of Double())
                    Points(Pitch).Add(New Double() {Reader.GetDouble(1), Reader.GetDouble(2), Reader.GetDouble(3)})
                End While
            End Using
            For Each Pitch As KeyValuePair(Of Integer, List(Of Double())) In Points
                Dim Curve As New Curve With {.Speed = Row.fTestSpeed, .Diameter = Row.fImpellerDiameter, .CurveId = Pitch.Key, .PitchAngle1 = Pitch.Key, .PressureType = Constants.PressureType.Static}
                Curve.Volume = Pitch.Value.Select(Function(p) p(0)).ToArray()
                Curve.Pressure = Pitch.Value.Select(Function(p) p(1)).ToArray()
                Curve.Power = Pitch.Value.Select(Function(p) p(2)).ToArray()
                Fan.Curves.Add(Curve)
            Next
        End Using
        Return Fan
    End Function

    ''' <summary>
    ''' tFanGroups.fFanType as 009's fan type.
    ''' </summary>
    Private Shared Function FanTypeFromDatabase(ByVal FanType As String) As Constants.FanType
        Select Case FanType.ToUpperInvariant()
            Case "AXIAL" : Return Constants.FanType.Axial
            Case "MIXED" : Return Constants.FanType.Mixed
            Case "ROOF" : Return Constants.FanType.RoofExtract
            Case "PROP" : Return Constants.FanType.Propeller
            Case Else : Return Constants.FanType.Centrifugal
        End Select
    End Function

    ''' <summary>
    ''' The limits of the fan's test, style and class (LimitFilters) must cover its selection
    ''' speed, power (kW) and the air temperature (°C). The fan takes the limits it passed; a fan
    ''' without such limits fails with 2000.
    ''' </summary>
    Public Function ApplyLimitsFilter(ByVal Fan As RALVOTROFan, ByVal Connection As SqliteConnection) As Boolean
        Dim Temperature As Double = Conversion.ChangeTemperatureUnit(Fan.SelectionInformation.Conditions.OperatingTemperature, Fan.SelectionInformation.Conditions.TemperatureUnit, Constants.TemperatureUnit.C)
        Using Command As New SqliteCommand("SELECT fMinSpeed, fMaxSpeed, fMaxPower, fMinTemperature, fMaxTemperature, fFanWeight FROM LimitFilters WHERE fFanTestId = ? AND fFanStyle = ? AND fFanClass = ? AND fMinSpeed <= ? AND fMaxSpeed >= ? AND fMaxPower >= ? AND fMinTemperature <= ? AND fMaxTemperature >= ? ORDER BY fMaxSpeed", Connection)
            For Each Value As Object In New Object() {Fan.FanTestId, Fan.FanStyle, Fan.FanClass, Fan.SelectionSpeed, Fan.SelectionSpeed, Conversion.ChangePowerUnit(Fan.SelectionPower, Fan.SelectionInformation.PowerUnit, Constants.PowerUnit.pukW, False), Temperature, Temperature}
                Command.Parameters.Add(New SqliteParameter() With {.Value = Value})
            Next
            Using Reader As SqliteDataReader = Command.ExecuteReader()
                If Reader.Read() Then
                    Fan.MinimumSpeed = Reader.GetInt32(0)
                    Fan.MaximumSpeed = Reader.GetInt32(1)
                    Fan.MaximumPower = Reader.GetDouble(2)
                    Fan.MinimumTemperature = Reader.GetInt32(3)
                    Fan.MaximumTemperature = Reader.GetInt32(4)
                    Fan.Weight = Reader.GetDouble(5)
                    Return True
                End If
            End Using
        End Using
        Fan.RejectionResult = 2000
        Return False
    End Function

    ''' <summary>
    ''' Puts the motors that can drive the fan in its Motors and makes the smallest the active one;
    ''' returns how many there are. A belt drive takes a catalogue motor (tMotors) of the brand,
    ''' voltage, frequency and poles asked (4 poles when none are given); a direct drive takes the
    ''' motors rated for its test (tPlugRatings). The motor must give the power with the belt loss
    ''' and the service factor, and a direct drive must also run at the selection speed.
    ''' </summary>
    Public Function MotorSelection(ByVal Fan As RALVOTROFan, ByVal Connection As SqliteConnection, ByVal Poles As Integer, ByVal Brand As String) As Integer
        Dim Info As RALVOTROSelectionInformation = CType(Fan.SelectionInformation, RALVOTROSelectionInformation)
        If String.IsNullOrEmpty(Brand) Then Brand = Info.MotorBrand
        Dim Hertz As Integer = If(Info.Hertz = Constants.Hertz.Hertz60, 60, 50)
        Dim PowerkW As Double = Conversion.ChangePowerUnit(Fan.SelectionPower, Info.PowerUnit, Constants.PowerUnit.pukW, False)
        Dim Required As Double = PowerkW * (1 + If(Info.DriveType = Constants.DriveType.Belt, Info.BeltDriveLossFactor, 0)) * (1 + Info.ServiceFactor)
        Fan.Motors.Clear()
        Fan.Motors.ActiveMotor = Nothing

        Dim Command As SqliteCommand
        If Info.DriveType = Constants.DriveType.Direct Then
            Command = New SqliteCommand("SELECT fMotorkW, fPoles, fBrand, fSpeed, fRatedHz, fFLC, fSTC, fMotorEfficiency, fWeight, fModelName, fFrameSize FROM tPlugRatings WHERE COMPILE = 1 AND fFanTestId = ? AND fPoles = ? AND fRatedHz = ? AND (? = '' OR fBrand = ?) AND fMotorkW >= ? AND fMinSpeed <= ? AND fMaxSpeed >= ? AND fMaxPower >= ? ORDER BY fMotorkW", Connection)
            For Each Value As Object In New Object() {Fan.FanTestId, Poles, Hertz, If(Brand, ""), If(Brand, ""), Required, Fan.SelectionSpeed, Fan.SelectionSpeed, PowerkW}
                Command.Parameters.Add(New SqliteParameter() With {.Value = Value})
            Next
        Else
            If Poles <= 0 Then Poles = 4
            Command = New SqliteCommand("SELECT * FROM tMotors WHERE COMPILE = 1 AND (? = '' OR fBrand = ?) AND fPoles = ? AND fHz = ? AND (? = 0 OR fVolts = ?) AND fRating >= ? ORDER BY fRating, fPrice", Connection)
            For Each Value As Object In New Object() {If(Brand, ""), If(Brand, ""), Poles, Hertz, Info.MotorVoltage, Info.MotorVoltage, Required}
                Command.Parameters.Add(New SqliteParameter() With {.Value = Value})
            Next
        End If

        Using Command
            Using Reader As SqliteDataReader = Command.ExecuteReader()
                Dim Smallest As Double = -1
                While Reader.Read()
                    Dim Motor As New RALVOTROMotor
                    If Info.DriveType = Constants.DriveType.Direct Then
                        Motor.RatedPower = Reader.GetDouble(0)
                        Motor.Poles = Reader.GetInt32(1)
                        Motor.Brand = Reader.GetString(2)
                        Motor.RatedSpeed = Reader.GetInt32(3)
                        Motor.RatedHertz = Reader.GetInt32(4)
                        Motor.FullLoadCurrent = Reader.GetDouble(5)
                        Motor.StartingCurrent = Reader.GetDouble(6)
                        Motor.Efficiency100 = Reader.GetDouble(7)
                        Motor.Efficiency75 = Motor.Efficiency100
                        Motor.Efficiency50 = Motor.Efficiency100
                        Motor.Efficiency25 = Motor.Efficiency100
                        Motor.Weight = Reader.GetInt32(8)
                        Motor.Description = Reader.GetString(9)
                        Motor.FrameSize = Reader.GetInt32(10)
                    Else
                        Motor.SKU = Reader("fMotorID").ToString()
                        Motor.Brand = CStr(Reader("fBrand"))
                        Motor.Enclosure = CStr(Reader("fEnclosure"))
                        Motor.Description = CStr(Reader("fDescription"))
                        Motor.Poles = CInt(Reader("fPoles"))
                        Motor.RatedSpeed = CInt(Reader("fSpeed"))
                        Motor.FrameSize = CInt(Reader("fFrame"))
                        Motor.MinimumVoltage = CInt(Reader("fVolts"))
                        Motor.MaximumVoltage = Motor.MinimumVoltage
                        Motor.RatedHertz = CInt(Reader("fHz"))
                        Motor.Phase = CInt(Reader("fPhase"))
                        Motor.RatedPower = Reader.GetDouble(Reader.GetOrdinal("fRating"))
                        Motor.FullLoadCurrent = CDbl(Reader("fFLC"))
                        Motor.StartingCurrent = CDbl(Reader("fSTC"))
                        Motor.STMotor = CDbl(Reader("fSTMotor"))
                        Motor.jMotor = CDbl(Reader("fjMotor"))
                        Motor.Shaft = CInt(Reader("fShaft"))
                        Motor.Weight = CDbl(Reader("fWeight"))
                        Motor.Key = CStr(Reader("fKey"))
                        Motor.Em = CInt(Reader("fEm"))
                        Motor.Cm = CInt(Reader("fCm"))
                        Motor.Bm = CInt(Reader("fBm"))
                        Motor.Hm = CInt(Reader("fHm"))
                        Motor.Lm = CInt(Reader("fLm"))
                        Motor.Price = CDec(Reader("fPrice"))
                        Motor.Efficiency100 = CDbl(Reader("fEfficiency_100"))
                        Motor.Efficiency75 = CDbl(Reader("fEfficiency_75"))
                        Motor.Efficiency50 = CDbl(Reader("fEfficiency_50"))
                        Motor.Efficiency25 = CDbl(Reader("fEfficiency_25"))
                    End If
                    Motor.Hertz = Motor.RatedHertz
                    Motor.RatingUnit = Constants.PowerUnit.kW
                    ' Only the motors of the smallest rating that fits are offered.
                    If Smallest >= 0 AndAlso Motor.RatedPower > Smallest Then Exit While
                    Smallest = Motor.RatedPower
                    Fan.Motors.Add(Motor)
                End While
            End Using
        End Using
        If Fan.Motors.Count > 0 Then Fan.Motors.ActiveMotor = Fan.Motors(0)
        Return Fan.Motors.Count
    End Function

    ''' <summary>
    ''' The fan's sound power from the test sound (tSounds) nearest its duty, taken by the fan laws
    ''' to the selection speed (50 log speed ratio) and size (70 log size ratio): the outlet and
    ''' inlet spectra and the A-weighted pressure level at the information's sound distance.
    ''' </summary>
    Public Sub SoundSelection(ByVal Fan As RALVOTROFan, ByVal Connection As SqliteConnection)
        If Fan.SelectionSpeed <= 0 Then Return
        Using Command As New SqliteCommand("SELECT fVolume, fSize, fSoundSpeed, f63, f125, f250, f500, f1k, f2k, f4k, f8k FROM tSounds WHERE COMPILE = 1 AND fFanTestId = ?", Connection)
            Command.Parameters.Add(New SqliteParameter() With {.Value = Fan.FanTestId})
            Dim Best() As Double = Nothing
            Dim BestDistance As Double = Double.MaxValue
            Using Reader As SqliteDataReader = Command.ExecuteReader()
                While Reader.Read()
                    Dim Values(10) As Double
                    For i As Integer = 0 To 10
                        Values(i) = Convert.ToDouble(Reader.GetValue(i))
                    Next
                    ' The selection volume at the test's speed and size.
                    Dim TestVolume As Double = Fan.SelectionVolume * (Values(2) / Fan.SelectionSpeed) * (Values(1) / Fan.Diameter) ^ 3
                    If Math.Abs(Values(0) - TestVolume) < BestDistance Then
                        BestDistance = Math.Abs(Values(0) - TestVolume)
                        Best = Values
                    End If
                End While
            End Using
            If Best Is Nothing Then Return

            Dim Spectrum As New SoundSpectrum(Constants.SoundUnit.SoundPowerLw)
            Dim Correction As Double = 50 * Math.Log10(Fan.SelectionSpeed / Best(2)) + 70 * Math.Log10(Fan.Diameter / Best(1))
            For i As Integer = 0 To 7
                Spectrum.dB(i) = Best(3 + i) + Correction
            Next
            Spectrum.Speed = Fan.SelectionSpeed
            Spectrum.Diameter = CInt(Fan.Diameter)
            Spectrum.Description = "Outlet"
            Fan.OutletSpectrum = Spectrum
            Fan.InletSpectrum = CType(Helpers.Clone(Spectrum), SoundSpectrum)
            Fan.InletSpectrum.Description = "Inlet"
            Spectrum.Propagation = Fan.SelectionInformation.SoundPropergation
            Fan.SelectiondB = Spectrum.CalculateSpectrum(Constants.SoundUnit.SoundPressureLpA, 0, Fan.SelectionInformation.SoundDistance, Fan.SelectionInformation.SoundDistanceUnit).Overall
        End Using
    End Sub

    ''' <summary>
    ''' The ErP working of a selected fan, as text.
    ''' </summary>
    Public Shared Function ShowErPDebug(ByVal Fan As RALVOTROFan) As String
        If Fan.ErPCompliance Is Nothing Then Return "No ErP calculation for " & Fan.FullDescription
        Return Fan.ErPCompliance.ShowDebug(Fan)
    End Function
End Class
