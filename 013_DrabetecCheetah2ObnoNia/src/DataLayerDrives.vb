Imports Mono.Data.Sqlite

Partial Public Class DataLayer

    ''' <summary>
    ''' Wedge belt profiles with their belt mass (kg/m).
    ''' </summary>
    Private Shared ReadOnly BeltMass As New Dictionary(Of String, Double) From {{"SPZ", 0.07}, {"SPA", 0.12}, {"SPB", 0.2}, {"SPC", 0.37}}
    Private Shared ReadOnly RatioBands() As Double = {1.01, 1.05, 1.11, 1.18, 1.26, 1.38, 1.57, 1.94, 3.38}
    Private Const MaximumDeviationPC As Double = 3
    Private Const MaximumBeltSpeed As Double = 40
    ''' <summary>Run-up time (s) of a direct-on-line start when none is asked.</summary>
    Private Const StandardStartTime As Double = 10

    ''' <summary>
    ''' Lists the belt drives for a belt-driven fan and its active motor in the fan's Drives, fewest
    ''' belts and then closest speed first, and makes the first the active one. For each allowed
    ''' profile (all when none is chosen) and each motor pulley whose bush takes the motor shaft,
    ''' the fan pulley nearest the speed ratio is taken (within 3 % of the fan speed), the nearest
    ''' standard belt to the centres asked (or the sum of the pulleys) and enough belts for the
    ''' motor's rating: rating per belt (tBeltRatings) plus the additional power for the ratio
    ''' (tDriveAdditionalBeltPowers), times the arc-of-contact and length factors. The belt pull on
    ''' the fan shaft sets the bearing life from the bearing's load rating (tBearingLoads); drives
    ''' short of the lives asked are left out. Returns how many drives there are.
    ''' </summary>
    Public Function DriveSelection(ByVal Fan As RALVOTROFan, ByVal Connection As SqliteConnection, ByVal Information As DriveInformation) As Integer
        Fan.Drives.Clear()
        Fan.Drives.ActiveDrive = Nothing
        Dim Motor As RALVOTROMotor = TryCast(Fan.Motors.ActiveMotor, RALVOTROMotor)
        If Fan.SelectionInformation.DriveType <> Constants.DriveType.Belt Or Motor Is Nothing Or Fan.SelectionSpeed <= 0 Then
            Fan.Drives.RejectionString = "A belt drive needs a belt driven fan with a motor"
            Return 0
        End If

        Dim Opened As Boolean = OpenConnection(Connection)
        Try
            Dim Profiles As New List(Of String)
            If Information.SPZ Then Profiles.Add("SPZ")
            If Information.SPA Then Profiles.Add("SPA")
            If Information.SPB Then Profiles.Add("SPB")
            If Information.SPC Then Profiles.Add("SPC")
            If Profiles.Count = 0 Then Profiles.AddRange(BeltMass.Keys)

            Dim FanShaft As Integer = 0, BearingRating As Double = 0
            Using Command As New SqliteCommand("SELECT fShaft, fLoad FROM tBearingLoads WHERE COMPILE = 1 AND fFanTestID = ? AND fStyle = ? AND fBearing = ?", Connection)
                For Each Value As Object In New Object() {Fan.FanTestId, Fan.FanStyle, SelectionTools.BearingLoadToShortString(Information.BearingLoad)}
                    Command.Parameters.Add(New SqliteParameter() With {.Value = Value})
                Next
                Using Reader As SqliteDataReader = Command.ExecuteReader()
                    If Reader.Read() Then
                        FanShaft = Reader.GetInt32(0)
                        BearingRating = Reader.GetDouble(1)
                    End If
                End Using
            End Using
            Fan.FanShaft = FanShaft

            Dim MotorSpeed As Double = Motor.RatedSpeed
            Dim FanSpeed As Double = Fan.SelectionSpeed
            Dim DesignPower As Double = Motor.RatedPower
            Dim Found As New List(Of Drive)

            For Each Profile As String In Profiles
                Dim Pulleys As List(Of Object()) = Rows(Connection, "SELECT fPCD, fGrooves, fBush, fWeight, fjPulley FROM tPulleys p WHERE COMPILE = 1 AND fProfile = ? AND EXISTS (SELECT 1 FROM tBushes b WHERE b.fBushCode = p.fBush AND b.fCanUse = 1 AND b.fBushBore = ?) ORDER BY fPCD, fGrooves", Profile, Motor.Shaft)
                Dim FanPulleys As List(Of Object()) = Rows(Connection, "SELECT fPCD, fGrooves, fBush, fWeight, fjPulley FROM tPulleys p WHERE COMPILE = 1 AND fProfile = ? AND EXISTS (SELECT 1 FROM tBushes b WHERE b.fBushCode = p.fBush AND b.fCanUse = 1 AND b.fBushBore = ?) ORDER BY fPCD, fGrooves", Profile, FanShaft)
                Dim Belts As List(Of Object()) = Rows(Connection, "SELECT fBeltLength, fBeltFactor FROM tBeltLengths WHERE COMPILE = 1 AND fBeltProfile = ? ORDER BY fBeltLength", Profile)
                If Belts.Count = 0 Then Continue For

                For Each MotorPCD As Double In Pulleys.Select(Function(p) CDbl(p(0))).Distinct()
                    Dim BeltSpeed As Double = Math.PI * MotorPCD * MotorSpeed / 60000
                    If BeltSpeed > MaximumBeltSpeed Then Continue For
                    Dim Ideal As Double = MotorPCD * MotorSpeed / FanSpeed
                    Dim FanPCDs As List(Of Double) = FanPulleys.Select(Function(p) CDbl(p(0))).Distinct().ToList()
                    If FanPCDs.Count = 0 Then Continue For
                    Dim FanPCD As Double = FanPCDs.OrderBy(Function(d) Math.Abs(d - Ideal)).First()
                    Dim ActualFanSpeed As Double = MotorSpeed * MotorPCD / FanPCD
                    Dim Deviation As Double = (ActualFanSpeed - FanSpeed) / FanSpeed * 100
                    If Math.Abs(Deviation) > MaximumDeviationPC Then Continue For

                    ' Belt length L = 2C + π(D + d)/2 + (D - d)²/4C; the nearest standard belt sets the centres.
                    Dim TheoCentres As Double = If(Information.Distance > 0, Information.Distance, FanPCD + MotorPCD)
                    Dim TheoLength As Double = 2 * TheoCentres + Math.PI * (FanPCD + MotorPCD) / 2 + (FanPCD - MotorPCD) ^ 2 / (4 * TheoCentres)
                    Dim Belt() As Object = Belts.OrderBy(Function(l) Math.Abs(CDbl(l(0)) - TheoLength)).First()
                    Dim BeltLength As Double = CDbl(Belt(0))
                    Dim B As Double = 4 * BeltLength - 2 * Math.PI * (FanPCD + MotorPCD)
                    If B * B - 32 * (FanPCD - MotorPCD) ^ 2 < 0 Then Continue For
                    Dim Centres As Double = (B + Math.Sqrt(B * B - 32 * (FanPCD - MotorPCD) ^ 2)) / 16
                    Dim Arc As Double = 180 - 57 * (FanPCD - MotorPCD) / Centres
                    Dim ArcFactor As Double = 1.25 * (1 - 5 ^ (-Arc / 180))
                    Dim LengthFactor As Double = CDbl(Belt(1))

                    Dim Rating As Double = BeltRating(Connection, Profile, Math.Min(MotorPCD, FanPCD), Math.Max(MotorSpeed, ActualFanSpeed))
                    Dim Additional As Double = AdditionalBeltPower(Connection, Profile, Math.Max(MotorSpeed, ActualFanSpeed), Math.Max(FanPCD, MotorPCD) / Math.Min(FanPCD, MotorPCD))
                    Dim PowerPerBelt As Double = (Rating + Additional) * ArcFactor * LengthFactor
                    If PowerPerBelt <= 0 Then Continue For
                    Dim Number As Integer = CInt(Math.Ceiling(DesignPower / PowerPerBelt))
                    Dim MotorPulley() As Object = Pulleys.FirstOrDefault(Function(p) CDbl(p(0)) = MotorPCD And CInt(p(1)) = Number)
                    Dim FanPulley() As Object = FanPulleys.FirstOrDefault(Function(p) CDbl(p(0)) = FanPCD And CInt(p(1)) = Number)
                    If MotorPulley Is Nothing Or FanPulley Is Nothing Then Continue For

                    ' Static tension per belt 500(2.5 - c)P / (c n v) + m v² (N); the shaft takes both strands.
                    Dim StaticTension As Double = 500 * (2.5 - ArcFactor) * DesignPower / (ArcFactor * Number * BeltSpeed) + BeltMass(Profile) * BeltSpeed ^ 2
                    Dim Force As Double = 2 * Number * StaticTension * Math.Sin(Arc / 2 * Math.PI / 180)
                    Dim L10 As Double = If(BearingRating > 0, (BearingRating / Force) ^ 3 * 1000000.0 / (60 * ActualFanSpeed), 0)
                    If Information.L10_Life > 0 And L10 < Information.L10_Life Then Continue For
                    If Information.L50_Life > 0 And 5 * L10 < Information.L50_Life Then Continue For

                    Dim Drive As New Drive With {.PulleyType = Profile, .MotorPulleySize = CSng(MotorPCD), .FanPulleySize = CSng(FanPCD),
                        .BeltLength = CSng(BeltLength), .NumberBelts = Number, .TheoNumberBelts = CSng(DesignPower / PowerPerBelt),
                        .ActualCentres = CSng(Centres), .TheoCentres = CSng(TheoCentres), .TheoBeltLength = CSng(TheoLength),
                        .RequiredSpeedRatio = CSng(MotorSpeed / FanSpeed), .ActualSpeedRatio = CSng(FanPCD / MotorPCD), .Deviation = CSng(Deviation),
                        .FanSpeed = CSng(FanSpeed), .ActualFanSpeed = CSng(ActualFanSpeed), .BeltSpeed = CSng(BeltSpeed), .ArcOfContact = CSng(Arc),
                        .LengthFactor = CSng(LengthFactor), .BeltPower = CSng(Rating), .AdditionalPower = CSng(Additional), .RatedPower = CSng(PowerPerBelt),
                        .StaticTension = CSng(StaticTension), .Force = CSng(Force), .OperatingHoursL10 = L10, .OperatingHoursL50 = 5 * L10,
                        .MotorBush = CSng(MotorPulley(2)), .FanBush = CSng(FanPulley(2)), .MotorPulleyWeight = CSng(MotorPulley(3)), .FanPulleyWeight = CSng(FanPulley(3)),
                        .JMotorPulley = CSng(MotorPulley(4)), .JFanPulley = CSng(FanPulley(4)), .Motor = Motor, .MotorPoles = Motor.Poles,
                        .JMotor = CSng(Motor.jMotor), .STMotor = CSng(Motor.STMotor)}
                    Drive.JTotal = CSng(Drive.JMotor + Drive.JMotorPulley + (Fan.FanJ + Drive.JFanPulley) / Drive.ActualSpeedRatio ^ 2)
                    ' Deflection 16 mm per metre of span, the span √(C² - ((D - d)/2)²); starting torque (Nm at the motor
                    ' shaft) brings the whole inertia to the motor's speed in the start time asked, else the standard time.
                    Drive.BeltDeflection = CSng(16 * Math.Sqrt(Centres ^ 2 - ((FanPCD - MotorPCD) / 2) ^ 2) / 1000)
                    Drive.AngularVelocity = CSng(2 * Math.PI * MotorSpeed / 60)
                    Drive.AngularAcceleration = CSng(Drive.AngularVelocity / If(Information.StartTime > 0, Information.StartTime, StandardStartTime))
                    Drive.StartingTorque = Drive.JTotal * Drive.AngularAcceleration
                    Found.Add(Drive)
                Next
            Next

            For Each Drive As Drive In Found.OrderBy(Function(d) d.NumberBelts).ThenBy(Function(d) Math.Abs(d.Deviation)).ThenBy(Function(d) d.MotorPulleySize)
                Fan.Drives.Add(Drive)
            Next
        Finally
            If Opened Then Connection.Close()
        End Try

        Fan.DriveLoss = SelectionTools.CalculateDriveLoss(Fan, Motor.Poles)
        If Fan.Drives.Count > 0 Then
            Fan.Drives.ActiveDrive = Fan.Drives.Item(0)
            Fan.Drives.RejectionString = ""
        Else
            Fan.Drives.RejectionString = "No belt drive found for the fan and motor"
        End If
        Return Fan.Drives.Count
    End Function

    ''' <summary>
    ''' The power one belt carries (kW) on the small pulley at the faster speed, from the nearest
    ''' listed pulley at or below it, in straight lines between the listed speeds.
    ''' </summary>
    Private Shared Function BeltRating(ByVal Connection As SqliteConnection, ByVal Profile As String, ByVal SmallPCD As Double, ByVal Speed As Double) As Double
        Dim Points As List(Of Object()) = Rows(Connection, "SELECT fSpeed, fBeltRating FROM tBeltRatings WHERE COMPILE = 1 AND fBeltProfile = ? AND fCode = (SELECT MAX(fCode) FROM tBeltRatings WHERE fBeltProfile = ? AND fCode <= ?) ORDER BY fSpeed", Profile, Profile, SmallPCD)
        If Points.Count = 0 Then Return 0
        Return Interpolate(Points.Select(Function(p) CDbl(p(0))).ToArray(), Points.Select(Function(p) CDbl(p(1))).ToArray(), Speed)
    End Function

    ''' <summary>
    ''' The additional power per belt (kW) for the speed ratio: the column of the ratio's band at
    ''' the nearest listed speed at or below the faster speed (the table holds watts).
    ''' </summary>
    Private Shared Function AdditionalBeltPower(ByVal Connection As SqliteConnection, ByVal Profile As String, ByVal Speed As Double, ByVal Ratio As Double) As Double
        Dim Band As Integer = -1
        For k As Integer = 0 To RatioBands.Length - 1
            If Ratio >= RatioBands(k) Then Band = k
        Next
        If Band < 0 Then Return 0
        Dim Column As String = "r" & RatioBands(Band).ToString("0.00", Globalization.CultureInfo.InvariantCulture).Replace(".", "-")
        Dim Found As List(Of Object()) = Rows(Connection, "SELECT """ & Column & """ FROM tDriveAdditionalBeltPowers WHERE COMPILE = 1 AND fStyle = ? AND fSpeed <= ? ORDER BY fSpeed DESC LIMIT 1", Profile, Speed)
        If Found.Count = 0 OrElse IsDBNull(Found(0)(0)) Then Return 0
        Return CDbl(Found(0)(0)) / 1000
    End Function

    Private Shared Function Rows(ByVal Connection As SqliteConnection, ByVal Sql As String, ByVal ParamArray Values() As Object) As List(Of Object())
        Dim Result As New List(Of Object())
        Using Command As New SqliteCommand(Sql, Connection)
            For Each Value As Object In Values
                Command.Parameters.Add(New SqliteParameter() With {.Value = Value})
            Next
            Using Reader As SqliteDataReader = Command.ExecuteReader()
                While Reader.Read()
                    Dim Row(Reader.FieldCount - 1) As Object
                    Reader.GetValues(Row)
                    Result.Add(Row)
                End While
            End Using
        End Using
        Return Result
    End Function
End Class
