''' <summary>
''' Calculates fan drive-train efficiencies and a current from a fan selection: a belt drive loss or
''' efficiency from the selection power in kW, a motor efficiency polynomial, the actual motor
''' efficiency at part load, and a current from a kW rating. The actual efficiency looks up a
''' nominal value in a table chosen by grade and frequency. It then scales that value with curve
''' coefficients from a second table and, for VFD operation, with drive coefficients from a third.
''' Each table is rebuilt as a new DataTable on every call and queried with DataTable.Select filter
''' strings, so no state is kept between calls. CalculateMotorLoss takes a belt efficiency fraction
''' as input, such as an AMCA 208 result of CalculateDriveLoss.
''' </summary>
Public Class SelectionTools

#Region "Drive Loss"
  ''' <summary>
  ''' Returns a value that depends on the drive loss type. DrabetecEquation returns the power
  ''' multiplied by a percentage over 100. Both AMCA 208 types return an efficiency fraction. Any
  ''' other type returns 0.
  ''' </summary>
  Public Function CalculateDriveLoss(ByVal Fan As Fan, ByVal DriveLossType As Constants.DriveLossType) As Double
    Dim _driveLoss As Double
    Select Case DriveLossType
      Case Constants.DriveLossType.DrabetecEquation
        ' Each branch first converts the selection power from the selection's own unit into kW,
        ' because every formula and limit below is written in kW.
        Dim powerKw As Single = Conversion.ChangePowerUnit(Fan.SelectionPower, Fan.SelectionInformation.PowerUnit, Constants.PowerUnit.pukW, False)
        ' At 10 kW, 10^-0.62 ≈ 0.240, so the bracket is 3.9 + 1.065 ≈ 4.965 percent and the result
        ' is about 0.497, in the same kW as the input. Because the exponent is negative, zero
        ' power gives 0 times infinity, which is NaN rather than 0.
        _driveLoss = (powerKw * (3.9 + 4.44 * powerKw ^ -0.62)) / 100.0
      Case Constants.DriveLossType.AMCA208VBelt
        Dim powerKw As Single = Conversion.ChangePowerUnit(Fan.SelectionPower, Fan.SelectionInformation.PowerUnit, Constants.PowerUnit.pukW, False)
        ' The fraction rises toward 0.96 as power grows. At 10 kW, 10 / 11.6412 ≈ 0.859, and
        ' raised to 0.05 that is ≈ 0.9924, giving about 0.953. Zero power gives 0.
        _driveLoss = 0.96 * (powerKw / (powerKw + 1.6412000000000002)) ^ 0.05
      Case Constants.DriveLossType.AMCA208SynchronousBelt
        Dim powerKw As Single = Conversion.ChangePowerUnit(Fan.SelectionPower, Fan.SelectionInformation.PowerUnit, Constants.PowerUnit.pukW, False)
        Dim L1 As Single = 1
        ' L2 is 6.7 hp expressed in kW, about 5.0 kW. The ramp meets both fixed values. 1 kW is
        ' about 1.341 hp, giving 0.00746 × 1.341 + 0.93 ≈ 0.940, and at L2 it gives 0.00746 × 6.7
        ' + 0.93 ≈ 0.980, so the curve has no step at either limit.
        Dim L2 As Single = Conversion.ChangePowerUnit(6.7, Constants.PowerUnit.puHP, Constants.PowerUnit.pukW, False)
        ' Up to 1 kW the value is fixed at 0.94, above L2 it is fixed at 0.98, and between them it
        ' follows a straight ramp in horsepower. At 3 kW (about 4.02 hp) the ramp gives 0.0300 +
        ' 0.93 ≈ 0.960. A NaN power matches no branch and leaves 0.
        If powerKw <= L1 Then
          _driveLoss = 0.94
        ElseIf powerKw > L1 And powerKw <= L2 Then
          ' The ramp slope is per horsepower, so the kW value is converted back to hp before it is
          ' applied.
          _driveLoss = 0.00746 * Conversion.ChangePowerUnit(powerKw, Constants.PowerUnit.pukW, Constants.PowerUnit.puHP, False) + 0.93
        ElseIf powerKw > L2 Then
          _driveLoss = 0.98
        End If
    End Select
    Return _driveLoss
  End Function
#End Region

#Region "Motor Loss"
  ''' <summary>
  ''' For IEEE112_MethodB this returns an efficiency fraction, not a loss in kW. Every other type
  ''' leaves the Double default of 0. The polynomial is in the log of shaft power over belt
  ''' efficiency, so BeltTransmissionEfficiency must be a fraction such as 0.95, not a percent such
  ''' as 95. A percent would shift x by two decades and give a different result.
  ''' </summary>
  Public Shared Function CalculateMotorLoss(ByVal Fan As Fan, ByVal BeltTransmissionEfficiency As Double, ByVal MotorLossType As Constants.MotorLossType) As Double
    Dim _motorLoss As Double
    Select Case MotorLossType
      Case Constants.MotorLossType.IEEE112_MethodB
        Dim Pm As Double = Conversion.ChangePowerUnit(Fan.SelectionPower, Fan.SelectionInformation.PowerUnit, Constants.PowerUnit.pukW, False)
        Dim a8 As Double = -0.0038
        Dim a7 As Double = 0.0258
        Dim a6 As Double = -0.0726
        Dim a5 As Double = 0.1256
        Dim a4 As Double = 0.8503

        ' At 10 kW and 0.95, the ratio is 10 / 0.95 ≈ 10.53 and x ≈ 1.022. The terms then give
        ' 0.8503 + 0.1284 − 0.0759 + 0.0276 − 0.0042 ≈ 0.926. Zero power makes x −Infinity and the
        ' result −Infinity. A zero belt efficiency makes x +Infinity, and the quartic terms of
        ' opposite sign then give NaN.
        Dim x As Double = Math.Log10(Pm / BeltTransmissionEfficiency)

        _motorLoss = a8 * (x ^ 4) + a7 * (x ^ 3) + a6 * (x ^ 2) + a5 * (x ^ 1) + a4
    End Select

    Return _motorLoss
  End Function


  ''' <summary>
  ''' Computes the active motor's efficiency at part load as a fraction. It takes the nominal
  ''' efficiency for the motor's pole count from the AMCA 207 table and scales it with a part-load
  ''' curve from a coefficient table. When VFDSelection is set, it also multiplies by a drive
  ''' part-load efficiency. MotorOutputPower keys every lookup and is the denominator of the load
  ''' ratio, while Power is its numerator.
  ''' </summary>
  Public Shared Function CalculateETAMotorActual(ByVal Fan As Fan, ByVal Hertz As Constants.Hertz, ByVal MotorOutputPower As Double, ByVal Power As Double, ByVal VFDNamePlate As Double, ByVal MotorGrade As String, ByVal VFDSelection As Boolean) As Double

    Dim Motor = Fan.Motors.ActiveMotor
    ' -1 stays as the result when there is no active motor, no nominal efficiency row or no
    ' coefficient row.
    Dim ETAMActual As Double = -1
    Dim ETAM As Double = -1

    If Motor IsNot Nothing Then
      ' DataTable.Select parses numeric literals with a dot as the decimal point, so the output
      ' power is formatted with a fixed "." separator. Under a culture that uses a comma, 5.5
      ' would become "5,5" and the filter would not read as intended.
      Dim nfi As New Globalization.NumberFormatInfo
      nfi.NumberDecimalSeparator = "."

      Dim _poles As Integer = Motor.Poles
      Dim MotorNominalKw As Double = Math.Round(Conversion.ChangePowerUnit(Motor.RatedPower, Fan.SelectionInformation.PowerUnit, Constants.PowerUnit.pukW, False), 2)
      Dim MotorOutputPowerStringData As String = MotorOutputPower.ToString(nfi)

      ' The table is built fresh for this call. Grades other than IE1, IE2 and IE3, including IE4,
      ' and any Hertz value other than 50 or 60, give an empty table, so no row is found and -1 is
      ' returned.
      Dim dt = CreateAMCA207MotorNominalEffTable(MotorGrade, Hertz)

      dt.DefaultView.Sort = "kW"
      ' Sorting the view and copying it with ToTable gives rows in ascending kW, and the first row
      ' at or above the output power is taken. The nominal efficiency is therefore that of the
      ' next tabulated rating up. For example, an output of 12 kW picks the 15 kW row, and above
      ' 1000 kW no row matches.
      Dim drNominalEff = (From dr As DataRow In dt.DefaultView.ToTable.Select(String.Format(String.Format("kW >= {0}", MotorOutputPowerStringData))) Select dr).FirstOrDefault

      If drNominalEff IsNot Nothing Then
        ' Table values are percent, hence the division by 100. The column is named by the pole
        ' count, so only 2, 4, 6 and 8 poles exist, and any other count makes Item throw for the
        ' missing column. A -1 entry, as in the 8-pole column of the 50 Hz 1 kW rows, is used as
        ' read and gives -0.01.
        ETAM = drNominalEff.Item(String.Format("{0}", _poles)) / 100

        ' This is the load ratio of Power to the output rating; for example, 8.25 against 11 kW
        ' gives 0.75. A zero MotorOutputPower gives an infinite or NaN Double, and converting that
        ' to Decimal throws an OverflowException.
        Dim PropPartLoad As Decimal = Power / MotorOutputPower
        Dim Lf As Double = _poles / 2.0
        Dim Lf75 As Double = _poles / 2.0
        Dim Lf50 As Double = _poles / 2.0

        If VFDSelection Then
          Dim dtMotorCoeffVFD = CreateVFDPolyphaseInductionMotorCoeffTable()
          ' Unlike the nominal lookup, coefficients are matched on exact kW. An output power that
          ' is not a key here, such as 315 kW or anything above 375 kW, has no coefficients, and
          ' the method returns -1.
          Dim drMotorCoeffVFDNominalA As DataRow() = dtMotorCoeffVFD.Select(String.Format("kW = {0}", MotorOutputPowerStringData))
          If drMotorCoeffVFDNominalA.Length = 0 Then Return ETAMActual
          Dim ValueMotorCoeffVFDNominalA As Object
          ' Column names join the pole count and a letter, such as 4A. The B and C lookups repeat
          ' the same filter, so once the early return has passed, each of them finds the row and
          ' its -1 fallback is not reached.
          ValueMotorCoeffVFDNominalA = If(drMotorCoeffVFDNominalA.Length > 0, drMotorCoeffVFDNominalA(0).Item(String.Format("{0}A", _poles)), -1)

          Dim drMotorCoeffVFDNominalB As DataRow() = dtMotorCoeffVFD.Select(String.Format("kW = {0}", MotorOutputPowerStringData))
          Dim ValueMotorCoeffVFDNominalB As Object
          ValueMotorCoeffVFDNominalB = If(drMotorCoeffVFDNominalB.Length > 0, drMotorCoeffVFDNominalB(0).Item(String.Format("{0}B", _poles)), -1)
          Dim drMotorCoeffVFDNominalC As DataRow() = dtMotorCoeffVFD.Select(String.Format("kW = {0}", MotorOutputPowerStringData))
          Dim ValueMotorCoeffVFDNominalC As Object
          ValueMotorCoeffVFDNominalC = If(drMotorCoeffVFDNominalC.Length > 0, drMotorCoeffVFDNominalC(0).Item(String.Format("{0}C", _poles)), -1)

          ' The factor A·p/(B + p) + C·p² stays close to 1 near full load. For 4 poles at 11 kW (A
          ' 1.034647, B 0.010117, C −0.024285) and p = 1, it gives 1.024290 − 0.024285 ≈ 1.000, so
          ' ETAM_VSD ≈ ETAM. At p = 0.5 it gives about 1.0141 − 0.0061 ≈ 1.008.
          Dim ETAM_VSD As Double = (ETAM * ((ValueMotorCoeffVFDNominalA * PropPartLoad) / (ValueMotorCoeffVFDNominalB + PropPartLoad) + ValueMotorCoeffVFDNominalC * (PropPartLoad ^ 2)))
          ' This is the output power divided by the motor efficiency, taken as a ratio to the VFD
          ' nameplate value. A zero nameplate or a zero efficiency gives Infinity here without an
          ' exception, since all operands are Doubles.
          Dim PartLoad As Double = MotorOutputPower / (VFDNamePlate * ETAM_VSD)

          Dim dtMotorPerfCoeff = CreateVFDPerformanceCoefficientTable()
          ' This table has exactly the same 30 kW keys as the VFD coefficient table. These D, E
          ' and F lookups therefore find a row whenever the A lookup did.
          Dim drMotorPerfCoeffVFDNominalD As DataRow() = dtMotorPerfCoeff.Select(String.Format("kW = {0}", MotorOutputPowerStringData))
          Dim ValueMotorPerfCoeffVFDNominalD As Object
          ' The performance table has a single D, E and F column set, and the format string has no
          ' placeholder, so the pole count does not affect these three values.
          ValueMotorPerfCoeffVFDNominalD = If(drMotorPerfCoeffVFDNominalD.Length > 0, drMotorPerfCoeffVFDNominalD(0).Item(String.Format("D", _poles)), -1)

          Dim drMotorPerfCoeffVFDNominalE As DataRow() = dtMotorPerfCoeff.Select(String.Format("kW = {0}", MotorOutputPowerStringData))
          Dim ValueMotorPerfCoeffVFDNominalE As Object
          ValueMotorPerfCoeffVFDNominalE = If(drMotorPerfCoeffVFDNominalE.Length > 0, drMotorPerfCoeffVFDNominalE(0).Item(String.Format("E", _poles)), -1)

          Dim drMotorPerfCoeffVFDNominalF As DataRow() = dtMotorPerfCoeff.Select(String.Format("kW = {0}", MotorOutputPowerStringData))
          Dim ValueMotorPerfCoeffVFDNominalF As Object
          ValueMotorPerfCoeffVFDNominalF = If(drMotorPerfCoeffVFDNominalF.Length > 0, drMotorPerfCoeffVFDNominalF(0).Item(String.Format("F", _poles)), -1)

          ' At 11 kW (D 0.98169, E 0.01997, F 0.00076) and PartLoad 1, this is 0.98169 / 1.01997 +
          ' 0.00076 ≈ 0.963.
          Dim DrivePartLoadEfficiency As Double = ((ValueMotorPerfCoeffVFDNominalD * PartLoad) / (ValueMotorPerfCoeffVFDNominalE + PartLoad) + ValueMotorPerfCoeffVFDNominalF * PartLoad)

          ' The result is the motor curve value times the drive efficiency. For example, an
          ' ETAM_VSD of 0.95 with the 0.963 above gives about 0.915.
          ETAMActual = (ETAM_VSD * DrivePartLoadEfficiency)
        Else

          Dim dtMotorCoeff = CreatePolyphaseInductionMotorCoeffTable()
          ' Coefficients are matched on exact kW, as in the VFD branch. This table stops at 300
          ' kW, and unmatched outputs make the method return -1.
          Dim drMotorCoeffNominalA As DataRow() = dtMotorCoeff.Select(String.Format("kW = {0}", MotorOutputPowerStringData))
          If drMotorCoeffNominalA.Length = 0 Then Return ETAMActual
          Dim ValueMotorCoeffNominalA As Object
          ' As in the VFD branch, the B and C lookups repeat the filter and always find the row
          ' once the early return has passed. Each column name is the pole count followed by its
          ' letter.
          ValueMotorCoeffNominalA = If(drMotorCoeffNominalA.Length > 0, drMotorCoeffNominalA(0).Item(String.Format("{0}A", _poles)), -1)
          Dim drMotorCoeffNominalB As DataRow() = dtMotorCoeff.Select(String.Format("kW = {0}", MotorOutputPowerStringData))
          Dim ValueMotorCoeffNominalB As Object
          ValueMotorCoeffNominalB = If(drMotorCoeffNominalB.Length > 0, drMotorCoeffNominalB(0).Item(String.Format("{0}B", _poles)), -1)
          Dim drMotorCoeffNominalC As DataRow() = dtMotorCoeff.Select(String.Format("kW = {0}", MotorOutputPowerStringData))
          Dim ValueMotorCoeffNominalC As Object
          ValueMotorCoeffNominalC = If(drMotorCoeffNominalC.Length > 0, drMotorCoeffNominalC(0).Item(String.Format("{0}C", _poles)), -1)

          ' For 4 poles at 11 kW (A 1.07168, B 0.0298, C −0.040668) and p = 1, the factor is
          ' 1.07168 / 1.0298 − 0.040668 ≈ 1.000, so at full load the result equals the nominal
          ' efficiency. At p = 0.5 it is about 1.011 − 0.010 ≈ 1.001.
          ETAMActual = (ETAM * ((ValueMotorCoeffNominalA * PropPartLoad) / (ValueMotorCoeffNominalB + PropPartLoad) + ValueMotorCoeffNominalC * (PropPartLoad ^ 2)))
        End If
      End If
    End If

    Return ETAMActual

  End Function
#End Region

#Region "Motor Nominal Eff Table"
  ''' <summary>
  ''' Builds nominal full-load efficiencies in percent, with one row per kW rating in ascending
  ''' order and one column per pole count. Hertz selects the 50 Hz or 60 Hz rating list, and
  ''' MotorGrade selects IE1, IE2 or IE3. The IE4 branch adds no rows. The at-or-above match in
  ''' CalculateETAMotorActual depends on this kW column, and the 1000 kW row is the top of the
  ''' range.
  ''' </summary>
  Public Shared Function CreateAMCA207MotorNominalEffTable(ByVal MotorGrade As String, ByVal Hertz As Constants.Hertz) As DataTable
    Dim tbl As New DataTable()
    tbl.Columns.Add("kW", GetType(Double))
    tbl.Columns.Add("2", GetType(Double))
    tbl.Columns.Add("4", GetType(Double))
    tbl.Columns.Add("6", GetType(Double))
    tbl.Columns.Add("8", GetType(Double))

    ' The 50 Hz lists start at 1 kW and use 3, 4, 160 and 355 kW ratings. The 60 Hz lists start at
    ' 1.1 kW and use 3.7, 150, 185, 335 and 375 kW instead. As a result, the same output can land
    ' on different rows: 3.5 kW picks the 4 kW row at 50 Hz but the 3.7 kW row at 60 Hz.
    If Hertz = Constants.Hertz.Hertz50 Then
      If MotorGrade = "IE1" Then
        'IE1 50Hz
        tbl.Rows.Add(New Object() {1, 72.1, 72.1, 70.0, -1})
        tbl.Rows.Add(New Object() {1.1, 75.0, 75.0, 72.9, 66.5})
        tbl.Rows.Add(New Object() {1.5, 77.2, 77.2, 75.2, 70.2})
        tbl.Rows.Add(New Object() {2.2, 79.7, 79.7, 77.7, 74.2})
        tbl.Rows.Add(New Object() {3, 81.5, 81.5, 79.7, 77.0})
        tbl.Rows.Add(New Object() {4, 83.1, 83.1, 81.4, 79.2})
        tbl.Rows.Add(New Object() {5.5, 84.7, 84.7, 83.1, 81.4})
        tbl.Rows.Add(New Object() {7.5, 86.0, 86.0, 84.7, 83.1})
        tbl.Rows.Add(New Object() {11, 87.6, 87.6, 86.4, 85.0})
        tbl.Rows.Add(New Object() {15, 88.7, 88.7, 87.7, 86.2})
        tbl.Rows.Add(New Object() {18.5, 89.3, 89.3, 88.6, 86.9})
        tbl.Rows.Add(New Object() {22, 89.9, 89.9, 89.2, 87.4})
        tbl.Rows.Add(New Object() {30, 90.7, 90.7, 90.2, 88.3})
        tbl.Rows.Add(New Object() {37, 91.2, 91.2, 90.8, 88.8})
        tbl.Rows.Add(New Object() {45, 91.7, 91.7, 91.4, 89.2})
        tbl.Rows.Add(New Object() {55, 92.1, 92.1, 91.9, 89.7})
        tbl.Rows.Add(New Object() {75, 92.7, 92.7, 92.6, 90.3})
        tbl.Rows.Add(New Object() {90, 93.0, 93.0, 92.9, 90.7})
        tbl.Rows.Add(New Object() {110, 93.3, 93.3, 93.3, 91.1})
        tbl.Rows.Add(New Object() {132, 93.5, 93.5, 93.5, 91.5})
        tbl.Rows.Add(New Object() {160, 93.8, 93.8, 93.8, 91.9})
        ' From this 200 kW row to 1000 kW every IE1 row repeats the same values, as do the IE2 and
        ' IE3 rows from 200 kW, so the nominal efficiency is flat over that range at 50 Hz.
        tbl.Rows.Add(New Object() {200, 94.0, 94.0, 94.0, 92.5})
        tbl.Rows.Add(New Object() {220, 94.0, 94.0, 94.0, 92.5})
        tbl.Rows.Add(New Object() {250, 94.0, 94.0, 94.0, 92.5})
        tbl.Rows.Add(New Object() {315, 94.0, 94.0, 94.0, 92.5})
        tbl.Rows.Add(New Object() {355, 94.0, 94.0, 94.0, 92.5})
        tbl.Rows.Add(New Object() {400, 94.0, 94.0, 94.0, 92.5})
        tbl.Rows.Add(New Object() {450, 94.0, 94.0, 94.0, 92.5})
        tbl.Rows.Add(New Object() {500, 94.0, 94.0, 94.0, 92.5})
        tbl.Rows.Add(New Object() {1000, 94.0, 94.0, 94.0, 92.5})
      ElseIf MotorGrade = "IE2" Then
        'IE2
        tbl.Rows.Add(New Object() {1, 77.4, 79.6, 75.9, -1})
        tbl.Rows.Add(New Object() {1.1, 79.6, 81.4, 78.1, 70.8})
        tbl.Rows.Add(New Object() {1.5, 81.3, 82.8, 79.8, 74.1})
        tbl.Rows.Add(New Object() {2.2, 83.2, 84.3, 81.8, 77.6})
        tbl.Rows.Add(New Object() {3, 84.6, 85.5, 83.3, 80.0})
        tbl.Rows.Add(New Object() {4, 85.8, 86.6, 84.6, 81.9})
        tbl.Rows.Add(New Object() {5.5, 87.0, 87.7, 86.0, 83.8})
        tbl.Rows.Add(New Object() {7.5, 88.1, 88.7, 87.2, 85.3})
        tbl.Rows.Add(New Object() {11, 89.4, 89.8, 88.7, 86.9})
        tbl.Rows.Add(New Object() {15, 90.3, 90.6, 89.7, 88.0})
        tbl.Rows.Add(New Object() {18.5, 90.9, 91.2, 90.4, 88.6})
        tbl.Rows.Add(New Object() {22, 91.3, 91.6, 90.9, 89.1})
        tbl.Rows.Add(New Object() {30, 92.0, 92.3, 91.7, 89.8})
        tbl.Rows.Add(New Object() {37, 92.5, 92.7, 92.2, 90.3})
        tbl.Rows.Add(New Object() {45, 92.9, 93.1, 92.7, 90.7})
        tbl.Rows.Add(New Object() {55, 93.2, 93.5, 93.1, 91.0})
        tbl.Rows.Add(New Object() {75, 93.8, 94.0, 93.7, 91.6})
        tbl.Rows.Add(New Object() {90, 94.1, 94.2, 94.0, 91.9})
        tbl.Rows.Add(New Object() {110, 94.3, 94.5, 94.3, 92.3})
        tbl.Rows.Add(New Object() {132, 94.6, 94.7, 94.6, 92.6})
        tbl.Rows.Add(New Object() {160, 94.8, 94.9, 94.8, 93.0})
        tbl.Rows.Add(New Object() {200, 95.0, 95.1, 95.0, 93.5})
        tbl.Rows.Add(New Object() {220, 95.0, 95.1, 95.0, 93.5})
        tbl.Rows.Add(New Object() {250, 95.0, 95.1, 95.0, 93.5})
        tbl.Rows.Add(New Object() {315, 95.0, 95.1, 95.0, 93.5})
        tbl.Rows.Add(New Object() {355, 95.0, 95.1, 95.0, 93.5})
        tbl.Rows.Add(New Object() {400, 95.0, 95.1, 95.0, 93.5})
        tbl.Rows.Add(New Object() {450, 95.0, 95.1, 95.0, 93.5})
        tbl.Rows.Add(New Object() {500, 95.0, 95.1, 95.0, 93.5})
        tbl.Rows.Add(New Object() {1000, 95.0, 95.1, 95.0, 93.5})
      ElseIf MotorGrade = "IE3" Then
        'IE3
        tbl.Rows.Add(New Object() {1, 80.7, 82.5, 78.9, -1})
        tbl.Rows.Add(New Object() {1.1, 82.7, 84.1, 81.0, 77.7})
        tbl.Rows.Add(New Object() {1.5, 84.2, 85.3, 82.5, 79.7})
        tbl.Rows.Add(New Object() {2.2, 85.9, 86.7, 84.3, 81.9})
        tbl.Rows.Add(New Object() {3, 87.1, 87.7, 85.6, 83.5})
        tbl.Rows.Add(New Object() {4, 88.1, 88.6, 86.8, 84.8})
        tbl.Rows.Add(New Object() {5.5, 89.2, 89.6, 88.0, 86.2})
        tbl.Rows.Add(New Object() {7.5, 90.1, 90.4, 89.1, 87.3})
        tbl.Rows.Add(New Object() {11, 91.2, 91.4, 90.3, 88.6})
        tbl.Rows.Add(New Object() {15, 91.9, 92.1, 91.2, 89.6})
        tbl.Rows.Add(New Object() {18.5, 92.4, 92.6, 91.7, 90.1})
        tbl.Rows.Add(New Object() {22, 92.7, 93.0, 92.2, 90.6})
        tbl.Rows.Add(New Object() {30, 93.3, 93.6, 92.9, 91.3})
        tbl.Rows.Add(New Object() {37, 93.7, 93.9, 93.3, 91.8})
        tbl.Rows.Add(New Object() {45, 94.0, 94.2, 93.7, 92.2})
        tbl.Rows.Add(New Object() {55, 94.3, 94.6, 94.1, 92.5})
        tbl.Rows.Add(New Object() {75, 94.7, 95.0, 94.6, 93.1})
        tbl.Rows.Add(New Object() {90, 95.0, 95.2, 94.9, 93.4})
        tbl.Rows.Add(New Object() {110, 95.2, 95.4, 95.1, 93.7})
        tbl.Rows.Add(New Object() {132, 95.4, 95.6, 95.4, 94.0})
        tbl.Rows.Add(New Object() {160, 95.6, 95.8, 95.6, 94.3})
        tbl.Rows.Add(New Object() {200, 95.8, 96.0, 95.8, 94.6})
        tbl.Rows.Add(New Object() {220, 95.8, 96.0, 95.8, 94.6})
        tbl.Rows.Add(New Object() {250, 95.8, 96.0, 95.8, 94.6})
        tbl.Rows.Add(New Object() {315, 95.8, 96.0, 95.8, 94.6})
        tbl.Rows.Add(New Object() {355, 95.8, 96.0, 95.8, 94.6})
        tbl.Rows.Add(New Object() {400, 95.8, 96.0, 95.8, 94.6})
        tbl.Rows.Add(New Object() {450, 95.8, 96.0, 95.8, 94.6})
        tbl.Rows.Add(New Object() {500, 95.8, 96.0, 95.8, 94.6})
        tbl.Rows.Add(New Object() {1000, 95.8, 96.0, 95.8, 94.6})
      ElseIf MotorGrade = "IE4" Then
        'IE4
      End If
    ElseIf Hertz = Constants.Hertz.Hertz60 Then
      If MotorGrade = "IE1" Then
        'IE1
        tbl.Rows.Add(New Object() {1.1, 78.5, 79.0, 75.0, 73.5})
        tbl.Rows.Add(New Object() {1.5, 81.0, 81.5, 77.0, 77.0})
        tbl.Rows.Add(New Object() {2.2, 81.5, 83.0, 78.5, 78.0})
        tbl.Rows.Add(New Object() {3.7, 84.5, 85.0, 83.5, 80.0})
        tbl.Rows.Add(New Object() {5.5, 86.0, 87.0, 85.0, 84.0})
        tbl.Rows.Add(New Object() {7.5, 87.5, 87.5, 86.0, 85.0})
        tbl.Rows.Add(New Object() {11, 87.5, 88.5, 89.0, 87.5})
        tbl.Rows.Add(New Object() {15, 88.5, 89.5, 89.5, 88.5})
        tbl.Rows.Add(New Object() {18.5, 89.5, 90.5, 90.2, 88.5})
        tbl.Rows.Add(New Object() {22, 89.5, 91.0, 91.0, 90.2})
        tbl.Rows.Add(New Object() {30, 90.2, 91.7, 91.7, 90.2})
        tbl.Rows.Add(New Object() {37, 91.5, 92.4, 91.7, 91.0})
        tbl.Rows.Add(New Object() {45, 91.7, 93.0, 91.7, 91.0})
        tbl.Rows.Add(New Object() {55, 92.4, 93.0, 92.1, 91.5})
        tbl.Rows.Add(New Object() {75, 93.0, 93.2, 93.0, 92.0})
        tbl.Rows.Add(New Object() {90, 93.0, 93.2, 93.0, 92.5})
        tbl.Rows.Add(New Object() {110, 93.0, 93.5, 94.1, 92.5})
        tbl.Rows.Add(New Object() {150, 94.1, 94.5, 94.1, 92.5})
        tbl.Rows.Add(New Object() {185, 94.1, 94.5, 94.1, 92.5})
        tbl.Rows.Add(New Object() {220, 94.1, 94.5, 94.1, 92.5})
        tbl.Rows.Add(New Object() {250, 94.1, 94.5, 94.1, 92.5})
        tbl.Rows.Add(New Object() {315, 94.1, 94.5, 94.1, 92.5})
        tbl.Rows.Add(New Object() {335, 94.1, 94.5, 94.1, 92.5})
        tbl.Rows.Add(New Object() {375, 94.1, 94.5, 94.1, 92.5})
        tbl.Rows.Add(New Object() {500, 94.1, 94.5, 94.1, 92.5})
        tbl.Rows.Add(New Object() {1000, 94.1, 94.5, 94.1, 92.5})

      ElseIf MotorGrade = "IE2" Then
        'IE2
        tbl.Rows.Add(New Object() {1.1, 82.5, 84.0, 85.5, 75.5})
        tbl.Rows.Add(New Object() {1.5, 84.0, 84.0, 86.5, 82.5})
        tbl.Rows.Add(New Object() {2.2, 85.5, 87.5, 87.5, 84.0})
        tbl.Rows.Add(New Object() {3.7, 87.5, 87.5, 87.5, 85.5})
        tbl.Rows.Add(New Object() {5.5, 88.5, 89.5, 89.5, 85.5})
        tbl.Rows.Add(New Object() {7.5, 89.5, 89.5, 89.5, 88.5})
        tbl.Rows.Add(New Object() {11, 90.2, 91.0, 90.2, 88.5})
        tbl.Rows.Add(New Object() {15, 90.2, 91.0, 90.2, 89.5})
        tbl.Rows.Add(New Object() {18.5, 91.0, 92.4, 91.7, 89.5})
        tbl.Rows.Add(New Object() {22, 91.0, 92.4, 91.7, 91.0})
        tbl.Rows.Add(New Object() {30, 91.7, 93.0, 93.0, 91.0})
        tbl.Rows.Add(New Object() {37, 92.4, 93.0, 93.0, 91.7})
        tbl.Rows.Add(New Object() {45, 93.0, 93.6, 93.6, 91.7})
        tbl.Rows.Add(New Object() {55, 93.0, 94.1, 93.6, 93.0})
        tbl.Rows.Add(New Object() {75, 93.6, 94.5, 94.1, 93.0})
        tbl.Rows.Add(New Object() {90, 94.5, 94.5, 94.1, 93.6})
        tbl.Rows.Add(New Object() {110, 94.5, 95.0, 95.0, 93.6})
        tbl.Rows.Add(New Object() {150, 95.0, 95.0, 95.0, 93.6})
        tbl.Rows.Add(New Object() {185, 95.4, 95.0, 95.0, 93.6})
        tbl.Rows.Add(New Object() {220, 95.4, 95.4, 95.0, 93.6})
        tbl.Rows.Add(New Object() {250, 95.4, 95.4, 95.0, 93.6})
        tbl.Rows.Add(New Object() {315, 95.4, 95.4, 95.0, 93.6})
        tbl.Rows.Add(New Object() {335, 95.4, 95.4, 95.0, 93.6})
        tbl.Rows.Add(New Object() {375, 95.4, 95.8, 95.0, 94.1})
        tbl.Rows.Add(New Object() {500, 95.4, 95.8, 95.0, 94.1})
        tbl.Rows.Add(New Object() {1000, 95.4, 95.8, 95.0, 94.1})
      ElseIf MotorGrade = "IE3" Then
        'IE3
        tbl.Rows.Add(New Object() {1.1, 84.0, 86.5, 87.5, 78.5})
        tbl.Rows.Add(New Object() {1.5, 85.5, 86.5, 88.5, 84.0})
        tbl.Rows.Add(New Object() {2.2, 86.5, 89.5, 89.5, 85.5})
        tbl.Rows.Add(New Object() {3.7, 88.5, 89.5, 89.5, 86.5})
        tbl.Rows.Add(New Object() {5.5, 89.5, 91.7, 91.0, 86.5})
        tbl.Rows.Add(New Object() {7.5, 90.2, 91.7, 91.0, 89.5})
        tbl.Rows.Add(New Object() {11, 91.0, 92.4, 91.7, 89.5})
        tbl.Rows.Add(New Object() {15, 91.0, 93.0, 91.7, 90.2})
        tbl.Rows.Add(New Object() {18.5, 91.7, 93.6, 93.0, 90.2})
        tbl.Rows.Add(New Object() {22, 91.7, 93.6, 93.0, 91.7})
        tbl.Rows.Add(New Object() {30, 92.4, 94.1, 94.1, 91.7})
        tbl.Rows.Add(New Object() {37, 93.0, 94.5, 94.1, 92.4})
        tbl.Rows.Add(New Object() {45, 93.6, 95.0, 94.5, 92.4})
        tbl.Rows.Add(New Object() {55, 93.6, 95.4, 94.5, 93.6})
        tbl.Rows.Add(New Object() {75, 94.1, 95.4, 95.0, 93.6})
        tbl.Rows.Add(New Object() {90, 95.0, 95.4, 95.0, 94.1})
        tbl.Rows.Add(New Object() {110, 95.0, 95.8, 95.8, 94.1})
        tbl.Rows.Add(New Object() {150, 95.4, 96.2, 95.8, 94.5})
        tbl.Rows.Add(New Object() {185, 95.8, 96.2, 95.8, 95.0})
        tbl.Rows.Add(New Object() {220, 95.8, 96.2, 95.8, 95.0})
        tbl.Rows.Add(New Object() {250, 95.8, 96.2, 95.8, 95.0})
        tbl.Rows.Add(New Object() {315, 95.8, 96.2, 95.8, 95.0})
        tbl.Rows.Add(New Object() {335, 95.8, 96.2, 95.8, 95.0})
        tbl.Rows.Add(New Object() {375, 95.8, 96.2, 95.8, 95.0})
        tbl.Rows.Add(New Object() {500, 95.8, 96.2, 95.8, 95.0})
        tbl.Rows.Add(New Object() {1000, 95.8, 96.2, 95.8, 95.0})
      End If
    End If

    Return tbl
  End Function
#End Region


#Region "Motor Coeff Table"
  ''' <summary>
  ''' Holds VFD part-load curve coefficients A, B and C for each pole count, matched on exact kW. In
  ''' every row the 8-pole columns repeat the 6-pole values, and the rows from 150 kW to 375 kW are
  ''' identical, so all those ratings share one curve. The kW keys include 3.7, 185, 300 and 330,
  ''' which decides which output powers can get a result.
  ''' </summary>
  Public Shared Function CreateVFDPolyphaseInductionMotorCoeffTable() As DataTable
    Dim tbl As New DataTable()
    tbl.Columns.Add("kW", GetType(Double))
    tbl.Columns.Add("2A", GetType(Double))
    tbl.Columns.Add("2B", GetType(Double))
    tbl.Columns.Add("2C", GetType(Double))
    tbl.Columns.Add("4A", GetType(Double))
    tbl.Columns.Add("4B", GetType(Double))
    tbl.Columns.Add("4C", GetType(Double))
    tbl.Columns.Add("6A", GetType(Double))
    tbl.Columns.Add("6B", GetType(Double))
    tbl.Columns.Add("6C", GetType(Double))
    tbl.Columns.Add("8A", GetType(Double))
    tbl.Columns.Add("8B", GetType(Double))
    tbl.Columns.Add("8C", GetType(Double))

    tbl.Rows.Add(New Object() {1, 1.029684, 0.016393, -0.013077, 1.037907, 0.031891, -0.00583, 1.086677, 0.060796, -0.024398, 1.086677, 0.060796, -0.024398})
    tbl.Rows.Add(New Object() {1.1, 1.02993, 0.016149, -0.013562, 1.038089, 0.031308, -0.006576, 1.085137, 0.05931, -0.024381, 1.085137, 0.05931, -0.024381})
    tbl.Rows.Add(New Object() {1.5, 1.030915, 0.015176, -0.015504, 1.038818, 0.028974, -0.009567, 1.078973, 0.053367, -0.024308, 1.078973, 0.053367, -0.024308})
    tbl.Rows.Add(New Object() {2.2, 1.032639, 0.013473, -0.018911, 1.040093, 0.02489, -0.014834, 1.068187, 0.042968, -0.02418, 1.068187, 0.042968, -0.02418})
    tbl.Rows.Add(New Object() {3, 1.034609, 0.011527, -0.022818, 1.041551, 0.020222, -0.020906, 1.05586, 0.031083, -0.024031, 1.05586, 0.031083, -0.024031})
    tbl.Rows.Add(New Object() {3.7, 1.036332, 0.009824, -0.02625, 1.042826, 0.016138, -0.026264, 1.045074, 0.020683, -0.023897, 1.045074, 0.020683, -0.023897})
    tbl.Rows.Add(New Object() {4, 1.036187, 0.00963, -0.026303, 1.042575, 0.015746, -0.026413, 1.044296, 0.019911, -0.023909, 1.044296, 0.019911, -0.023909})
    tbl.Rows.Add(New Object() {5.5, 1.034969, 0.008959, -0.02578, 1.040876, 0.01454, -0.025959, 1.042541, 0.018096, -0.02401, 1.042541, 0.018096, -0.02401})
    tbl.Rows.Add(New Object() {7.5, 1.033346, 0.008063, -0.025081, 1.038611, 0.012932, -0.025352, 1.0402, 0.015676, -0.024146, 1.0402, 0.015676, -0.024146})
    tbl.Rows.Add(New Object() {11, 1.030505, 0.006496, -0.023854, 1.034647, 0.010117, -0.024285, 1.036105, 0.011442, -0.024384, 1.036105, 0.011442, -0.024384})
    tbl.Rows.Add(New Object() {15, 1.027306, 0.004741, -0.022459, 1.030178, 0.006953, -0.023064, 1.031481, 0.006689, -0.024627, 1.031481, 0.006689, -0.024627})
    tbl.Rows.Add(New Object() {18.5, 1.026568, 0.004757, -0.021708, 1.028871, 0.006443, -0.022285, 1.029845, 0.006242, -0.023456, 1.029845, 0.006242, -0.023456})
    tbl.Rows.Add(New Object() {22, 1.025831, 0.004774, -0.020957, 1.027565, 0.005933, -0.021504, 1.028208, 0.005796, -0.022283, 1.028208, 0.005796, -0.022283})
    tbl.Rows.Add(New Object() {30, 1.024145, 0.004812, -0.01924, 1.024578, 0.004767, -0.019717, 1.024469, 0.004775, -0.0196, 1.024469, 0.004775, -0.0196})
    tbl.Rows.Add(New Object() {37, 1.022669, 0.004846, -0.017738, 1.021964, 0.003746, -0.01815, 1.021196, 0.003882, -0.017247, 1.021196, 0.003882, -0.017247})
    tbl.Rows.Add(New Object() {45, 1.022248, 0.004477, -0.017692, 1.020971, 0.003493, -0.017416, 1.020557, 0.003991, -0.016501, 1.020557, 0.003991, -0.016501})
    tbl.Rows.Add(New Object() {55, 1.021783, 0.003997, -0.017715, 1.019826, 0.003222, -0.016551, 1.019909, 0.004181, -0.015663, 1.019909, 0.004181, -0.015663})
    tbl.Rows.Add(New Object() {75, 1.020853, 0.003055, -0.017744, 1.017575, 0.002692, -0.014843, 1.018659, 0.004554, -0.014041, 1.018659, 0.004554, -0.014041})
    tbl.Rows.Add(New Object() {90, 1.020128, 0.003004, -0.017073, 1.017309, 0.002828, -0.01444, 1.019396, 0.00458, -0.014748, 1.019396, 0.00458, -0.014748})
    tbl.Rows.Add(New Object() {110, 1.019162, 0.002936, -0.016178, 1.016954, 0.003009, -0.013903, 1.020378, 0.004614, -0.015691, 1.020378, 0.004614, -0.015691})
    tbl.Rows.Add(New Object() {132, 1.018099, 0.002862, -0.015194, 1.016563, 0.003208, -0.013312, 1.021458, 0.004652, -0.016728, 1.021458, 0.004652, -0.016728})
    tbl.Rows.Add(New Object() {150, 1.017268, 0.002804, -0.014424, 1.016258, 0.003364, -0.012851, 1.022303, 0.004681, -0.017539, 1.022303, 0.004681, -0.017539})
    tbl.Rows.Add(New Object() {160, 1.017268, 0.002804, -0.014424, 1.016258, 0.003364, -0.012851, 1.022303, 0.004681, -0.017539, 1.022303, 0.004681, -0.017539})
    tbl.Rows.Add(New Object() {185, 1.017268, 0.002804, -0.014424, 1.016258, 0.003364, -0.012851, 1.022303, 0.004681, -0.017539, 1.022303, 0.004681, -0.017539})
    tbl.Rows.Add(New Object() {200, 1.017268, 0.002804, -0.014424, 1.016258, 0.003364, -0.012851, 1.022303, 0.004681, -0.017539, 1.022303, 0.004681, -0.017539})
    tbl.Rows.Add(New Object() {220, 1.017268, 0.002804, -0.014424, 1.016258, 0.003364, -0.012851, 1.022303, 0.004681, -0.017539, 1.022303, 0.004681, -0.017539})
    tbl.Rows.Add(New Object() {250, 1.017268, 0.002804, -0.014424, 1.016258, 0.003364, -0.012851, 1.022303, 0.004681, -0.017539, 1.022303, 0.004681, -0.017539})
    tbl.Rows.Add(New Object() {300, 1.017268, 0.002804, -0.014424, 1.016258, 0.003364, -0.012851, 1.022303, 0.004681, -0.017539, 1.022303, 0.004681, -0.017539})
    tbl.Rows.Add(New Object() {330, 1.017268, 0.002804, -0.014424, 1.016258, 0.003364, -0.012851, 1.022303, 0.004681, -0.017539, 1.022303, 0.004681, -0.017539})
    tbl.Rows.Add(New Object() {375, 1.017268, 0.002804, -0.014424, 1.016258, 0.003364, -0.012851, 1.022303, 0.004681, -0.017539, 1.022303, 0.004681, -0.017539})

    Return tbl
  End Function

  ''' <summary>
  ''' Holds drive part-load efficiency coefficients D, E and F, keyed by the same 30 kW values as
  ''' the VFD coefficient table and shared by every pole count. The rows from 150 kW to 375 kW are
  ''' identical.
  ''' </summary>
  Public Shared Function CreateVFDPerformanceCoefficientTable() As DataTable
    Dim tbl As New DataTable()
    tbl.Columns.Add("kW", GetType(Double))
    tbl.Columns.Add("D", GetType(Double))
    tbl.Columns.Add("E", GetType(Double))
    tbl.Columns.Add("F", GetType(Double))

    tbl.Rows.Add(New Object() {1, 0.98006, 0.03901, -0.01221})
    tbl.Rows.Add(New Object() {1.1, 0.97997, 0.03862, -0.01187})
    tbl.Rows.Add(New Object() {1.5, 0.97959, 0.03707, -0.01047})
    tbl.Rows.Add(New Object() {2.2, 0.97894, 0.03435, -0.00803})
    tbl.Rows.Add(New Object() {3, 0.97818, 0.03124, -0.00524})
    tbl.Rows.Add(New Object() {3.7, 0.97753, 0.02852, -0.0028})
    tbl.Rows.Add(New Object() {4, 0.97759, 0.02795, -0.00237})
    tbl.Rows.Add(New Object() {5.5, 0.97807, 0.02546, -0.00052})
    tbl.Rows.Add(New Object() {7.5, 0.97873, 0.02217, 0.00189})
    tbl.Rows.Add(New Object() {11, 0.98169, 0.01997, 0.00076})
    tbl.Rows.Add(New Object() {15, 0.98503, 0.01748, -0.00056})
    tbl.Rows.Add(New Object() {18.5, 0.98615, 0.01654, -0.00309})
    tbl.Rows.Add(New Object() {22, 0.98728, 0.0156, -0.00562})
    tbl.Rows.Add(New Object() {30, 0.98766, 0.01698, -0.00375})
    tbl.Rows.Add(New Object() {37, 0.98789, 0.01834, -0.00178})
    tbl.Rows.Add(New Object() {45, 0.97233, 0.01457, 0.01152})
    tbl.Rows.Add(New Object() {55, 0.9902, 0.01761, -0.00019})
    tbl.Rows.Add(New Object() {75, 0.98241, 0.01258, 0.00137})
    tbl.Rows.Add(New Object() {90, 0.98283, 0.01202, 0.00016})
    tbl.Rows.Add(New Object() {110, 0.9834, 0.01127, -0.00145})
    tbl.Rows.Add(New Object() {132, 0.98402, 0.01045, -0.00322})
    tbl.Rows.Add(New Object() {150, 0.9845, 0.0098, -0.0046})
    tbl.Rows.Add(New Object() {160, 0.9845, 0.0098, -0.0046})
    tbl.Rows.Add(New Object() {185, 0.9845, 0.0098, -0.0046})
    tbl.Rows.Add(New Object() {200, 0.9845, 0.0098, -0.0046})
    tbl.Rows.Add(New Object() {220, 0.9845, 0.0098, -0.0046})
    tbl.Rows.Add(New Object() {250, 0.9845, 0.0098, -0.0046})
    tbl.Rows.Add(New Object() {300, 0.9845, 0.0098, -0.0046})
    tbl.Rows.Add(New Object() {330, 0.9845, 0.0098, -0.0046})
    tbl.Rows.Add(New Object() {375, 0.9845, 0.0098, -0.0046})

    Return tbl
  End Function

  ''' <summary>
  ''' Holds part-load curve coefficients for operation without a VFD, in the same column layout as
  ''' the VFD table. Its kW keys stop at 300 kW. The 8-pole columns again equal the 6-pole ones, and
  ''' the rows from 150 kW up are identical.
  ''' </summary>
  Public Shared Function CreatePolyphaseInductionMotorCoeffTable() As DataTable
    Dim tbl As New DataTable()
    tbl.Columns.Add("kW", GetType(Double))
    tbl.Columns.Add("2A", GetType(Double))
    tbl.Columns.Add("2B", GetType(Double))
    tbl.Columns.Add("2C", GetType(Double))
    tbl.Columns.Add("4A", GetType(Double))
    tbl.Columns.Add("4B", GetType(Double))
    tbl.Columns.Add("4C", GetType(Double))
    tbl.Columns.Add("6A", GetType(Double))
    tbl.Columns.Add("6B", GetType(Double))
    tbl.Columns.Add("6C", GetType(Double))
    tbl.Columns.Add("8A", GetType(Double))
    tbl.Columns.Add("8B", GetType(Double))
    tbl.Columns.Add("8C", GetType(Double))

    tbl.Rows.Add(New Object() {1, 1.13101, 0.08293, -0.044398, 1.12218, 0.08696, -0.032402, 1.16207, 0.10881, -0.048033, 1.16207, 0.10881, -0.048033})
    tbl.Rows.Add(New Object() {1.1, 1.12959, 0.08143, -0.044534, 1.12091, 0.08524, -0.032868, 1.15945, 0.1065, -0.047854, 1.15945, 0.1065, -0.047854})
    tbl.Rows.Add(New Object() {1.5, 1.12394, 0.07543, -0.045108, 1.11582, 0.07837, -0.034728, 1.14896, 0.09728, -0.047098, 1.14896, 0.09728, -0.047098})
    tbl.Rows.Add(New Object() {2.2, 1.11404, 0.06493, -0.046116, 1.10691, 0.06636, -0.038027, 1.13061, 0.08115, -0.045748, 1.13061, 0.08115, -0.045748})
    tbl.Rows.Add(New Object() {3, 1.10273, 0.05292, -0.047307, 1.09674, 0.05263, -0.041905, 1.10964, 0.06271, -0.044161, 1.10964, 0.06271, -0.044161})
    tbl.Rows.Add(New Object() {3.7, 1.09283, 0.04242, -0.048359, 1.08783, 0.04061, -0.045377, 1.09129, 0.04657, -0.04273, 1.09129, 0.04657, -0.04273})
    tbl.Rows.Add(New Object() {4, 1.09189, 0.04167, -0.048211, 1.08686, 0.03971, -0.045349, 1.08982, 0.04534, -0.042551, 1.08982, 0.04534, -0.042551})
    tbl.Rows.Add(New Object() {5.5, 1.08902, 0.04, -0.047135, 1.08361, 0.03759, -0.044353, 1.08603, 0.04236, -0.041895, 1.08603, 0.04236, -0.041895})
    tbl.Rows.Add(New Object() {7.5, 1.08518, 0.03778, -0.045674, 1.07927, 0.03476, -0.043015, 1.08097, 0.03838, -0.041016, 1.08097, 0.03838, -0.041016})
    tbl.Rows.Add(New Object() {11, 1.07848, 0.03389, -0.043128, 1.07168, 0.0298, -0.040668, 1.07211, 0.03142, -0.03945, 1.07211, 0.03142, -0.03945})
    tbl.Rows.Add(New Object() {15, 1.07093, 0.02952, -0.040223, 1.06311, 0.02422, -0.03797, 1.06213, 0.0236, -0.037642, 1.06213, 0.0236, -0.037642})
    tbl.Rows.Add(New Object() {18.5, 1.06955, 0.02924, -0.039165, 1.06045, 0.02296, -0.036649, 1.05976, 0.02261, -0.036329, 1.05976, 0.02261, -0.036329})
    tbl.Rows.Add(New Object() {22, 1.06817, 0.02895, -0.038117, 1.05778, 0.02171, -0.035304, 1.05739, 0.02163, -0.035003, 1.05739, 0.02163, -0.035003})
    tbl.Rows.Add(New Object() {30, 1.06502, 0.02829, -0.035719, 1.05168, 0.01883, -0.032243, 1.05197, 0.01937, -0.031981, 1.05197, 0.01937, -0.031981})
    tbl.Rows.Add(New Object() {37, 1.06226, 0.02772, -0.033608, 1.04635, 0.01631, -0.029558, 1.04723, 0.0174, -0.02932, 1.04723, 0.0174, -0.02932})
    tbl.Rows.Add(New Object() {45, 1.05937, 0.02579, -0.032736, 1.0443, 0.01554, -0.02832, 1.04548, 0.0169, -0.028105, 1.04548, 0.0169, -0.028105})
    tbl.Rows.Add(New Object() {55, 1.05578, 0.02333, -0.03171, 1.04194, 0.01468, -0.026866, 1.04347, 0.01636, -0.026674, 1.04347, 0.01636, -0.026674})
    tbl.Rows.Add(New Object() {75, 1.04871, 0.01848, -0.029681, 1.03732, 0.01299, -0.024018, 1.03954, 0.01528, -0.023895, 1.03954, 0.01528, -0.023895})
    tbl.Rows.Add(New Object() {90, 1.04741, 0.0182, -0.028688, 1.03731, 0.01326, -0.023735, 1.03949, 0.01474, -0.02439, 1.03949, 0.01474, -0.02439})
    tbl.Rows.Add(New Object() {110, 1.04569, 0.01782, -0.027382, 1.03729, 0.01362, -0.023352, 1.03943, 0.01403, -0.025049, 1.03943, 0.01403, -0.025049})
    tbl.Rows.Add(New Object() {132, 1.0438, 0.0174, -0.025948, 1.03728, 0.01401, -0.022948, 1.03936, 0.01323, -0.025789, 1.03936, 0.01323, -0.025789})
    tbl.Rows.Add(New Object() {150, 1.04231, 0.01707, -0.024816, 1.03726, 0.01432, -0.022616, 1.03931, 0.01262, -0.026357, 1.03931, 0.01262, -0.026357})
    tbl.Rows.Add(New Object() {160, 1.04231, 0.01707, -0.024816, 1.03726, 0.01432, -0.022616, 1.03931, 0.01262, -0.026357, 1.03931, 0.01262, -0.026357})
    tbl.Rows.Add(New Object() {185, 1.04231, 0.01707, -0.024816, 1.03726, 0.01432, -0.022616, 1.03931, 0.01262, -0.026357, 1.03931, 0.01262, -0.026357})
    tbl.Rows.Add(New Object() {200, 1.04231, 0.01707, -0.024816, 1.03726, 0.01432, -0.022616, 1.03931, 0.01262, -0.026357, 1.03931, 0.01262, -0.026357})
    tbl.Rows.Add(New Object() {220, 1.04231, 0.01707, -0.024816, 1.03726, 0.01432, -0.022616, 1.03931, 0.01262, -0.026357, 1.03931, 0.01262, -0.026357})
    tbl.Rows.Add(New Object() {250, 1.04231, 0.01707, -0.024816, 1.03726, 0.01432, -0.022616, 1.03931, 0.01262, -0.026357, 1.03931, 0.01262, -0.026357})
    tbl.Rows.Add(New Object() {300, 1.04231, 0.01707, -0.024816, 1.03726, 0.01432, -0.022616, 1.03931, 0.01262, -0.026357, 1.03931, 0.01262, -0.026357})

    Return tbl

  End Function
#End Region

#Region "Power Calculation"
  ''' <summary>
  ''' Gives a current in amperes from a rating in kW. The watts are divided by voltage, power
  ''' factor, efficiency fraction and the square root of the phase count, so 3 phases bring in √3
  ''' and 1 phase leaves it out. For 5.5 kW, 400 V, 3 phases, power factor 0.85 and 90 percent: 5500
  ''' / (400 × 0.85 × 0.9 × 1.732) ≈ 10.4 A. With the default arguments, power factor and efficiency
  ''' drop out. A zero voltage gives Infinity rather than an exception.
  ''' </summary>
  Public Shared Function CalculateAirOverFLC(airOverRatingKw As Double, voltage As Integer, phase As Double, Optional powerFactor As Double = 1.0, Optional motorEfficiencyPercent As Double = 100.0) As Double
    Return airOverRatingKw * 1000 / (voltage * powerFactor * (motorEfficiencyPercent / 100) * Math.Sqrt(phase))
  End Function
#End Region

End Class
