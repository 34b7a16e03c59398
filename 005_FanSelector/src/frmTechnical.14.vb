Partial Class frmTechnical

    ''' <summary>Redraws the chart in the chart type chosen: 0 STP_WOV, 1 TPT_WOV, 2 OEMEurope (ProcessFan's order).</summary>
    Private Sub cmbChartType_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim types() As Drabetec.Cheetah2.Constants.ChartType = {Drabetec.Cheetah2.Constants.ChartType.STP_WOV, Drabetec.Cheetah2.Constants.ChartType.TPT_WOV, Drabetec.Cheetah2.Constants.ChartType.OEMEurope}
        If cmbChartType.SelectedIndex < 0 OrElse cmbChartType.SelectedIndex >= types.Length Then Return
        DirectCast(myFan, Drabetec.Cheetah2.Fan).ChartOptions.ChartType = types(cmbChartType.SelectedIndex)
        SetChartOptionsByChartType(myFan)
        Drabetec.Cheetah2.Tools.Charting.CreateGraph(Me.chtPerformance, DirectCast(myFan, Drabetec.Cheetah2.Fan), Nothing)
    End Sub

    ''' <summary>Redraws the chart in the scale chosen (the combo index is the ScaleType value).</summary>
    Private Sub cmbChartScale_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        If cmbChartScale.SelectedIndex < 0 Then Return
        DirectCast(myFan, Drabetec.Cheetah2.Fan).ChartOptions.ScaleType = CType(cmbChartScale.SelectedIndex, Drabetec.Cheetah2.Constants.ScaleType)
        Drabetec.Cheetah2.Tools.Charting.CreateGraph(Me.chtPerformance, DirectCast(myFan, Drabetec.Cheetah2.Fan), Nothing)
    End Sub

    ''' <summary>Empties the drive list of the previous fan.</summary>
    Private Sub ClearDrives()
        gcDrives.DataSource = Nothing
    End Sub
    ''' <summary>
    ''' Shows the fan's duty values on the technical tab: volume, static, velocity and total
    ''' pressure, efficiencies, speed and absorbed power, in the units of its selection.
    ''' </summary>
    Private Sub UpdateFanTechnical()
        Dim fan As Drabetec.Cheetah2.Fan = DirectCast(myFan, Drabetec.Cheetah2.Fan)
        Dim info As Drabetec.Cheetah2.SelectionInformation = fan.SelectionInformation
        lblAirVolumeValue.Text = Drabetec.Cheetah2.Conversion.VolumeToString(fan.SelectionVolume, info.VolumeUnit, True)
        lblStaticPressureValue.Text = Drabetec.Cheetah2.Conversion.PressureToString(fan.SelectionStaticPressure, info.PressureUnit, True)
        lblVelocityPressureValue.Text = Drabetec.Cheetah2.Conversion.PressureToString(fan.SelectionDynamicPressure, info.PressureUnit, True)
        lblTotalPressureValue.Text = Drabetec.Cheetah2.Conversion.PressureToString(fan.SelectionTotalPressure, info.PressureUnit, True)
        lblFanTotalEfficiencyValue.Text = fan.SelectionTotalEfficiency.ToString("0.0") & " %"
        lblFanStaticEfficiencyValue.Text = fan.SelectionStaticEfficiency.ToString("0.0") & " %"
        lblFanSpeedValue.Text = fan.SelectionSpeed.ToString("0") & " rpm"
        lblFanAbsorbedPowerValue.Text = Drabetec.Cheetah2.Conversion.PowerToString(fan.SelectionPower, info.PowerUnit, True)
    End Sub

    ''' <summary>The drive options of a new fan. None is preset yet: the drive tab is still to be joined.</summary>
    Private Sub LoadDriveDefaults()
    End Sub

End Class
