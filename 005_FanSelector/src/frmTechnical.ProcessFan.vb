' Fills the technical screen for one selected fan. ProcessFan drives the sequence: it stores the
' fan in myFan, picks the chart type and efficiency basis from the fan type, then lets
' SetChartOptionsByChartType apply colours for that chart type before the chart is drawn. It then
' enables or hides the toolbar buttons and chart selectors, resets the drives and picks an
' isolator drawing from the handing and motor position. AddRowArray appends label rows to a table
' layout, and LayoutRangeVisible collapses or restores rows of tblTechInfo.
Partial Public Class frmTechnical
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes into row RowCount - 1 and then increments RowCount, so each call fills the current
    ''' last row and opens the next one. For example, with RowCount 3, key "Speed" and values
    ''' {"1450", "rpm"}, the labels go to (0,2), (1,2) and (2,2), and RowCount becomes 4. A key with
    ''' no values becomes a small-font heading spanning every column.
    ''' </summary>
    Private Sub AddRowArray(ByRef table As TableLayoutPanel, ByVal key As String, ByVal value() As String)
        Dim cell As System.Windows.Forms.Label

        ' One fixed 14-unit row style is added per call, keeping the style count in step with the
        ' rows this method adds.
        table.RowStyles.Add(New System.Windows.Forms.RowStyle(SizeType.Absolute, 14.0!))

        If Not (key Is Nothing) Then
            cell = New Label
            cell.Text = key
            cell.AutoSize = True
            table.Controls.Add(cell, 0, table.RowCount - 1)

            If value Is Nothing Then
                cell.Font = New System.Drawing.Font("Tahoma", 6.5!)
                table.SetColumnSpan(cell, table.ColumnCount)
            Else
                cell.Font = New System.Drawing.Font("Tahoma", 8.25!)
            End If
        End If

        If Not (value Is Nothing) Then
            ' Value X goes to column X + 1 because column 0 is reserved for the key, even when key
            ' is Nothing.
            For X As Integer = 0 To value.Length - 1
                cell = New Label
                cell.Text = value(X)
                cell.AutoSize = True
                table.Controls.Add(cell, X + 1, table.RowCount - 1)
            Next
        End If
        table.RowCount += 1
    End Sub

    ''' <summary>
    ''' Reads the ChartType already stored in Fan.ChartOptions, so it must run after the chart type
    ''' is chosen; it overwrites colours set earlier. OEMEurope gets red power, system and selection
    ''' colours and a blue efficiency curve. Every other chart type gets dashed white min/max WOV
    ''' curves, dark blue power, green efficiency and SFP, and no pitch angle labels.
    ''' </summary>
    Public Shared Sub SetChartOptionsByChartType(ByVal Fan As Drabetec.Cheetah2.Fan)
        With Fan.ChartOptions
            Select Case Fan.ChartOptions.ChartType
                Case Drabetec.Cheetah2.Constants.ChartType.OEMEurope
                    .ColorPressure = Color.FromArgb(0, 0, 0)
                    .ColorPower = Color.FromArgb(255, 0, 0)
                    .ColorInputPower = Color.FromArgb(255, 0, 0)
                    .ColorSystem = Color.FromArgb(255, 0, 0)

                    .ColorEfficiency = Color.FromArgb(20, 125, 185)
                    .ColorSelected = Color.FromArgb(255, 0, 0)
                    .ColorDutyPointSelected = Color.FromArgb(255, 0, 0)
                    .ColorDutyPointRequested = Color.FromArgb(0, 0, 0)

                Case Else
                    .ShowMinimumMaximumWOVCurves = True
                    .ColorWOV = Color.White
                    .DashOffWOV = 5
                    .DashOnWOV = 5

                    .ColorPressure = Color.FromArgb(0, 0, 0)
                    .ColorPower = Color.FromArgb(0, 0, 139)
                    .ColorInputPower = Color.FromArgb(0, 0, 139)
                    .ColorEfficiency = Color.FromArgb(0, 128, 0)
                    .ColorSFP = Color.FromArgb(0, 128, 0)
                    .ColorWOV = Color.White

                    .LimitSFPByMinumumVolume = True
                    .ShowDynamicPressureCurve = False

                    .ColorDutyPointSelected = Color.FromArgb(255, 0, 0)
                    .ColorDutyPointRequested = Color.FromArgb(0, 0, 0)
                    ' Alpha is 0, so the selected-curve colour is fully transparent white.
                    .ColorSelected = Color.FromArgb(0, 255, 255, 255)

                    .ColorSystem = Color.FromArgb(255, 0, 0)

                    .ShowPitchAngleLabels = False
                    ' Both label flags end up False, because the all-curves flag copies the value
                    ' just set.
                    .ShowPitchAngleLabelsAllCurves = .ShowPitchAngleLabels
            End Select
        End With
    End Sub

    Public Sub ProcessFan(ByVal Fan As Drabetec.Cheetah2.ObnoNia.RALVOTROFan)
        Dim SelectionInformation As Drabetec.Cheetah2.ObnoNia.RALVOTROSelectionInformation
        Dim ChartOptions As Drabetec.Cheetah2.ChartOptions
        ' myFan is assigned before UpdateFanTechnical, ClearDrives and LoadDriveDefaults run, so
        ' anything they read from myFan refers to this fan.
        myFan = Fan

        UpdateFanTechnical()

        ChartOptions = myFan.ChartOptions

        ' Margins and shading are set for every fan type before the type-specific choices below.
        ChartOptions.MinSpaceRight = 30
        ChartOptions.MinSpace = 60
        ChartOptions.ShowShadedArea = True
        ChartOptions.ShadedAreaColor = Color.FromArgb(220, 220, 220)

        Select Case myFan.FanType
            Case Drabetec.Cheetah2.Constants.FanType.Jet
                ChartOptions.ChartType = Drabetec.Cheetah2.Constants.ChartType.STP_WOV
                ChartOptions.EfficiencyType = Drabetec.Cheetah2.Constants.PressureType.Total
                ChartOptions.LangEfficiencyAxis = "Total Efficiency"
            ' TPT_WOV lands in the Case Else of SetChartOptionsByChartType, so most of these
            ' colours and WOV settings are set again there. The metric scale and static efficiency
            ' are only set here.
            Case Drabetec.Cheetah2.Constants.FanType.TubeAxial, Drabetec.Cheetah2.Constants.FanType.VaneAxial
                ChartOptions.ScaleType = Drabetec.Cheetah2.Constants.ScaleType.Metric
                ChartOptions.ChartType = Drabetec.Cheetah2.Constants.ChartType.TPT_WOV
                ChartOptions.EfficiencyType = Drabetec.Cheetah2.Constants.PressureType.Static
                ChartOptions.LangEfficiencyAxis = "Static Efficiency"

                ChartOptions.ShowMinimumMaximumWOVCurves = True
                ChartOptions.ColorWOV = Color.White
                ChartOptions.DashOffWOV = 5
                ChartOptions.DashOnWOV = 5

                ChartOptions.ColorPressure = Color.FromArgb(0, 0, 0)
                ChartOptions.ColorPower = Color.FromArgb(0, 0, 139)
                ChartOptions.ColorInputPower = Color.FromArgb(0, 0, 139)
                ChartOptions.ColorEfficiency = Color.FromArgb(0, 128, 0)
                ChartOptions.ColorSFP = Color.FromArgb(0, 128, 0)
                ChartOptions.ColorWOV = Color.White
                ChartOptions.LimitSFPByMinumumVolume = True
                ChartOptions.ShowPitchAngleLabels = False
                ChartOptions.ShowDynamicPressureCurve = False
            Case Else
                ' Fan types other than Jet, TubeAxial and VaneAxial take the chart type from the
                ' saved integer setting, cast to the enum without a range check.
                myFan.ChartOptions.ChartType = CType(My.Settings.ChartType, Drabetec.Cheetah2.Constants.ChartType)
                myFan.ChartOptions.EfficiencyType = Drabetec.Cheetah2.Constants.PressureType.Total
                myFan.ChartOptions.LangEfficiencyAxis = "Total Efficiency"
        End Select

        ' Must follow the Select above, because the colours depend on the chart type chosen there.
        SetChartOptionsByChartType(myFan)
        ChartOptions = Nothing
        ' Draws the configured fan into chtPerformance only after all chart options are in place.
        Call Drabetec.Cheetah2.Tools.Charting.CreateGraph(Me.chtPerformance, myFan, Nothing)


        ' Fan types outside these two cases leave the buttons and chart selectors as they already
        ' were.
        Select Case Fan.FanType
            Case Drabetec.Cheetah2.Constants.FanType.Axial, Drabetec.Cheetah2.Constants.FanType.TubeAxial, Drabetec.Cheetah2.Constants.FanType.VaneAxial, Drabetec.Cheetah2.Constants.FanType.Centrifugal
                ' Drive and isolator options apply only to belt-driven fans.
                If Fan.SelectionInformation.DriveType = Drabetec.Cheetah2.Constants.DriveType.Belt Then
                    btnDrives.Enabled = True
                    btnIsolator.Enabled = True
                Else
                    btnDrives.Enabled = False
                    btnIsolator.Enabled = False
                End If
                btnSound.Enabled = True
                ' Whether the chart type and scale selectors are shown follows the licence's
                ' AllowChangeChartType tag.
                Me.cmbChartType.Visible = (frmMain.Licence.Tag("AllowChangeChartType").AsBoolean(True))
                Me.cmbChartScale.Visible = (frmMain.Licence.Tag("AllowChangeChartType").AsBoolean(True))

                ' Chart types other than these three leave the combo's current selection
                ' unchanged.
                Select Case myFan.ChartOptions.ChartType
                    Case Drabetec.Cheetah2.Constants.ChartType.STP_WOV : Me.cmbChartType.SelectedIndex = 0
                    Case Drabetec.Cheetah2.Constants.ChartType.TPT_WOV : Me.cmbChartType.SelectedIndex = 1
                    Case Drabetec.Cheetah2.Constants.ChartType.OEMEurope : Me.cmbChartType.SelectedIndex = 2
                End Select

                ' The scale combo index is the ScaleType enum's integer value, so the combo's item
                ' order must match the enum's order.
                Me.cmbChartScale.SelectedIndex = CInt(myFan.ChartOptions.ScaleType)

                ' Handlers are attached only after the initial SelectedIndex values are set, so
                ' filling the combos does not run them.
                AddHandler cmbChartType.SelectedIndexChanged, AddressOf cmbChartType_SelectedIndexChanged
                AddHandler cmbChartScale.SelectedIndexChanged, AddressOf cmbChartScale_SelectedIndexChanged


                Me.chkShowSelectedPitchangleOnly.Visible = False
            Case Drabetec.Cheetah2.Constants.FanType.Jet
                btnSound.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                btnDrives.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                btnIsolator.Visibility = DevExpress.XtraBars.BarItemVisibility.Never


                Me.cmbChartType.Visible = False
                Me.cmbChartScale.Visible = False
                ' The checkbox appears only when the fan has more than one curve; for example, 3
                ' curves shows it and 1 curve hides it.
                Me.chkShowSelectedPitchangleOnly.Visible = (myFan.Curves.Count > 1)
        End Select


        ' Drives are cleared before defaults are loaded, so the defaults are not mixed with a
        ' previous fan's drives.
        ClearDrives()
        LoadDriveDefaults()

        ' CType throws InvalidCastException if the selection information is of another type.
        SelectionInformation = CType(myFan.SelectionInformation, Drabetec.Cheetah2.ObnoNia.RALVOTROSelectionInformation)

        ' These handings, plus the two vertical/horizontal handings with the motor on top, use the
        ' first drawing. The next block covers the underslung and down-blast cases. A handing
        ' matching neither block, or a missing file, leaves imgIsolator unchanged.
        If SelectionInformation.Handing = Drabetec.Cheetah2.Constants.FanHanding.InletAxialAndDischargeHorizontal Or SelectionInformation.Handing = Drabetec.Cheetah2.Constants.FanHanding.UpBlastHorizontal Or SelectionInformation.Handing = Drabetec.Cheetah2.Constants.FanHanding.DiffuserHorizontal Or (SelectionInformation.Handing = Drabetec.Cheetah2.Constants.FanHanding.InVerticalOutHorizontal And SelectionInformation.Position = Drabetec.Cheetah2.Constants.MotorPosition.Top) Or (SelectionInformation.Handing = Drabetec.Cheetah2.Constants.FanHanding.InHorizontalOutVertical And SelectionInformation.Position = Drabetec.Cheetah2.Constants.MotorPosition.Top) Then
            ' The file is checked first, so a missing drawing simply leaves the previous image in
            ' place.
            If System.IO.File.Exists(System.AppDomain.CurrentDomain.BaseDirectory & "/Drawings/" & "didw-1.wmf") Then
                imgIsolator.ImageLocation = System.AppDomain.CurrentDomain.BaseDirectory & "/Drawings/" & "didw-1.wmf"
                imgIsolator.SizeMode = PictureBoxSizeMode.Zoom
            End If
        End If

        If SelectionInformation.Handing = Drabetec.Cheetah2.Constants.FanHanding.DownBlastHorizontal Or SelectionInformation.Handing = Drabetec.Cheetah2.Constants.FanHanding.InletHorizontalAndDischargeAxial Or (SelectionInformation.Handing = Drabetec.Cheetah2.Constants.FanHanding.InHorizontalOutVertical And SelectionInformation.Position = Drabetec.Cheetah2.Constants.MotorPosition.Underslung) Or (SelectionInformation.Handing = Drabetec.Cheetah2.Constants.FanHanding.InVerticalOutHorizontal And SelectionInformation.Position = Drabetec.Cheetah2.Constants.MotorPosition.Underslung) Then
            If System.IO.File.Exists(System.AppDomain.CurrentDomain.BaseDirectory & "/Drawings/" & "didw-2.wmf") Then
                imgIsolator.ImageLocation = System.AppDomain.CurrentDomain.BaseDirectory & "/Drawings/" & "didw-2.wmf"
                imgIsolator.SizeMode = PictureBoxSizeMode.Zoom
            End If
        End If
        ' The technical-info tab is selected last, after all content has been prepared.
        Me.tcTechScreen.SelectedTabPage = tpTechInfo
    End Sub

    ''' <summary>
    ''' Sets each row from StartRow to EndRow to height 0, or to Height when Visible is True, and
    ''' shows or hides the controls in columns 0 and 1. EndRow 0 means only StartRow is affected.
    ''' For example, LayoutRangeVisible(4) hides row 4, and LayoutRangeVisible(4, 6, True) shows
    ''' rows 4 to 6 at 22 units.
    ''' </summary>
    Public Sub LayoutRangeVisible(ByVal StartRow As Integer, Optional ByVal EndRow As Integer = 0, Optional ByVal Visible As Boolean = False, Optional ByVal Height As Integer = 22)
        ' The Finally block resumes layout even if an index past the table's row styles throws.
        Try
            tblTechInfo.SuspendLayout()
            Dim rowHeight As Integer = 0
            If Visible Then rowHeight = Height
            If EndRow = 0 Then EndRow = StartRow
            For X As Integer = StartRow To EndRow
                tblTechInfo.RowStyles(X).Height = rowHeight
                Dim keyCell As Control = tblTechInfo.GetControlFromPosition(0, X)
                Dim valueCell As Control = tblTechInfo.GetControlFromPosition(1, X)
                ' Positions with no control are skipped, and controls in columns beyond 1 are left
                ' untouched.
                If Not (keyCell Is Nothing) Then keyCell.Visible = Visible
                If Not (valueCell Is Nothing) Then valueCell.Visible = Visible
            Next
        Finally
            tblTechInfo.ResumeLayout()
        End Try
    End Sub

End Class
