Imports Drabetec.Cheetah2
Imports Drabetec.Cheetah2.ObnoNia

Partial Class frmTechnical

#Region "Chart"

    ''' <summary>Redraws the chart in the chart type chosen: 0 STP_WOV, 1 TPT_WOV, 2 OEMEurope (ProcessFan's order).</summary>
    Private Sub cmbChartType_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim types() As Drabetec.Cheetah2.Constants.ChartType = {Drabetec.Cheetah2.Constants.ChartType.STP_WOV, Drabetec.Cheetah2.Constants.ChartType.TPT_WOV, Drabetec.Cheetah2.Constants.ChartType.OEMEurope}
        ' An index outside the array, such as -1 while nothing is selected, returns before any
        ' option changes, so the chart keeps the type it had.
        If cmbChartType.SelectedIndex < 0 OrElse cmbChartType.SelectedIndex >= types.Length Then Return
        myFan.ChartOptions.ChartType = types(cmbChartType.SelectedIndex)
        ' The options tied to a chart type are set after the new type is stored and before the
        ' graph is drawn, so CreateGraph reads options that match the new type.
        SetChartOptionsByChartType(myFan)
        Drabetec.Cheetah2.Tools.Charting.CreateGraph(Me.chtPerformance, myFan, Nothing)
    End Sub

    ''' <summary>Redraws the chart in the scale chosen (the combo index is the ScaleType value).</summary>
    Private Sub cmbChartScale_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        If cmbChartScale.SelectedIndex < 0 Then Return
        ' The cast turns the index into the ScaleType member with that value, so the combo items
        ' must stay in ScaleType's order; index 1 becomes the member whose value is 1.
        myFan.ChartOptions.ScaleType = CType(cmbChartScale.SelectedIndex, Drabetec.Cheetah2.Constants.ScaleType)
        Drabetec.Cheetah2.Tools.Charting.CreateGraph(Me.chtPerformance, myFan, Nothing)
    End Sub

    ''' <summary>Redraws the chart with only the selected pitch angle's curve, or with all of them.</summary>
    Private Sub chkShowSelectedPitchangleOnly_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkShowSelectedPitchangleOnly.CheckedChanged
        ' Without a fan there are no chart options to change, so the change is ignored and nothing
        ' is drawn.
        If myFan Is Nothing Then Return
        myFan.ChartOptions.ShowSelectedCurvePitchAngleOnly = chkShowSelectedPitchangleOnly.Checked
        Drabetec.Cheetah2.Tools.Charting.CreateGraph(Me.chtPerformance, myFan, Nothing)
    End Sub

#End Region

#Region "Technical"

    ''' <summary>
    ''' Shows the fan's values on the technical tab: the fan, the duty asked and met in the units of
    ''' its selection, the conditions, the motor, the ErP product information, the plenum (rows
    ''' 25-27, shown for a plenum selection), the belt drive (rows 28-38, shown for a belt drive),
    ''' the operating limits and the sound spectra.
    ''' </summary>
    Private Sub UpdateFanTechnical()
        Dim fan As Drabetec.Cheetah2.Fan = myFan
        ' CType throws if the selection information is of another type, whereas the motor below
        ' uses TryCast and gives Nothing, which the labels show as "-".
        Dim info As RALVOTROSelectionInformation = CType(fan.SelectionInformation, RALVOTROSelectionInformation)
        Dim motor As RALVOTROMotor = TryCast(fan.Motors.ActiveMotor, RALVOTROMotor)
        lblFanTypeValue.Text = myFan.FullDescription
        lblUnitValue.Text = myFan.SKU
        lblOperatingConditionsValue.Text = Conversion.DensityToString(info.Conditions.CalculatedDensity, info.Conditions.DensityUnit, True)
        lblRequiredAirVolumeValue.Text = Conversion.VolumeToString(info.Volume, info.VolumeUnit, True)
        ' The caption takes the text of one of two other labels, so the wording for total or
        ' static pressure comes from those labels rather than from a string here.
        lblRequiredPressure.Text = If(info.PressureType = Constants.PressureType.Total, lblRequiredTotalPressure.Text, lblRequiredStaticPressure.Text)
        lblRequiredPressureValue.Text = Conversion.PressureToString(info.Pressure, info.PressureUnit, True)
        ' The duty asked for above comes from the selection information, while the duty met here
        ' comes from the fan's Selection values; both are formatted in the selection's units.
        lblAirVolumeValue.Text = Conversion.VolumeToString(fan.SelectionVolume, info.VolumeUnit, True)
        lblStaticPressureValue.Text = Conversion.PressureToString(fan.SelectionStaticPressure, info.PressureUnit, True)
        lblVelocityPressureValue.Text = Conversion.PressureToString(fan.SelectionDynamicPressure, info.PressureUnit, True)
        lblTotalPressureValue.Text = Conversion.PressureToString(fan.SelectionTotalPressure, info.PressureUnit, True)
        lblOutletVelocityValue.Text = Conversion.VelocityToString(fan.SelectionVelocity, info.VelocityUnit, True)
        ' The result is converted to Double and only drawn as a number when it is zero or above,
        ' for example 78.46 gives "78.5 %", while a negative result is shown as "-".
        Dim peak As Double = CDbl(Drabetec.Cheetah2.Tools.Tools.CalculatePeakEfficiency(fan))
        lblPeakTotalEfficiencyValue.Text = If(peak < 0, "-", peak.ToString("0.0") & " %")
        lblFanTotalEfficiencyValue.Text = fan.SelectionTotalEfficiency.ToString("0.0") & " %"
        lblFanStaticEfficiencyValue.Text = fan.SelectionStaticEfficiency.ToString("0.0") & " %"
        ' The "0" format rounds to whole revolutions, so 1449.6 is shown as "1450 rpm".
        lblFanSpeedValue.Text = fan.SelectionSpeed.ToString("0") & " rpm"
        lblAirTemperatureValue.Text = info.Conditions.OperatingTemperature.ToString("0") & " " & Conversion.TemperatureUnitToString(info.Conditions.TemperatureUnit)
        lblAltitudeValue.Text = info.Conditions.Altitude.ToString("0") & " " & Conversion.DistanceUnitToString(info.Conditions.AltitudeUnit)
        lblFanAbsorbedPowerValue.Text = Conversion.PowerToString(fan.SelectionPower, info.PowerUnit, True)

        ' These three labels show "-" when the active motor is missing or is not a RALVOTROMotor;
        ' the service factor is read from the fan but is still only shown with such a motor.
        lblRecommendedMotorValue.Text = If(motor Is Nothing, "-", motor.Description)
        lblMotorSpeedValue.Text = If(motor Is Nothing, "-", motor.RatedSpeed & " rpm")
        lblServiceFactorValue.Text = If(motor Is Nothing, "-", fan.ServiceFactor.ToString("0.00"))

        ' ErP product information at the optimum (best efficiency) point.
        Dim erp As EnergyCalculation.clsErPComplianceOutput = myFan.ErPCompliance
        ' These labels are paired by index with the texts array below, so a label added or moved
        ' here needs its text at the same position there.
        Dim erpValues() As Label = {lblERPSRValue, lblERPRPMValue, lblERPPaValue, lblERPm3hValue, lblERPkWValue, lblERPREFValue, lblERPMarcaValue, lblErPVSDValue, lblErPNValue, lblErPECValue, lblErPMCValue, lblErPnpcValue}
        If erp Is Nothing Then
            For Each l As Label In erpValues
                l.Text = "-"
            Next
            lblFanMotorEfficiencyValue.Text = "-"
        Else
            ' The optimal volume is multiplied by 3600 for the m3h label, so 2.5 becomes "9000";
            ' every other value is formatted on its own, and the motor brand comes from the
            ' selection information rather than from the ErP output.
            Dim texts() As String = {erp.SpecificRatio.ToString("0.000"), erp.OptimalSpeed.ToString("0"), erp.OptimalPressure.ToString("0"), (erp.OptimalVolume * 3600).ToString("0"),
                                     erp.MotorInputPowerAtOptimal.ToString("0.00"), myFan.SKU, info.MotorBrand, If(erp.SpeedControlled, "Yes", "No"), erp.FMEGRating.ToString(),
                                     erp.EfficiencyCategory.ToString(), erp.MeasurementCategory.ToString(), erp.FanMotorEfficiency.ToString("0.0")}
            For k As Integer = 0 To erpValues.Length - 1
                erpValues(k).Text = texts(k)
            Next
            ' The fan motor efficiency appears twice: as a bare number in the ErP list and here
            ' with a percent sign.
            lblFanMotorEfficiencyValue.Text = erp.FanMotorEfficiency.ToString("0.0") & " %"
        End If

        ' A plenum width above zero marks a plenum selection, and zero or less hides the plenum
        ' rows.
        Dim plenum As Boolean = info.PlenumWidth > 0
        LayoutRangeVisible(25, 27, plenum)
        ' The size texts are written whether or not the rows are visible.
        lblPlenumSizeValue.Text = info.PlenumWidth & " x " & info.PlenumHeight & " x " & info.PlenumLength & " mm"
        ' A round outlet of 500 shows as "Ø 500 mm", and a rectangular one of 500 by 400 shows as
        ' "500 x 400 mm".
        lblOutletSizeValue.Text = If(info.OutletRound, "Ø " & info.OutletWidthOrDiameter, info.OutletWidthOrDiameter & " x " & info.OutletLength) & " mm"

        ' The belt drive taken on the drives tab.
        LayoutRangeVisible(28, 38, info.DriveType = Constants.DriveType.Belt)
        ' The belt values are filled from the fan's active drive even when the belt rows are
        ' hidden; with no active drive every belt value shows "-".
        Dim drive As Drive = myFan.Drives.ActiveDrive
        ' These labels are paired by index with the texts array below, so both lists must keep the
        ' same order and length.
        Dim beltValues() As DevExpress.XtraEditors.LabelControl = {lblRecAirflowVariationValue, lblFanPulleyValue, lblMotorPulleyValue, lblBeltLengthValue, lblNumberOfBeltsValue, lblStaticBeltTensionValue, lblBeltDeflectionValue, lblBeltSpeedValue, lblBearingLifeValue, lblStartingTorqueValue}
        If drive Is Nothing Then
            For Each l As DevExpress.XtraEditors.LabelControl In beltValues
                l.Text = "-"
            Next
        Else
            ' The belts entry shows the count and its ratio to the theoretical count, so 3 belts
            ' against 2.4 gives "3 / 1.25"; bearing life shows the L10 and L50 hours separated by
            ' a slash.
            Dim texts() As String = {drive.Deviation.ToString("0.0") & " %", drive.FanPulleySize & " / " & drive.FanBush & " / " & myFan.FanShaft & " mm",
                                     drive.MotorPulleySize & " / " & drive.MotorBush & " / " & drive.Motor.Shaft & " mm", drive.PulleyType & " " & drive.BeltLength & " mm",
                                     drive.NumberBelts & " / " & (drive.NumberBelts / drive.TheoNumberBelts).ToString("0.00"), drive.StaticTension.ToString("0") & " N",
                                     drive.BeltDeflection.ToString("0.0") & " mm", drive.BeltSpeed.ToString("0.0") & " m/s",
                                     drive.OperatingHoursL10.ToString("0") & " / " & drive.OperatingHoursL50.ToString("0") & " h", drive.StartingTorque.ToString("0.0") & " Nm"}
            For k As Integer = 0 To beltValues.Length - 1
                beltValues(k).Text = texts(k)
            Next
        End If

        ' MaximumPower is treated as kW and converted to the selection's power unit before
        ' formatting, whereas SelectionPower above is passed to PowerToString directly.
        lblMaxAbsorbedPowerValue.Text = Conversion.PowerToString(Conversion.ChangePowerUnit(fan.MaximumPower, Constants.PowerUnit.pukW, info.PowerUnit), info.PowerUnit, True)
        lblMaxFanSpeedValue.Text = fan.MaximumSpeed & " rpm"
        lblTemperatureLimitsValue.Text = fan.MinimumTemperature & " - " & fan.MaximumTemperature & " " & Conversion.TemperatureUnitToString(info.Conditions.TemperatureUnit)

        ' Layout is suspended while the table is rebuilt and resumed afterwards, so the table lays
        ' out once rather than after each added control.
        tblSoundInfo.SuspendLayout()
        ' Clearing the controls and row styles and setting the row count back to one keeps the
        ' rows of an earlier fan or an earlier refresh out of the table.
        tblSoundInfo.Controls.Clear()
        tblSoundInfo.RowStyles.Clear()
        tblSoundInfo.RowCount = 1
        For Each row As String() In SoundRows()
            ' The first cell of each row is its caption, and the remaining cells are passed as
            ' that row's values.
            AddRowArray(tblSoundInfo, row(0), row.Skip(1).ToArray())
        Next
        tblSoundInfo.ResumeLayout()
    End Sub

    ''' <summary>The octave bands and the fan's inlet and outlet sound power levels (dB), with their totals.</summary>
    Private Function SoundRows() As List(Of String())
        ' The header has a caption cell and nine value cells: eight octave bands and Total,
        ' matching the eight band levels and the overall level added for each spectrum.
        Dim rows As New List(Of String()) From {New String() {"Hz", "63", "125", "250", "500", "1k", "2k", "4k", "8k", "Total"}}
        ' The inlet spectrum comes before the outlet spectrum, and a spectrum that is Nothing is
        ' skipped, so the list can hold only the header row.
        For Each spectrum As SoundSpectrum In New SoundSpectrum() {myFan.InletSpectrum, myFan.OutletSpectrum}
            If spectrum IsNot Nothing Then
                ' Bands 0 to 7 are read in order from 63 Hz to 8 kHz and rounded to whole dB, then
                ' Overall fills the Total cell, giving ten cells like the header.
                rows.Add(New String() {spectrum.Description & " Lw"}.Concat(Enumerable.Range(0, 8).Select(Function(b) spectrum.dB(b).ToString("0"))).Concat({spectrum.Overall.ToString("0")}).ToArray())
            End If
        Next
        Return rows
    End Function

    Private Sub btnErPCalculation_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnErPCalculation.ItemClick
        ' Shows the text that DataLayer.ShowErPDebug returns for the current fan in a message box.
        MessageBox.Show(DataLayer.ShowErPDebug(myFan))
    End Sub

    ''' <summary>The technical tab as a page: each shown row's caption and value.</summary>
    Private Sub btnSpecification_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSpecification.ItemClick
        ' The description is HTML-encoded so that characters such as < or & in it cannot break the
        ' markup.
        Dim html As New System.Text.StringBuilder("<html><body><h2>" & Net.WebUtility.HtmlEncode(myFan.FullDescription) & "</h2><table>")
        For row As Integer = 0 To tblTechInfo.RowCount - 1
            Dim caption As Control = tblTechInfo.GetControlFromPosition(0, row)
            Dim value As Control = tblTechInfo.GetControlFromPosition(1, row)
            ' A row is left out when it has no caption control or an empty caption, or when its
            ' row style height is zero; RowStyles must hold an entry for every row up to RowCount,
            ' or the index throws.
            If caption Is Nothing OrElse caption.Text = "" OrElse tblTechInfo.RowStyles(row).Height = 0 Then Continue For
            If value Is Nothing Then
                ' A caption with no control beside it in column 1 becomes a heading that spans
                ' both columns.
                html.Append("<tr><th colspan=""2"">" & Net.WebUtility.HtmlEncode(caption.Text) & "</th></tr>")
            Else
                ' In a WinForms label "&&" displays a single ampersand, so it is turned back into
                ' "&" before encoding.
                html.Append("<tr><td>" & Net.WebUtility.HtmlEncode(caption.Text.Replace("&&", "&")) & "</td><td>" & Net.WebUtility.HtmlEncode(value.Text) & "</td></tr>")
            End If
        Next
        ' Setting DocumentText replaces the whole page each time, and the specification tab is
        ' then brought forward.
        webSpecification.DocumentText = html.Append("</table></body></html>").ToString()
        tcTechScreen.SelectedTabPage = tpSpecification
    End Sub

#End Region

#Region "Drawing"

    Private Sub btnDrawing_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDrawing.ItemClick
        ' The drawing tab is opened even after the message, because the dimensions list may still
        ' have been filled.
        If Not PopulateDrawing() Then MessageBox.Show(dlgNoDrawingFound.Text)
        tcTechScreen.SelectedTabPage = tpDrawing
    End Sub

    ''' <summary>
    ''' Shows the fan's drawing (tDrawing) and its dimensions (tDimensions, one column each), looked
    ''' up as rptDrawing does. Returns whether a drawing file was found.
    ''' </summary>
    Private Function PopulateDrawing() As Boolean
        ' These defaults are what the two queries receive unless DrawingCriteria sets them.
        Dim FanPosition As String = "-", Load As String = "-", Arrangement As String = "-", Handing As String = "-", Category As String = "-"
        Dim SupportId As Integer = -1
        rptDrawing.DrawingCriteria(myFan, FanPosition, Load, Arrangement, Handing, Category, SupportId)

        ' The image is cleared first so that a failed lookup does not leave the previous fan's
        ' drawing on screen.
        imgDrawing.Image = Nothing
        Dim found As Boolean = False
        Using DrawingAdapter As New dbRALVOTROTableAdapters.tDrawingTableAdapter
            Using DrawingData As New dbRALVOTRO.tDrawingDataTable
                ' Only the first matching row is used.
                DrawingAdapter.FillByCriteria(DrawingData, myFan.FanGroupId, Category, myFan.Diameter, Handing, FanPosition, Arrangement)
                If DrawingData.Rows.Count > 0 Then
                    ' The file is looked for in a Drawings folder under the application's base
                    ' directory, and the row's file name is shown in the debug label even when the
                    ' file does not exist.
                    Dim file As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Drawings", DrawingData(0).fDrawing)
                    lblDrawingDebug.Text = DrawingData(0).fDrawing
                    ' found becomes True only when the file exists and has been loaded, not merely
                    ' when a row matched.
                    If IO.File.Exists(file) Then
                        imgDrawing.Load(file)
                        found = True
                    End If
                End If
            End Using
        End Using
        ' The file name label is visible only when the ShowDebug setting is on.
        lblDrawingDebug.Visible = My.Settings.ShowDebug

        ' For propeller fans the dimensions query is given the arrangement as its category, after
        ' the drawing query has already used the original category.
        If myFan.FanType = Constants.FanType.Propeller Then Category = Arrangement
        ' Columns and items are cleared first, so when nothing matches the list stays empty, which
        ' btnCopyDimensions checks.
        lstDimensions.Columns.Clear()
        lstDimensions.Items.Clear()
        Using DimensionsAdapter As New dbRALVOTROTableAdapters.tDimensionsTableAdapter
            Using DimensionsData As New dbRALVOTRO.tDimensionsDataTable
                ' This reads FrameSize from the active motor directly, so it needs the fan to have
                ' an active motor.
                DimensionsAdapter.FillByCriteria(DimensionsData, Category, myFan.Diameter, myFan.Motors.ActiveMotor.FrameSize, FanPosition, Load, myFan.FanDimensionId, SupportId, Arrangement)
                If DimensionsData.Count > 0 Then
                    For Each row As dbRALVOTRO.tDimensionsRow In DimensionsData
                        ' Each row gives one column, whose header is the row's key with every "$"
                        ' removed.
                        lstDimensions.Columns.Add(row.fKey.Replace("$", ""))
                    Next
                    ' A single item holds the values in row order, so cell k and column header k
                    ' come from the same row.
                    lstDimensions.Items.Add(New ListViewItem(DimensionsData.Select(Function(r) r.fValue).ToArray()))
                End If
            End Using
        End Using
        ' The result covers only the drawing image; the dimensions may have been filled while this
        ' returns False.
        Return found
    End Function

#End Region

#Region "Drives"

    Private Sub btnDrives_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDrives.ItemClick
        tcTechScreen.SelectedTabPage = tpDrives
    End Sub

    ''' <summary>Empties the drive list and the drive details of the previous fan.</summary>
    Private Sub ClearDrives()
        ' Only the form's drives field and the grid are cleared; the fan's own Drives collection
        ' is left as it was.
        drives = Nothing
        gcDrives.DataSource = Nothing
        ' These are the same boxes, in the same list, that ShowDrive fills.
        For Each box As DevExpress.XtraEditors.TextEdit In DriveDetailBoxes()
            box.Text = ""
        Next
    End Sub

    ''' <summary>The drive options of a new fan: any belt profile, the motor poles of the settings, the fan's bearing load, standard centres and starting times.</summary>
    Private Sub LoadDriveDefaults()
        ' All four belt profile boxes start unchecked, which btnSelectDrives passes on as False
        ' for each profile.
        chkSPZ.Checked = False : chkSPA.Checked = False : chkSPB.Checked = False : chkSPC.Checked = False
        chk2Pole.Checked = My.Settings.Motor2Pole : chk4Pole.Checked = My.Settings.Motor4Pole
        chk6Pole.Checked = My.Settings.Motor6Pole : chk8Pole.Checked = My.Settings.Motor8Pole
        ' The bearing option follows the selection's bearing load, and any value other than Light,
        ' Heavy or Extra checks Medium.
        Select Case CType(myFan.SelectionInformation, RALVOTROSelectionInformation).Bearing
            Case Constants.BearingLoad.Light : chkLight.Checked = True
            Case Constants.BearingLoad.Heavy : chkHeavy.Checked = True
            Case Constants.BearingLoad.Extra : chkExtraHeavy.Checked = True
            Case Else : chkMedium.Checked = True
        End Select
        ' With the standard options checked, btnSelectDrives sends 0 for the distance and the
        ' starting time.
        chkDistance.Checked = True
        txtUserDistance.Text = ""
        chkStandardTimes.Checked = True
        txtUserMotorStarting.Text = ""
        calRecommendedLife.Text = ""
        txtRecommendedLife.Text = ""
    End Sub

    ''' <summary>
    ''' ShowDrive writes its values to these boxes by index, so this order must match the order of
    ''' its values array.
    ''' </summary>
    Private Function DriveDetailBoxes() As DevExpress.XtraEditors.TextEdit()
        Return {txtFanSpeed, txtRequiredRatio, txtActualRatio, txtResultantSpeed, txtBeltDeflection, txtStaticBeltTension, txtBeltSpeed, txtFanShaft, txtFanBush, txtMotorShaft, txtMotorBush,
                txtFanStartingTorque, txtMotorStartingTorque, txtRequiredDuty, txtActualDuty, txtRequiredPower, txtActualPower, txtDimensions}
    End Function

    ''' <summary>Lists the belt drives for the fan and its motor with the options chosen; the first becomes the fan's drive.</summary>
    Private Sub btnSelectDrives_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectDrives.Click
        Dim info As RALVOTROSelectionInformation = myFan.SelectionInformation
        ' Only positions W and Z go on to a drive selection; any other position shows a message
        ' and nothing is selected.
        If info.Position <> Constants.MotorPosition.W And info.Position <> Constants.MotorPosition.Z Then
            MessageBox.Show(dlgPleaseSelectAMotorPosition.Text)
            Return
        End If
        Dim information As New DriveInformation With {
            .SPZ = chkSPZ.Checked, .SPA = chkSPA.Checked, .SPB = chkSPB.Checked, .SPC = chkSPC.Checked,
            .Pole2 = chk2Pole.Checked, .Pole4 = chk4Pole.Checked, .Pole6 = chk6Pole.Checked, .Pole8 = chk8Pole.Checked,
            .BearingLoad = If(chkLight.Checked, Constants.BearingLoad.Light, If(chkHeavy.Checked, Constants.BearingLoad.Heavy, If(chkExtraHeavy.Checked, Constants.BearingLoad.Extra, Constants.BearingLoad.Medium))),
            .Distance = If(chkUserSpecify.Checked, CSng(Val(txtUserDistance.Text)), 0),
            .StartTime = If(chkUserMotorStarting.Checked, CSng(Val(txtUserMotorStarting.Text)), 0),
            .L10_Life = CSng(Val(calRecommendedLife.Text)), .L50_Life = CSng(Val(txtRecommendedLife.Text)),
            .FanHanding = info.Handing, .MotorPosition = info.Position, .FanArrangement = info.Arrangement}

        Dim dl As New DataLayer()
        ' A new SqliteConnection is built from the connection string for each selection and handed
        ' to DriveSelection, whose results are then read from myFan.Drives.
        dl.DriveSelection(myFan, New Mono.Data.Sqlite.SqliteConnection(Global.Drabetec.Cheetah2.ObnoNia.My.MySettings.Default.ConnectionString), information)
        drives = myFan.Drives
        ' The data source is cleared before it is set, so the grid rebinds and shows the new
        ' contents even if the same list object comes back.
        gcDrives.DataSource = Nothing
        gcDrives.DataSource = drives.List
        ' With no drives the rejection text explains why; otherwise the active drive is shown in
        ' the details.
        If drives.Count = 0 Then
            MessageBox.Show(drives.RejectionString)
        Else
            ShowDrive(drives.ActiveDrive)
        End If
    End Sub

    ''' <summary>A double-click on a drive makes it the fan's drive.</summary>
    Private Sub gvDrives_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvDrives.DoubleClick
        ' TryCast gives Nothing when no drive row is focused, for example when the double-click
        ' lands on an empty grid.
        Dim drive As Drive = TryCast(gvDrives.GetFocusedRow(), Drive)
        If drive Is Nothing Then
            MessageBox.Show(dlgPleaseSelectDrive.Text)
            Return
        End If
        ' drives holds what btnSelectDrives took from myFan.Drives, and the chosen drive is then
        ' shown.
        drives.ActiveDrive = drive
        ShowDrive(drive)
    End Sub

    ''' <summary>Shows a drive in the details and on the technical tab.</summary>
    Private Sub ShowDrive(ByVal drive As Drive)
        ' These values pair by index with DriveDetailBoxes; the actual power is the rated power
        ' times the belt count, so 4.20 with 3 belts gives "12.60".
        Dim values() As String = {drive.FanSpeed.ToString("0"), drive.RequiredSpeedRatio.ToString("0.000"), drive.ActualSpeedRatio.ToString("0.000"), drive.ActualFanSpeed.ToString("0"),
                                  drive.BeltDeflection.ToString("0.0"), drive.StaticTension.ToString("0"), drive.BeltSpeed.ToString("0.0"), myFan.FanShaft.ToString(), drive.FanBush.ToString(),
                                  drive.Motor.Shaft.ToString(), drive.MotorBush.ToString(), drive.StartingTorque.ToString("0.0"), drive.STMotor.ToString("0.0"),
                                  drive.TheoNumberBelts.ToString("0.00"), drive.NumberBelts.ToString(), drive.RatedPower.ToString("0.00"), (drive.RatedPower * drive.NumberBelts).ToString("0.00"),
                                  drive.ActualCentres.ToString("0")}
        Dim boxes() As DevExpress.XtraEditors.TextEdit = DriveDetailBoxes()
        For k As Integer = 0 To boxes.Length - 1
            boxes(k).Text = values(k)
        Next
        ' The technical tab is refreshed so that its belt drive values show the drive just chosen.
        UpdateFanTechnical()
    End Sub

#End Region

#Region "Isolators"

    Private Sub btnIsolator_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnIsolator.ItemClick
        ' The isolator values are shown before the tab opens, so it always shows the current
        ' selection or empty grids.
        ShowIsolators()
        tcTechScreen.SelectedTabPage = tpIsolator
    End Sub

    ''' <summary>
    ''' Selects the isolators: points A-D with their loads and deflections, and the model at each
    ''' point. With user defined changes the weights and base length typed are used.
    ''' </summary>
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        Dim information As New IsolatorInformation
        ' With user changes on, the fan's existing isolator information is the starting point, so
        ' values not set here carry over; otherwise a new IsolatorInformation is used.
        If chkMakeUserChanges.Checked AndAlso myFan.Isolators IsNot Nothing Then information = myFan.Isolators.IsolatorInformation
        information.RequiredEfficiency = CInt(Val(txtRequiredEfficiency.Text))
        ' The first checked height among 155, 145 and 120 is used, and 95 when none of those is
        ' checked.
        information.RequiredFreeHeight = If(chk155.Checked, 155, If(chk145.Checked, 145, If(chk120.Checked, 120, 95)))
        information.UserDefinedChanges = chkMakeUserChanges.Checked
        information.UseStandardIsolatorPositions = chkUseIsolatedPositions.Checked
        If information.UserDefinedChanges Then
            ' Val gives 0 for text that is not numeric, and CInt then rounds half to even, so
            ' "12.5" becomes 12 and "13.5" becomes 14.
            information.WeightBareFan = CInt(Val(txtWeightBareFan.Text))
            information.WeightMotor = CInt(Val(txtWeightMotor.Text))
            information.WeightFanPulley = CInt(Val(txtWeightFanPulley.Text))
            information.WeightMotorPulley = CInt(Val(txtWeightMotorPulley.Text))
            information.WeightFanBase = CSng(Val(txtWeightFanBase.Text))
            information.BaseLength = CInt(Val(txtBaseLength.Text))
            ' Point C's X position is set equal to the base length typed.
            information.PointXPtC = information.BaseLength
        End If
        Dim dl As New DataLayer()
        ' A new connection is built for the selection, and ShowIsolators then reads the outcome
        ' from myFan.Isolators.
        dl.IsolatorSelection(myFan, New Mono.Data.Sqlite.SqliteConnection(Global.Drabetec.Cheetah2.ObnoNia.My.MySettings.Default.ConnectionString), information)
        ShowIsolators()
    End Sub

    ''' <summary>Shows the fan's isolator selection: the points grid, the isolator grid and the values they rest on.</summary>
    Private Sub ShowIsolators()
        Dim isolators As Isolators = myFan.Isolators
        ' The one list is split by type: IsolatorSP entries fill the isolator grid and all others
        ' fill the points grid.
        gcPoints.DataSource = If(isolators Is Nothing, Nothing, isolators.List.Where(Function(i) Not TypeOf i Is IsolatorSP).ToList())
        gcIsolator.DataSource = If(isolators Is Nothing, Nothing, isolators.List.OfType(Of IsolatorSP)().ToList())
        ' Export is enabled only when a selection exists, matching the check in btnExport_Click.
        btnExport.Enabled = isolators IsNot Nothing
        Dim motor As RALVOTROMotor = TryCast(myFan.Motors.ActiveMotor, RALVOTROMotor)
        txtIsolatorFanSpeed.Text = myFan.SelectionSpeed.ToString("0")
        txtIsolatorMotorSpeed.Text = If(motor Is Nothing, "-", motor.RatedSpeed.ToString())
        txtIsolatorMotorFrame.Text = If(motor Is Nothing, "-", motor.Description)
        ' Without a selection the weight boxes keep whatever they already held.
        If isolators Is Nothing Then Return
        With isolators.IsolatorInformation
            ' The boxes are filled from the information that was used, so after user changes they
            ' show the typed values as the selection read them.
            txtBaseLength.Text = .BaseLength.ToString()
            txtWeightBareFan.Text = .WeightBareFan.ToString()
            txtWeightMotor.Text = .WeightMotor.ToString()
            txtWeightFanPulley.Text = .WeightFanPulley.ToString()
            txtWeightMotorPulley.Text = .WeightMotorPulley.ToString()
            txtWeightFanBase.Text = .WeightFanBase.ToString("0")
        End With
        ' These four values come from the isolator selection itself rather than from the boxes
        ' above.
        txtTotalWeight.Text = isolators.FanSupportBaseWeight_Wsb.ToString("0")
        txtDaa.Text = isolators.DistanceCLFanMotor_Daa.ToString("0")
        txtDisturbingFreq.Text = isolators.DisturbingFrequency.ToString("0.0")
        txtMinDeflection.Text = isolators.MinimumDeflection.ToString("0.0")
    End Sub

    ''' <summary>Saves the isolator selection (points, then isolators) as a CSV file.</summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        If myFan.Isolators Is Nothing Then Return
        ' The suggested file name is the SKU followed by " isolators.csv".
        Using dialog As New SaveFileDialog With {.Filter = "CSV (*.csv)|*.csv", .FileName = myFan.SKU & " isolators.csv"}
            If dialog.ShowDialog() <> DialogResult.OK Then Return
            Dim lines As New List(Of String) From {"Point,Pt A,Pt B,Pt C,Pt D,Units"}
            ' Each list entry becomes one line of six fields in the header's order, written in the
            ' order the list holds them.
            lines.AddRange(myFan.Isolators.List.Select(Function(i) String.Join(",", {i.IsolatorText, i.PtA, i.PtB, i.PtC, i.PtD, i.IsolatorUnits})))
            ' WriteAllLines replaces any existing file at the chosen path.
            IO.File.WriteAllLines(dialog.FileName, lines)
        End Using
    End Sub

#End Region

#Region "Copy to clipboard"

    ''' <summary>
    ''' The fan as one row of the clipboard columns (the order of ClipboardHeadings, or all of
    ''' them); with UseClipboardSelections only the columns of ClipboardSelections, and with
    ''' CopyHeadingsToClipboard a row of headings first. Columns are tab separated.
    ''' </summary>
    Private Sub btnCopyTechnical_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCopyTechnical.ItemClick
        Dim fan As Drabetec.Cheetah2.Fan = myFan
        Dim info As RALVOTROSelectionInformation = myFan.SelectionInformation
        Dim motor As RALVOTROMotor = TryCast(fan.Motors.ActiveMotor, RALVOTROMotor)
        ' The keys double as column headings that are matched against the saved settings, and a
        ' saved heading that is not among these keys is dropped below.
        Dim values As New Dictionary(Of String, String) From {
            {"Fan Type", myFan.FullDescription}, {"Fan Ref", info.Reference}, {"Product Code", myFan.SKU},
            {"Fan Speed in RPM", fan.SelectionSpeed.ToString("0")}, {"Sound Level", fan.SelectiondB.ToString("0") & " dB(A)"},
            {"Rated Power", If(motor Is Nothing, "-", Conversion.PowerToString(Conversion.ChangePowerUnit(motor.RatedPower, Constants.PowerUnit.pukW, info.PowerUnit), info.PowerUnit, True))},
            {"Absorbed Power", Conversion.PowerToString(fan.SelectionPower, info.PowerUnit, True)},
            {"Fan Total Efficiency", fan.SelectionTotalEfficiency.ToString("0.0") & " %"},
            {"Motor Frame", If(motor Is Nothing, "-", motor.Description)},
            {"Electrical Details", If(motor Is Nothing, "-", motor.Phase & " ph " & info.MotorVoltage & " V " & motor.RatedHertz & " Hz " & motor.Poles & " pole")},
            {"Requested Flow", Conversion.VolumeToString(info.Volume, info.VolumeUnit, True)}}
        ' Without a saved column list every column is listed and chosen (as Configuration shows it).
        Dim columns As IEnumerable(Of String) = If(My.Settings.ClipboardHeadings Is Nothing, values.Keys, My.Settings.ClipboardHeadings.Cast(Of String)())
        ' The selections filter applies only when a saved heading list exists; if there is no
        ' ClipboardSelections collection, no column passes and the copied text is empty.
        If My.Settings.UseClipboardSelections AndAlso My.Settings.ClipboardHeadings IsNot Nothing Then
            columns = columns.Where(Function(c) My.Settings.ClipboardSelections IsNot Nothing AndAlso My.Settings.ClipboardSelections.Contains(c))
        End If
        ' ToList fixes the order once, so the heading row and the value row use the same columns;
        ' saved headings "Fan Ref", "Other" and "Product Code" give Fan Ref then Product Code.
        columns = columns.Where(Function(c) values.ContainsKey(c)).ToList()
        Dim text As String = String.Join(vbTab, columns.Select(Function(c) values(c)))
        ' The headings line comes first, followed by a CRLF and the values line.
        If My.Settings.CopyHeadingsToClipboard Then text = String.Join(vbTab, columns) & vbCrLf & text
        Clipboard.SetText(text)
        MessageBox.Show(dlgTechCopied.Text)
    End Sub

    Private Sub btnCopyChart_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCopyChart.ItemClick
        ' The image copied is the whole chart pane as drawn.
        Clipboard.SetImage(chtPerformance.MasterPane.GetImage())
        MessageBox.Show(dlgPerfChtCopied.Text)
    End Sub

    Private Sub btnCopyDrawing_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCopyDrawing.ItemClick
        ' The drawing is reloaded for the current fan, and nothing is copied when its file was not
        ' found.
        If Not PopulateDrawing() Then
            MessageBox.Show(dlgNoDrawingFound.Text)
            Return
        End If
        ' The image is copied into a new Bitmap of the same size, which is what the clipboard
        ' receives.
        Clipboard.SetImage(New Bitmap(imgDrawing.Image, imgDrawing.Image.Size))
        MessageBox.Show(dlgDrawingCopied.Text)
    End Sub

    ''' <summary>The dimensions as two tab separated rows: the keys, then their values.</summary>
    Private Sub btnCopyDimensions_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCopyDimensions.ItemClick
        ' The result is ignored because dimensions can exist without a drawing file, so only an
        ' empty list stops the copy.
        PopulateDrawing()
        If lstDimensions.Items.Count = 0 Then
            MessageBox.Show(dlgNoDrawingFound.Text)
            Return
        End If
        ' A ListViewItem's first subitem is its own text, so the values row lines up with the
        ' column headers.
        Clipboard.SetText(String.Join(vbTab, lstDimensions.Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Text)) & vbCrLf &
                          String.Join(vbTab, lstDimensions.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text)))
        MessageBox.Show(dlgDimensionsCopied.Text)
    End Sub

    ''' <summary>The points of the selected curve at the fan's speed and conditions, one tab separated row each, in the selection's units.</summary>
    Private Sub btnCopyPerformancePoints_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCopyPerformancePoints.ItemClick
        Dim fan As Drabetec.Cheetah2.Fan = myFan
        Dim info As Drabetec.Cheetah2.SelectionInformation = fan.SelectionInformation
        ' Pressure and Power are indexed by the same k as Volume, so each of them must hold at
        ' least as many points as Volume.
        Dim curve As Curve = fan.Curves.SelectedCurve
        Dim lines As New List(Of String) From {"Volume (" & Conversion.VolumeUnitToString(info.VolumeUnit) & ")" & vbTab & "Pressure (" & Conversion.PressureUnitToString(info.PressureUnit) & ")" & vbTab &
                                               "Power (" & Conversion.PowerUnitToString(info.PowerUnit) & ")" & vbTab & "Efficiency (%)"}
        For k As Integer = 0 To curve.Volume.Length - 1
            Dim volume As Double = curve.Volume(k), pressure As Double = curve.Pressure(k), power As Double = curve.Power(k), efficiency As Double, dynamic As Double
            ' The raw curve point is passed to ScalePerformance with the fan, and the line below
            ' writes whatever volume, pressure, power and efficiency then hold; dynamic is not
            ' written.
            Drabetec.Cheetah2.Tools.Charting.ScalePerformance(fan, curve, volume, pressure, power, efficiency, dynamic)
            ' Volume is converted from m³/s using the selection's conditions, pressure from Pa and
            ' power from kW, each to the selection's unit; efficiency is written as a bare number
            ' with one decimal.
            lines.Add(String.Join(vbTab, Conversion.VolumeToString(Conversion.ChangeVolumeUnit(volume, Constants.VolumeUnit.vuM3S, info.VolumeUnit, Constants.VolumeType.vtActual, Constants.VolumeType.vtActual, info.Conditions), info.VolumeUnit),
                                  Conversion.PressureToString(Conversion.ChangePressureUnit(pressure, Constants.PressureUnit.puPa, info.PressureUnit), info.PressureUnit),
                                  Conversion.PowerToString(Conversion.ChangePowerUnit(power, Constants.PowerUnit.pukW, info.PowerUnit), info.PowerUnit), efficiency.ToString("0.0")))
        Next
        ' The header line comes first, and the lines are joined with CRLF.
        Clipboard.SetText(String.Join(vbCrLf, lines))
        MessageBox.Show(dlgPerformancePointsCopied.Text)
    End Sub

    ''' <summary>The sound spectra as on the technical tab, tab separated.</summary>
    Private Sub btnCopySpectrum_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCopySpectrum.ItemClick
        ' The rows are the same ones the technical tab shows, so a missing spectrum also has no
        ' row here.
        Clipboard.SetText(String.Join(vbCrLf, SoundRows().Select(Function(r) String.Join(vbTab, r))))
        MessageBox.Show(dlgSoundLevelsCopied.Text)
    End Sub

#End Region

End Class
