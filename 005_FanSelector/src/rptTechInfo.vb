Imports Drabetec.Cheetah2
Imports Drabetec.Cheetah2.ObnoNia
Imports DevExpress.XtraReports.UI

''' <summary>
''' A fan's technical datasheet on the common portrait layout: below the header, the duty, the
''' motor, the drive, the operating limits and the sound levels of the fan, in the units of its
''' selection.
''' </summary>
Public Class rptTechInfo
    Inherits rptCommonPortrait

    ''' <summary>
    ''' These initializers run right after MyBase.New, so every label already exists when the
    ''' constructor body calls PopulateTechInfo, which reads each one through its Text.
    ''' </summary>
    Public lblTechnicalData As New LangText("lblTechnicalData", "Technical Data")
    Public lblFanSelection As New LangText("lblFanSelection", "Fan Selection")
    Public lblFanType As New LangText("lblFanType", "Fan")
    Public lblAirVolume As New LangText("lblAirVolume", "Air Volume")
    Public lblStaticPressure As New LangText("lblStaticPressure", "Static Pressure")
    Public lblVelocityPressure As New LangText("lblVelocityPressure", "Velocity Pressure")
    Public lblTotalPressure As New LangText("lblTotalPressure", "Total Pressure")
    Public lblFanTotalEfficiency As New LangText("lblFanTotalEfficiency", "Fan Total Efficiency")
    Public lblFanStaticEfficiency As New LangText("lblFanStaticEfficiency", "Fan Static Efficiency")
    Public lblFanSpeed As New LangText("lblFanSpeed", "Fan Speed")
    Public lblFanAbsorbedPower As New LangText("lblFanAbsorbedPower", "Fan Absorbed Power")
    Public lblOutletVelocity As New LangText("lblOutletVelocity", "Outlet Velocity")
    Public lblAirTemperature As New LangText("lblAirTemperature", "Air Temperature")
    Public lblAltitude As New LangText("lblAltitude", "Altitude")
    Public lblMotorSelection As New LangText("lblMotorSelection", "Motor Selection")
    Public lblRecommendedMotor As New LangText("lblRecommendedMotor", "Recommended Motor")
    Public lblMotorSpeed As New LangText("lblMotorSpeed", "Motor Speed")
    Public lblServiceFactor As New LangText("lblServiceFactor", "Service Factor")
    Public lblBeltSelection As New LangText("lblBeltSelection", "Belt Selection")
    Public lblFanPulley As New LangText("lblFanPulley", "Fan Pulley")
    Public lblMotorPulley As New LangText("lblMotorPulley", "Motor Pulley")
    Public lblBeltLength As New LangText("lblBeltLength", "Belt Length")
    Public lblNumberOfBelts As New LangText("lblNumberOfBelts", "Number of Belts")
    Public lblOperatingLimits As New LangText("lblOperatingLimits", "Operating Limits")
    Public lblMaxAbsorbedPower As New LangText("lblMaxAbsorbedPower", "Max. Absorbed Power")
    Public lblMaxFanSpeed As New LangText("lblMaxFanSpeed", "Max. Fan Speed")
    Public lblTemperatureLimits As New LangText("lblTemperatureLimits", "Temperature Limits")
    Public lblSoundLevels As New LangText("lblSoundLevels", "Sound Levels")
    Public lblInletLw As New LangText("lblInletLw", "Inlet Lw dB(A)")
    Public lblOutletLw As New LangText("lblOutletLw", "Outlet Lw dB(A)")

    Friend WithEvents lblTitle As XRLabel
    Friend WithEvents tblTechInfo As XRTable

    ''' <summary>
    ''' This constructor adds no title or table, so only the Fan constructor fills the page.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' PopulateTechInfo reads myFan and Detail, which this class never sets, so it must run after
    ''' MyBase.New(Fan).
    ''' </summary>
    Public Sub New(ByVal Fan As RALVOTROFan)
        MyBase.New(Fan)
        PopulateTechInfo()
    End Sub

    ''' <summary>
    ''' One label and value per row under a bold row for each group; groups the fan has no data for
    ''' (no motor, no drive, no spectrum) are left out.
    ''' </summary>
    Private Sub PopulateTechInfo()
        ' Volume, pressure, power and velocity values are printed in this selection's units, while
        ' temperature and altitude come from its conditions.
        Dim info As SelectionInformation = myFan.SelectionInformation

        ' With Dpi 254 the units are tenths of a millimetre: the title is 180 mm wide, 2.5 mm from
        ' the top, and the table starts 10 mm down.
        lblTitle = New XRLabel With {.Dpi = 254.0!, .Name = "lblTitle", .LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 25.0!), .SizeF = New SizeF(1800.0!, 60.0!), _
                                     .Font = New Font("Arial", 12.0!, FontStyle.Bold), .Text = lblTechnicalData.Text}
        ' The table starts with no height; each added row brings its own, 60 for a group heading
        ' and 45 for a data row.
        tblTechInfo = New XRTable With {.Dpi = 254.0!, .Name = "tblTechInfo", .LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 100.0!), .SizeF = New SizeF(1800.0!, 0.0!), _
                                        .Font = New Font("Arial", 8.25!)}
        Detail.Controls.AddRange(New XRControl() {lblTitle, tblTechInfo})

        ' The selection group is always printed; efficiencies show one decimal, for example 72.46
        ' becomes "72.5 %", and speed shows none.
        AddSection(lblFanSelection.Text)
        AddRow(lblFanType.Text, myFan.FullDescription)
        AddRow(lblAirVolume.Text, Conversion.VolumeToString(myFan.SelectionVolume, info.VolumeUnit, True))
        AddRow(lblStaticPressure.Text, Conversion.PressureToString(myFan.SelectionStaticPressure, info.PressureUnit, True))
        AddRow(lblVelocityPressure.Text, Conversion.PressureToString(myFan.SelectionDynamicPressure, info.PressureUnit, True))
        AddRow(lblTotalPressure.Text, Conversion.PressureToString(myFan.SelectionTotalPressure, info.PressureUnit, True))
        AddRow(lblFanTotalEfficiency.Text, myFan.SelectionTotalEfficiency.ToString("0.0") & " %")
        AddRow(lblFanStaticEfficiency.Text, myFan.SelectionStaticEfficiency.ToString("0.0") & " %")
        AddRow(lblFanSpeed.Text, myFan.SelectionSpeed.ToString("0") & " rpm")
        AddRow(lblFanAbsorbedPower.Text, Conversion.PowerToString(myFan.SelectionPower, info.PowerUnit, True))
        AddRow(lblOutletVelocity.Text, Conversion.VelocityToString(myFan.SelectionVelocity, info.VelocityUnit, True))
        ' Temperature and altitude are joined as stored with fixed °C and m suffixes, without any
        ' unit conversion.
        AddRow(lblAirTemperature.Text, info.Conditions.OperatingTemperature & " °C")
        AddRow(lblAltitude.Text, info.Conditions.Altitude & " m")

        ' The motor group appears only with an active motor; the service factor is read from the
        ' fan, not the motor, at two decimals.
        If myFan.Motors.ActiveMotor IsNot Nothing Then
            Dim motor As Motor = myFan.Motors.ActiveMotor
            AddSection(lblMotorSelection.Text)
            AddRow(lblRecommendedMotor.Text, motor.Description)
            AddRow(lblMotorSpeed.Text, motor.RatedSpeed & " rpm")
            AddRow(lblServiceFactor.Text, myFan.ServiceFactor.ToString("0.00"))
        End If

        ' Pulley sizes and belt length get a fixed mm suffix, and NumberBelts is turned into text
        ' when it is passed to the String parameter.
        If myFan.Drives.ActiveDrive IsNot Nothing Then
            With myFan.Drives.ActiveDrive
                AddSection(lblBeltSelection.Text)
                AddRow(lblFanPulley.Text, .FanPulleySize & " mm")
                AddRow(lblMotorPulley.Text, .MotorPulleySize & " mm")
                AddRow(lblBeltLength.Text, .BeltLength & " mm")
                AddRow(lblNumberOfBelts.Text, .NumberBelts)
            End With
        End If

        AddSection(lblOperatingLimits.Text)
        ' MaximumPower is taken as kW and converted to the selection's power unit before
        ' formatting, whereas SelectionPower above is formatted without that step.
        AddRow(lblMaxAbsorbedPower.Text, Conversion.PowerToString(Conversion.ChangePowerUnit(myFan.MaximumPower, Constants.PowerUnit.pukW, info.PowerUnit), info.PowerUnit, True))
        AddRow(lblMaxFanSpeed.Text, myFan.MaximumSpeed & " rpm")
        ' Both limits share one row, for example "-20 / 40 °C".
        AddRow(lblTemperatureLimits.Text, myFan.MinimumTemperature & " / " & myFan.MaximumTemperature & " °C")

        ' The heading appears if either spectrum exists, but each row only for its own. Math.Round
        ' rounds halves to even, so 84.5 dB(A) prints as 84.
        If myFan.InletSpectrum IsNot Nothing Or myFan.OutletSpectrum IsNot Nothing Then
            AddSection(lblSoundLevels.Text)
            If myFan.InletSpectrum IsNot Nothing Then AddRow(lblInletLw.Text, Math.Round(myFan.InletSpectrum.Overall(Constants.SoundUnit.dBA)))
            If myFan.OutletSpectrum IsNot Nothing Then AddRow(lblOutletLw.Text, Math.Round(myFan.OutletSpectrum.Overall(Constants.SoundUnit.dBA)))
        End If
    End Sub

    ''' <summary>
    ''' A heading row has one cell, so it spans the full table width, and it is taller and in a
    ''' larger bold font than the data rows.
    ''' </summary>
    Private Sub AddSection(ByVal Title As String)
        Dim oRow As New XRTableRow
        tblTechInfo.Rows.Add(oRow)
        oRow.HeightF = 60.0!
        oRow.Cells.Add(New XRTableCell With {.Text = Title, .Font = New Font("Arial", 9.75!, FontStyle.Bold), .Weight = 1.0R})
    End Sub

    ''' <summary>
    ''' The weights 1 and 2 split the 1800 width into a 600 label cell and a 1200 value cell.
    ''' </summary>
    Private Sub AddRow(ByVal Key As String, ByVal Value As String)
        Dim oRow As New XRTableRow
        tblTechInfo.Rows.Add(oRow)
        oRow.HeightF = 45.0!
        oRow.Cells.Add(New XRTableCell With {.Text = Key, .Weight = 1.0R})
        oRow.Cells.Add(New XRTableCell With {.Text = Value, .Weight = 2.0R})
    End Sub

End Class
