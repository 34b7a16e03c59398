Imports Mono.Data.Sqlite

Partial Public Class DataLayer

    Private Shared ReadOnly Bands() As String = {"f63", "f125", "f250", "f500", "f1000", "f2000", "f4000", "f8000"}

    ''' <summary>
    ''' Works out, per octave band, the sound in the room and the treatment the duct run still
    ''' needs to meet the required levels. The fan's sound power loses the duct sections'
    ''' corrections and the end reflection of the outlet (tSoundDesignAreaCorrections by outlet
    ''' area); the part reaching the room gives the reverberant level, Lw + 10 log(T / V) + 14, and
    ''' the part reaching the outlet the direct level at the listener, Lw + 10 log Q - 10 log(4πr²),
    ''' with the outlet's directivity (tSoundDesignOverallCorrections by outlet type). The treatment
    ''' is what the sum of the two exceeds the required level by. An input the calculation cannot
    ''' use leaves ErrorText set and the results as they were.
    ''' </summary>
    Public Sub SoundDesignCalculateTreatment(ByVal Fan As RALVOTROFan, ByVal Connection As SqliteConnection)
        Dim Design As SoundDesign = Fan.SoundDesign
        Dim Result As New SoundDesign.SoundDesignCalculations
        Dim RoomVolume As Double = Design.RoomSizeWidthM * Design.RoomSizeLengthM * Design.RoomSizeHeightM
        Dim OutletArea As Double = Design.OutletWidthMM / 1000 * Design.OutletHeightMM / 1000

        If OutletArea <= 0 Then
            Result.ErrorText = "The outlet size must be greater than zero"
        ElseIf RoomVolume <= 0 Then
            Result.ErrorText = "The room size must be greater than zero"
        ElseIf Design.ReverberationTimeS <= 0 Then
            Result.ErrorText = "The reverberation time must be greater than zero"
        ElseIf Design.SoundReachingRoomPC <= 0 Or Design.SoundReachingRoomPC > 100 Or Design.SoundReachingOutletPC <= 0 Or Design.SoundReachingOutletPC > 100 Then
            Result.ErrorText = "The percentages of sound reaching the room and the outlet must be above 0 and at most 100"
        ElseIf Design.DistanceToListenerM <= 0 Then
            Result.ErrorText = "The distance to the listener must be greater than zero"
        End If
        If Result.ErrorText <> "" Then
            Design.Calculations.ErrorText = Result.ErrorText
            Return
        End If

        Dim Opened As Boolean = OpenConnection(Connection)
        Try
            Dim EndReflection() As Double = BandValues(Connection, "SELECT * FROM tSoundDesignAreaCorrections WHERE fCorrectionType = 'EndReflection' ORDER BY ABS(fArea - ?) LIMIT 1", OutletArea)
            Dim Directivity() As Double = BandValues(Connection, "SELECT * FROM tSoundDesignOverallCorrections WHERE fOutletTypeId = ?", CInt(Design.OutletType))
            If EndReflection Is Nothing Or Directivity Is Nothing Then
                Design.Calculations.ErrorText = "No corrections found for the outlet"
                Return
            End If

            For i As Integer = 0 To 7
                Dim Ducts As Double = 0
                For Each Section As DuctWorkSection In Design.DuctWorkSections
                    Ducts += Section.CorrectionsdB(i)
                Next
                Result.OutletCorrections(i) = -EndReflection(i)
                Result.SWLLeavingSystem(i) = Design.FanSWLdB(i) - Ducts + Result.OutletCorrections(i)
                Result.SoundReachingRoom(i) = 10 * Math.Log10(Design.SoundReachingRoomPC / 100)
                Result.RoomVolume(i) = -10 * Math.Log10(RoomVolume)
                Result.Reverberation(i) = 10 * Math.Log10(Design.ReverberationTimeS) + 14
                Result.SPLReverberant(i) = Result.SWLLeavingSystem(i) + Result.SoundReachingRoom(i) + Result.RoomVolume(i) + Result.Reverberation(i)
                Result.SoundReachingOutlet(i) = 10 * Math.Log10(Design.SoundReachingOutletPC / 100)
                Result.SoundDistance(i) = -10 * Math.Log10(4 * Math.PI * Design.DistanceToListenerM ^ 2)
                Result.OutletType(i) = Directivity(i)
                Result.DirectSPL(i) = Result.SWLLeavingSystem(i) + Result.SoundReachingOutlet(i) + Result.SoundDistance(i) + Result.OutletType(i)
                Result.ResultantSPL(i) = 10 * Math.Log10(10 ^ (Result.DirectSPL(i) / 10) + 10 ^ (Result.SPLReverberant(i) / 10))
                Result.TreatmentRequired(i) = Math.Max(0, Result.ResultantSPL(i) - Design.RequireddB(i))
            Next
            Design.Calculations = Result
        Finally
            If Opened Then Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lists the attenuators that give at least the treatment in every band within the duct size
    ''' at the attenuator and lose no more than the fan's maximum pressure at its volume, shortest
    ''' and then lowest loss first. Rectangular ones are splitter modules side by side across the
    ''' duct width (tSoundDesignAttenuatorModules, with StaticInsertionLoss and PressureLosses by
    ''' length); circular ones fit the duct diameter (tSoundDesignCylindricalAttenuators). The
    ''' active attenuator is cleared.
    ''' </summary>
    Public Sub SoundDesignAttenuatorSelection(ByVal Fan As RALVOTROFan, ByVal Connection As SqliteConnection)
        Dim Design As SoundDesign = Fan.SoundDesign
        Dim Found As New List(Of Attenuator)
        Design.Attenuators.Attenuators.Clear()
        Design.Attenuators.ActiveAttenuator = Nothing

        Dim Opened As Boolean = OpenConnection(Connection)
        Try
            If Design.TypeOfAttenuator = Constants.AttenuatorType.Rectangular Then
                Dim Width As Double = Design.DuctWidthOrDiameterAtAttenuatorMM
                Dim Height As Double = Design.DuctHeightAtAttenuatorMM
                Dim Modules As New Dictionary(Of Integer, Object())
                Using Command As New SqliteCommand("SELECT fModule, fDescription, fWidth, fVolume1, fVolume2, fVolume3, fVolume4, fVolume5, fAirwayWidth FROM tSoundDesignAttenuatorModules ORDER BY fModule", Connection)
                    Using Reader As SqliteDataReader = Command.ExecuteReader()
                        While Reader.Read()
                            Dim Values(8) As Object
                            Reader.GetValues(Values)
                            Modules(CInt(Values(0))) = Values
                        End While
                    End Using
                End Using
                Using Command As New SqliteCommand("SELECT i.fModule, i.fLength, i.f63, i.f125, i.f250, i.f500, i.f1000, i.f2000, i.f4000, i.f8000, p.fLoss1, p.fLoss2, p.fLoss3, p.fLoss4, p.fLoss5 FROM tSoundDesignStaticInsertionLoss i INNER JOIN tSoundDesignPressureLosses p ON p.fModule = i.fModule AND p.fLength = i.fLength ORDER BY i.fLength, i.fModule", Connection)
                    Using Reader As SqliteDataReader = Command.ExecuteReader()
                        While Reader.Read()
                            Dim ModuleRow() As Object = Modules(Reader.GetInt32(0))
                            Dim Count As Integer = CInt(Math.Floor(Width / CDbl(ModuleRow(2))))
                            If Count < 1 Or Height <= 0 Then Continue While
                            Dim Loss(7) As Double
                            For i As Integer = 0 To 7
                                Loss(i) = Reader.GetDouble(2 + i)
                            Next
                            If Not MeetsTreatment(Loss, Design.Calculations.TreatmentRequired) Then Continue While
                            ' Module volumes are per metre of height; the loss is interpolated over them.
                            Dim Volumes(4) As Double, Losses(4) As Double
                            For k As Integer = 0 To 4
                                Volumes(k) = CDbl(ModuleRow(3 + k)) * Count * Height / 1000
                                Losses(k) = Reader.GetDouble(10 + k)
                            Next
                            If Design.FanVolumeFlowM3S > Volumes(4) Then Continue While
                            Dim PressureLoss As Double = Interpolate(Volumes, Losses, Design.FanVolumeFlowM3S)
                            If PressureLoss > Design.MaxPressurePa Then Continue While
                            Dim Item As New Attenuator With {.AttenuatorType = Constants.AttenuatorType.Rectangular, .ModuleStr = CStr(ModuleRow(1)), .TypeStr = "Rectangular",
                                .Length = Reader.GetInt32(1), .Width = Count * CDbl(ModuleRow(2)), .Height = Height,
                                .Velocity = Design.FanVolumeFlowM3S / (Count * CDbl(ModuleRow(2)) / 1000 * Height / 1000), .PressureLoss = PressureLoss}
                            SetAttenuation(Item, Loss)
                            Item.Description = String.Format("{0} x {1} x {2} mm", Item.Width, Item.Height, Item.Length)
                            Found.Add(Item)
                        End While
                    End Using
                End Using
            Else
                Dim Diameter As Double = Design.DuctWidthOrDiameterAtAttenuatorMM
                Using Command As New SqliteCommand("SELECT fDescription, fLengthXDiameter, fPitchAngle, f63, f125, f250, f500, f1000, f2000, f4000, f8000 FROM tSoundDesignCylindricalAttenuators WHERE ? BETWEEN fMinimumDiameter AND fMaximumDiameter ORDER BY fLengthXDiameter", Connection)
                    Command.Parameters.Add(New SqliteParameter() With {.Value = Diameter})
                    Using Reader As SqliteDataReader = Command.ExecuteReader()
                        While Reader.Read()
                            Dim Loss(7) As Double
                            For i As Integer = 0 To 7
                                Loss(i) = Reader.GetDouble(3 + i)
                            Next
                            If Not MeetsTreatment(Loss, Design.Calculations.TreatmentRequired) Then Continue While
                            Dim Velocity As Double = Design.FanVolumeFlowM3S / (Math.PI / 4 * (Diameter / 1000) ^ 2)
                            ' Half a velocity pressure for each diameter of length.
                            Dim PressureLoss As Double = 0.5 * 1.2 * Velocity ^ 2 * 0.5 * Reader.GetInt32(1)
                            If PressureLoss > Design.MaxPressurePa Then Continue While
                            Dim Item As New Attenuator With {.AttenuatorType = Constants.AttenuatorType.Circular, .ModuleStr = Reader.GetString(0), .TypeStr = Reader.GetString(2),
                                .Length = Reader.GetInt32(1) * Diameter, .Diameter = Diameter, .Velocity = Velocity, .PressureLoss = PressureLoss}
                            SetAttenuation(Item, Loss)
                            Item.Description = String.Format("Ø{0} x {1} mm", Item.Diameter, Item.Length)
                            Found.Add(Item)
                        End While
                    End Using
                End Using
            End If
        Finally
            If Opened Then Connection.Close()
        End Try
        Design.Attenuators.Attenuators.AddRange(Found.OrderBy(Function(a) a.Length).ThenBy(Function(a) a.PressureLoss))
    End Sub

    Private Shared Function MeetsTreatment(ByVal Loss() As Double, ByVal Treatment() As Double) As Boolean
        For i As Integer = 0 To 7
            If Loss(i) < Treatment(i) Then Return False
        Next
        Return True
    End Function

    Private Shared Sub SetAttenuation(ByVal Item As Attenuator, ByVal Loss() As Double)
        Item.Attenuation63Hz = Loss(0) : Item.Attenuation125Hz = Loss(1) : Item.Attenuation250Hz = Loss(2) : Item.Attenuation500Hz = Loss(3)
        Item.Attenuation1000Hz = Loss(4) : Item.Attenuation2000Hz = Loss(5) : Item.Attenuation4000Hz = Loss(6) : Item.Attenuation8000Hz = Loss(7)
    End Sub

    ''' <summary>
    ''' Straight-line interpolation of y over ascending x: in proportion below the first point, held
    ''' at the last.
    ''' </summary>
    Private Shared Function Interpolate(ByVal X() As Double, ByVal Y() As Double, ByVal At As Double) As Double
        If At <= X(0) Then Return Y(0) * At / X(0)
        For k As Integer = 1 To X.Length - 1
            If At <= X(k) Then Return Y(k - 1) + (Y(k) - Y(k - 1)) * (At - X(k - 1)) / (X(k) - X(k - 1))
        Next
        Return Y(Y.Length - 1)
    End Function

    ''' <summary>
    ''' The eight band columns (f63 to f8000) of the first row the query gives, or Nothing.
    ''' </summary>
    Private Shared Function BandValues(ByVal Connection As SqliteConnection, ByVal Sql As String, ByVal Value As Object) As Double()
        Using Command As New SqliteCommand(Sql, Connection)
            Command.Parameters.Add(New SqliteParameter() With {.Value = Value})
            Using Reader As SqliteDataReader = Command.ExecuteReader()
                If Not Reader.Read() Then Return Nothing
                Dim Values(7) As Double
                For i As Integer = 0 To 7
                    Values(i) = Convert.ToDouble(Reader(Bands(i)))
                Next
                Return Values
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Opens a connection the caller handed over closed; True when it did, so the caller closes it.
    ''' </summary>
    Private Shared Function OpenConnection(ByVal Connection As SqliteConnection) As Boolean
        If Connection.State = ConnectionState.Open Then Return False
        Connection.Open()
        Return True
    End Function
End Class
