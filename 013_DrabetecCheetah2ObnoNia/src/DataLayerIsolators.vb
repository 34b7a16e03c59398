Imports Mono.Data.Sqlite

Partial Public Class DataLayer

    ''' <summary>
    ''' Selects the spring isolators under the fan's base frame, mounting points A, B, C, D going
    ''' round the frame from A (PointXPtA, PointYPtA) to the opposite corner C. Unless the user has
    ''' changed them, the weights come from the fan, its motor and the active drive's pulleys and
    ''' the frame from the fan's size. The bare fan's centre of gravity for its handing is read
    ''' from tIsolatorCG (mm from A), the motor sits the drive's centres along the frame, and the
    ''' load of the whole shares between the four points by the lever rule. The disturbing
    ''' frequency (the slower shaft) and the isolation efficiency asked (90 % when none) give the
    ''' static deflection needed, 248.5 / fn² mm; each point takes the lightest isolator
    ''' (tIsolatorModels) of the smallest deflection that carries its load. Fills the fan's
    ''' Isolators and returns how many points have an isolator.
    ''' </summary>
    Public Function IsolatorSelection(ByVal Fan As RALVOTROFan, ByVal Connection As SqliteConnection, ByVal Information As IsolatorInformation) As Integer
        Dim Result As New Isolators With {.IsolatorInformation = Information}
        Fan.Isolators = Result
        Dim Motor As RALVOTROMotor = TryCast(Fan.Motors.ActiveMotor, RALVOTROMotor)
        Dim Drive As Drive = Fan.Drives.ActiveDrive
        Dim Centres As Double = If(Drive IsNot Nothing, Drive.ActualCentres, 0)

        If Not Information.UserDefinedChanges Then
            Information.WeightBareFan = CInt(Fan.Weight)
            Information.WeightMotor = If(Motor IsNot Nothing, CInt(Motor.Weight), 0)
            Information.WeightFanPulley = If(Drive IsNot Nothing, CInt(Drive.FanPulleyWeight), 0)
            Information.WeightMotorPulley = If(Drive IsNot Nothing, CInt(Drive.MotorPulleyWeight), 0)
            Information.WeightFanBase = CSng(0.2 * (Information.WeightBareFan + Information.WeightMotor))
            Information.BaseLength = CInt(2.2 * Fan.Diameter)
            Information.PointXPtA = 0 : Information.PointYPtA = 0
            Information.PointXPtC = Information.BaseLength : Information.PointYPtC = CSng(1.4 * Fan.Diameter)
        End If
        If Information.UseStandardIsolatorPositions Or Not Information.UserDefinedChanges Then
            Information.IsolatorXPtA = Information.PointXPtA : Information.IsolatorYPtA = Information.PointYPtA
            Information.IsolatorXPtC = Information.PointXPtC : Information.IsolatorYPtC = Information.PointYPtC
        End If
        With Result
            .Point_Xa = Information.IsolatorXPtA : .Point_Ya = Information.IsolatorYPtA
            .Point_Xb = Information.IsolatorXPtC : .Point_Yb = Information.IsolatorYPtA
            .Point_Xc = Information.IsolatorXPtC : .Point_Yc = Information.IsolatorYPtC
            .Point_Xd = Information.IsolatorXPtA : .Point_Yd = Information.IsolatorYPtC
            .DistanceCLFanMotor_Daa = CSng(Centres)
        End With

        Dim Opened As Boolean = OpenConnection(Connection)
        Try
            ' The handing's column pair, e.g. fcw90-x and fcw90-y; tIsolatorCG has no column for some handings.
            Dim Handings() As String = {"fcw90", "fcw180", "fcw270", "fcw360", "fccw90", "fccw180", "fccw270", "fccw360"}
            Dim HandingIndex As Integer = CInt(CType(Fan.SelectionInformation, RALVOTROSelectionInformation).Handing)
            Dim CG As New List(Of Object())
            If HandingIndex >= 0 And HandingIndex < Handings.Length AndAlso New dbRALVOTRO.tIsolatorCGDataTable().Columns.Contains(Handings(HandingIndex) & "-x") Then
                CG = Rows(Connection, "SELECT """ & Handings(HandingIndex) & "-x"", """ & Handings(HandingIndex) & "-y"" FROM tIsolatorCG WHERE COMPILE = 1 AND fFanTestId = ? AND fStyle = ?", Fan.FanTestId, Fan.FanStyle)
            End If
            If CG.Count = 0 Then
                Result.List.Add(New Isolator With {.IsolatorText = "No centre of gravity for the fan and its handing"})
                Return 0
            End If

            ' Centre of gravity of fan, motor, pulleys and base together.
            Dim FanX As Double = CDbl(CG(0)(0)), FanY As Double = CDbl(CG(0)(1))
            Dim Parts As New List(Of Double()) From {
                New Double() {Information.WeightBareFan + Information.WeightFanPulley, FanX, FanY},
                New Double() {Information.WeightMotor + Information.WeightMotorPulley, FanX + Centres, FanY},
                New Double() {Information.WeightFanBase, (Information.PointXPtA + Information.PointXPtC) / 2, (Information.PointYPtA + Information.PointYPtC) / 2}}
            Dim Weight As Double = Parts.Sum(Function(p) p(0))
            Result.FanSupportBaseWeight_Wsb = CSng(Weight)
            If Weight <= 0 Then
                Result.List.Add(New Isolator With {.IsolatorText = "No weight to support"})
                Return 0
            End If
            Dim X As Double = Parts.Sum(Function(p) p(0) * p(1)) / Weight
            Dim Y As Double = Parts.Sum(Function(p) p(0) * p(2)) / Weight
            Dim U As Double = (X - Result.Point_Xa) / (Result.Point_Xc - Result.Point_Xa)
            Dim V As Double = (Y - Result.Point_Ya) / (Result.Point_Yc - Result.Point_Ya)
            Dim Loads() As Double = {Weight * (1 - U) * (1 - V), Weight * U * (1 - V), Weight * U * V, Weight * (1 - U) * V}
            Result.OperatingLoad_OpA = CSng(Loads(0)) : Result.OperatingLoad_OpB = CSng(Loads(1))
            Result.OperatingLoad_OpC = CSng(Loads(2)) : Result.OperatingLoad_OpD = CSng(Loads(3))

            ' Transmissibility T = 1 - efficiency; the isolator's natural frequency fn = fd / √(1 + 1/T).
            Dim Speed As Double = If(Motor IsNot Nothing AndAlso Motor.RatedSpeed > 0, Math.Min(Fan.SelectionSpeed, Motor.RatedSpeed), Fan.SelectionSpeed)
            Result.DisturbingFrequency = CSng(Speed / 60)
            Dim Efficiency As Double = If(Information.RequiredEfficiency > 0, Information.RequiredEfficiency, 90)
            Dim Natural As Double = Result.DisturbingFrequency / Math.Sqrt(1 + 1 / (1 - Efficiency / 100))
            Result.MinimumDeflection = CSng(248.5 / Natural ^ 2)
            Result.CalculatedSpringConstantA = CSng(Loads(0) * 9.81 / Result.MinimumDeflection)
            Result.CalculatedSpringConstantB = CSng(Loads(1) * 9.81 / Result.MinimumDeflection)
            Result.CalculatedSpringConstantC = CSng(Loads(2) * 9.81 / Result.MinimumDeflection)
            Result.CalculatedSpringConstantD = CSng(Loads(3) * 9.81 / Result.MinimumDeflection)

            Dim Models(3) As String, Deflections(3) As String
            Dim Count As Integer = 0
            For k As Integer = 0 To 3
                Dim Found As List(Of Object()) = Rows(Connection, "SELECT fModel, fSpring FROM tIsolatorModels WHERE COMPILE = 1 AND fDeflection >= ? AND fRatedLoad >= ? AND (? = 0 OR fFreeHeight <= ?) ORDER BY fDeflection, fRatedLoad LIMIT 1", Result.MinimumDeflection, Loads(k), Information.RequiredFreeHeight, Information.RequiredFreeHeight)
                If Found.Count > 0 Then
                    Models(k) = CStr(Found(0)(0))
                    Deflections(k) = (Loads(k) * 9.81 / CDbl(Found(0)(1))).ToString("f1")
                    Count += 1
                Else
                    Models(k) = "-" : Deflections(k) = "-"
                End If
            Next
            With Result
                .Add(New Isolator With {.IsolatorText = "X", .PtA = Result.Point_Xa.ToString("f0"), .PtB = Result.Point_Xb.ToString("f0"), .PtC = Result.Point_Xc.ToString("f0"), .PtD = Result.Point_Xd.ToString("f0"), .IsolatorUnits = "mm"})
                .Add(New Isolator With {.IsolatorText = "Y", .PtA = Result.Point_Ya.ToString("f0"), .PtB = Result.Point_Yb.ToString("f0"), .PtC = Result.Point_Yc.ToString("f0"), .PtD = Result.Point_Yd.ToString("f0"), .IsolatorUnits = "mm"})
                .Add(New Isolator With {.IsolatorText = "Load", .PtA = Loads(0).ToString("f1"), .PtB = Loads(1).ToString("f1"), .PtC = Loads(2).ToString("f1"), .PtD = Loads(3).ToString("f1"), .IsolatorUnits = "kg"})
                .Add(New IsolatorSP With {.IsolatorText = "Isolator", .PtA = Models(0), .PtB = Models(1), .PtC = Models(2), .PtD = Models(3), .IsolatorUnits = ""})
                .Add(New Isolator With {.IsolatorText = "Deflection", .PtA = Deflections(0), .PtB = Deflections(1), .PtC = Deflections(2), .PtD = Deflections(3), .IsolatorUnits = "mm"})
            End With
            Return Count
        Finally
            If Opened Then Connection.Close()
        End Try
    End Function
End Class
