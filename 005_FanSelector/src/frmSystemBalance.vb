' Lets a user pick a fan by group, size and style, enter a duty of volume and pressure (optionally
' at a fixed speed), and run an aerodynamic selection on SystemBalance.BaseFan, writing power,
' speed, efficiency and system constant back into the form. Charting.CreateGraph draws the base
' chart from the base fan. RefreshInterestPoints then overlays, for the base fan and each interest
' point, a duty marker, a system curve P = kQ² and the fan's volume–pressure line, each found
' again later by a tag built from the fan's Guid. The load chain GetFanGroups → GetFanSizes →
' GetFanStyles → SelectFan replaces BaseFan, then redraws through ddlFanStyle_EditValueChanged.
' Dragging a duty marker changes that fan's duty within the lock check boxes, reselects it and
' redraws its curves. One Conditions object is handed to every fan, so the density dialog
' reselects them all.
Imports Drabetec.Cheetah2.ObnoNia
Imports ZedGraph
Imports Drabetec.Cheetah2
Imports Drabetec.Cheetah2.Tools

Public Class frmSystemBalance
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Holds the base fan and the list of interest points. Most handlers below do nothing until
    ''' SelectFan has set BaseFan.
    ''' </summary>
    Public SystemBalance As New Drabetec.Cheetah2.ObnoNia.SystemBalance
    ''' <summary>
    ''' One selection object is reused by UpdateSelection and by the drag handler for every
    ''' recalculation.
    ''' </summary>
    Public AeroSelection As New AeroDynamicSelection
    ''' <summary>
    ''' Starting air conditions, later overwritten by ResetInputs and the density dialog. The same
    ''' object reference is assigned to the base fan and to each new interest point, so changing its
    ''' fields changes the conditions of every fan.
    ''' </summary>
    Public Conditions As New Conditions With {.RelativeHumidity = 0, .cTestDensity = 1.2, .cTestTemperature = 20, .StandardDensity = 1.2}
    ''' <summary>
    ''' Key plus default text for the confirmation shown before an interest point is deleted.
    ''' </summary>
    Public DeleteInterestPoint As New LangText("DeleteInterestPoint", "Please confirm you wish to delete this Interest Point?")
    ''' <summary>
    ''' Turns the chosen group and size into the fan object stored as BaseFan in SelectFan.
    ''' </summary>
    Private WithEvents SelectEngine As New Drabetec.Cheetah2.ObnoNia.Selection

    ''' <summary>
    '''     Handles the interactions between the current variables and the system balance calculation.
    ''' </summary>
    Public Sub UpdateSelection(Optional ByVal UpdateChart As Boolean = True)
        'Make sure the system balance object is actually keeping a fan.
        If SystemBalance.BaseFan Is Nothing Then
            ' With no fan there is nothing to select against, so the inputs are left untouched.
            Return
        End If

        'The following variables are checked to see whether or not to select, update or destroy the selection information.
        If (Me.txtVolume.Text <> "" And Me.txtPressure.Text <> "") Then

            'The following variables are both good, and have not triggered exceptions. Therefore the selection information (part of the base fan)
            'can be updated with the system balance variables.
            SystemBalance.BaseFan.SelectionInformation.Volume = Me.txtVolume.EditValue
            ' EditValue is assigned straight to the selection information, so the numbers are
            ' taken in whatever units the combos show.
            SystemBalance.BaseFan.SelectionInformation.Pressure = Me.txtPressure.EditValue

            ' The units are copied as well, so the selection reads the duty in the units the user
            ' chose.
            SystemBalance.BaseFan.SelectionInformation.VolumeUnit = Me.cmbVolumeUnit.EditValue
            SystemBalance.BaseFan.SelectionInformation.PressureUnit = Me.cmbPressureUnit.EditValue
            SystemBalance.BaseFan.SelectionInformation.PowerUnit = Me.cmbPowerUnit.EditValue

            ' With speed locked the selection runs at the typed speed (SpecifySpeed). Otherwise
            ' BruteSelect lets the selection pick the speed. Both branches use the same duty
            ' bounds, 0 to 999.
            If Me.lokSpeed.Checked = True Then
                SystemBalance.BaseFan.SelectionInformation.SelectionType = Constants.SelectionType.SpecifySpeed
                SystemBalance.BaseFan.SelectionInformation.MaximumDuty = 999
                SystemBalance.BaseFan.SelectionInformation.MinimumDuty = 0
                SystemBalance.BaseFan.SelectionInformation.SpeedSpecified = Me.txtSpeed.EditValue
            Else
                SystemBalance.BaseFan.SelectionInformation.SelectionType = Constants.SelectionType.BruteSelect
                SystemBalance.BaseFan.SelectionInformation.MaximumDuty = 999
                SystemBalance.BaseFan.SelectionInformation.MinimumDuty = 0
            End If

            'Pass conditions to BaseFan
            SystemBalance.BaseFan.SelectionInformation.Conditions = Conditions

            'AeroSelection Selection object is created as a global variable in the class, to avoid unnecessary object creation at runtime.

            Select Case AeroSelection.AerodynamicSelection(SystemBalance.BaseFan, Nothing, Nothing)
                ' The results are copied back into the boxes. The system constant k = P / Q² comes
                ' from the entered duty: for example, pressure 500 at volume 2 gives 125.
                Case Constants.SelectionResult.Success
                    Me.txtPower.EditValue = SystemBalance.BaseFan.SelectionPower
                    Me.txtSpeed.EditValue = SystemBalance.BaseFan.SelectionSpeed
                    Me.txtStaticEfficiency.EditValue = SystemBalance.BaseFan.SelectionStaticEfficiency
                    Me.txtSystemConstant.EditValue = (SystemBalance.BaseFan.SelectionInformation.Pressure / (SystemBalance.BaseFan.SelectionInformation.Volume ^ 2))
                    Me.lblRejectionText.Text = ""
                ' A rejection shows the fan's reason and leaves the previous result values in the
                ' boxes.
                Case Else
                    Me.lblRejectionText.Text = SystemBalance.BaseFan.RejectionText
            End Select
            ' btnDensity_Click passes False because it redraws the whole chart itself afterwards.
            If UpdateChart Then
                ' Passing the base fan's Guid refreshes only its three overlay curves.
                Me.RefreshInterestPoints(SystemBalance.BaseFan.Guid)
            End If

        Else
            ' An empty volume or pressure puts the fan back into the Selecting state with a zero
            ' duty and blanks the result boxes. The chart is not redrawn on this path.
            SystemBalance.BaseFan.SelectionResult = Constants.SelectionResult.Selecting
            SystemBalance.BaseFan.SelectionInformation.Volume = 0
            SystemBalance.BaseFan.SelectionInformation.Pressure = 0
            Me.txtPower.Text = ""
            Me.txtSpeed.Text = ""
            Me.txtStaticEfficiency.Text = ""
            Me.txtSystemConstant.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' An empty Guid redraws the overlays of every fan, and a Guid redraws only that fan. The
    ''' method first measures the range of the base chart. For each fan it then builds its curves,
    ''' reusing any existing curve found by tag and adding one otherwise, and repaints once at the
    ''' end.
    ''' </summary>
    Public Sub RefreshInterestPoints(ByVal Guid As String)

        Dim Pane As GraphPane = Me.chtSystemBalance.GraphPane
        Dim CurveList As CurveList = Pane.CurveList
        Dim ChartCurves As IPointList
        ' The maxima start at 0, so values below zero never become a maximum.
        Dim MaxX As Double = 0
        Dim MaxY As Double = 0
        ' Minima start at Double.MaxValue so the first point sets them. With no base chart points
        ' the range stays 0 to MaxValue.
        Dim MinX As Double = Double.MaxValue
        Dim MinY As Double = Double.MaxValue
        ' Per-fan working copies of the range. They are reset for each fan inside the loop below.
        Dim SystemCurveMaxX As Double = 0
        Dim SystemCurveMaxY As Double = 0
        Dim SystemCurveMinX As Double = Double.MaxValue


        Dim TagGuid As System.Guid
        ' Each curve without a Guid-shaped tag counts as part of the base chart drawn by
        ' Charting.CreateGraph.
        For iChartCurveIndex = 0 To CurveList.Count - 1
            ' Only the base chart's curves set the range. Every curve added below carries a tag
            ' that starts with its fan's Guid, so system and fan curves never widen the range.
            If Not System.Guid.TryParse(Strings.Left(CStr(CurveList(iChartCurveIndex).Tag), 36), TagGuid) Then
                ' Every point of a base chart curve widens the overall X and Y extremes.
                ChartCurves = CurveList(iChartCurveIndex).Points
                For iPointIndex = 0 To ChartCurves.Count - 1
                    If MaxX < ChartCurves(iPointIndex).X Then
                        MaxX = ChartCurves(iPointIndex).X
                    End If

                    If MaxY < ChartCurves(iPointIndex).Y Then
                        MaxY = ChartCurves(iPointIndex).Y
                    End If
                    If MinX > ChartCurves(iPointIndex).X Then
                        MinX = ChartCurves(iPointIndex).X
                    End If
                    If MinY > ChartCurves(iPointIndex).Y Then
                        MinY = ChartCurves(iPointIndex).Y
                    End If
                Next
            End If
        Next

        'Itterate through the interest points and the base fan.
        Dim CurrentInterestPointFan As RALVOTROFan

        ' Index -1 stands for the base fan, so the same body draws the base fan and each interest
        ' point.
        For CurrentInterestPoint = -1 To Me.SystemBalance.InterestPoints.Count - 1


            If CurrentInterestPoint = -1 Then
                ' The base fan is drawn red and the interest points blue further down, keyed off
                ' this same -1 index.
                CurrentInterestPointFan = Me.SystemBalance.BaseFan
            Else
                CurrentInterestPointFan = CType(Me.SystemBalance.InterestPoints.Item(CurrentInterestPoint), RALVOTROFan)
            End If

            ' An empty Guid matches every fan, giving the full redraw used after the chart is
            ' rebuilt.
            If Guid = CurrentInterestPointFan.Guid Or Guid = "" Then

                ' The range is reset from the base chart for each fan, because the previous fan
                ' may have shortened SystemCurveMaxX.
                SystemCurveMaxX = MaxX
                SystemCurveMaxY = MaxY
                SystemCurveMinX = MinX
                Dim SystemCurveMinY As Double = MinY
                Dim CalcPoints As New PointPairList

                With CurrentInterestPointFan
                    ' Converts the stored volume from the fan's volume type to actual volume under
                    ' the fan's conditions, passing cubic metres per second as both the source and
                    ' the target unit.
                    Dim Q = ChangeVolumeUnit(.SelectionInformation.Volume, Constants.VolumeUnit.Cubic_Metres_Per_Second, Constants.VolumeUnit.Cubic_Metres_Per_Second, .SelectionInformation.VolumeType, Constants.VolumeType.Actual, .SelectionInformation.Conditions)
                    ' k is the system constant P / Q², for example 500 / 2² = 125. The pressure is
                    ' used as stored, with no unit conversion.
                    Dim k As Single = (.SelectionInformation.Pressure / (Math.Pow(Q, 2)))

                    ' VolumeAtMaxY holds the flow at which the system curve reaches the top pressure
                    ' MaxY, since Q = √(P / k). With k = 125 and MaxY = 2000 it is 4, and the
                    ' curve then ends at 4 × 1.015 = 4.06, just past the top of the chart.
                    Dim VolumeAtMaxY As Double = Math.Sqrt(SystemCurveMaxY / k)
                    ' The end is pulled in only when the curve would reach the top pressure before
                    ' the chart's right edge.
                    If VolumeAtMaxY < SystemCurveMaxX Then
                        SystemCurveMaxX = VolumeAtMaxY * 1.015
                    End If
                    ' The flow at which the curve meets the bottom pressure MinY. With MinY = 125
                    ' and k = 125 it is 1, so the curve starts at Q = 1.
                    Dim VolumeAtMinY As Double = Math.Sqrt(SystemCurveMinY / k)

                    ' With k = 0 the quotient is infinite and with k NaN it is NaN. In those cases
                    ' the curve starts at the base chart's minimum instead.
                    If Not Double.IsInfinity(VolumeAtMinY) And Not Double.IsNaN(VolumeAtMinY) Then
                        SystemCurveMinX = VolumeAtMinY
                    End If

                    ' 75 points span 74 intervals. From 1 to 4.06 each step is 3.06 / 74 ≈ 0.0414.
                    Dim Increment As Double = ((SystemCurveMaxX - SystemCurveMinX) / 74)
                    Dim SystemPressure As Single = 1

                    ' Index 0 lands on SystemCurveMinX and index 74 on SystemCurveMaxX, so both
                    ' ends are plotted exactly.
                    For CalcPointIndex As Integer = 0 To 74
                        Dim SystemVolume As Double = ((Increment * CalcPointIndex) + SystemCurveMinX)
                        SystemPressure = (k * (SystemVolume ^ 2))
                        CalcPoints.Add(SystemVolume, SystemPressure)
                    Next
                End With

                'Create a volume pressure point - try find the index/guid of it first.

                Dim DutyIndex As Integer = Pane.CurveList.IndexOfTag(CurrentInterestPointFan.Guid & "DUTY")
                ' The marker sits at the fan's selection result, SelectionVolume and
                ' SelectionPressure, not at the duty typed in.
                Dim DutyPoint As New PointPairList
                DutyPoint.Add(CurrentInterestPointFan.SelectionVolume, CurrentInterestPointFan.SelectionPressure)
                ' An existing marker keeps its colour and symbol, and only its single point is
                ' replaced.
                If DutyIndex > -1 Then
                    CType(Pane.CurveList.Item(DutyIndex), LineItem).Points = DutyPoint
                Else
                    ' A new marker gets a filled circle, red for the base fan and blue otherwise.
                    ' Its "DUTY" tag suffix is what the mouse handlers search for to find
                    ' draggable points.
                    Dim DutyCurve As LineItem = Pane.AddCurve("", DutyPoint, If(CurrentInterestPoint = -1, System.Drawing.Color.Red, System.Drawing.Color.Blue), ZedGraph.SymbolType.Circle)
                    DutyCurve.Symbol.Size = 8
                    DutyCurve.Symbol.Fill.Color = If(CurrentInterestPoint = -1, System.Drawing.Color.Red, System.Drawing.Color.Blue)
                    DutyCurve.Symbol.Fill.Brush = If(CurrentInterestPoint = -1, System.Drawing.Brushes.Red, System.Drawing.Brushes.Blue)
                    DutyCurve.Symbol.Fill.IsVisible = True
                    DutyCurve.Symbol.IsAntiAlias = True
                    DutyCurve.Tag = CurrentInterestPointFan.Guid & "DUTY"
                    DutyCurve.IsSelectable = True
                End If

                'Draw a system curve.

                Dim SystemIndex As Integer = Pane.CurveList.IndexOfTag(CurrentInterestPointFan.Guid)
                ' The system curve's tag is the bare Guid. btnDeleteInterestPoint_Click removes
                ' the curve by that same tag.
                If SystemIndex > -1 Then
                    CType(Pane.CurveList.Item(SystemIndex), LineItem).Points = CalcPoints
                Else
                    Dim SystemCurve As LineItem = Pane.AddCurve("", CalcPoints, System.Drawing.Color.Blue, ZedGraph.SymbolType.None)
                    SystemCurve.Tag = CurrentInterestPointFan.Guid
                    SystemCurve.Line.IsAntiAlias = True
                End If


                'Add Volume Pressure for interest point
                Dim VolumePressurePoints As New PointPairList
                ' Only the first curve of the fan is plotted, from PlotStartPoint to PlotEndPoint
                ' inclusive (or its last point, where the curve holds fewer points), with the
                ' fan's SelectionSpeed passed to ScalePerformance.
                With CurrentInterestPointFan.Curves.Item(0)
                    ' If PlotStartPoint is beyond the upper bound, the loop runs zero times and
                    ' the curve is left empty.
                    For index As Integer = CurrentInterestPointFan.ChartOptions.PlotStartPoint To Math.Min(CurrentInterestPointFan.ChartOptions.PlotEndPoint, .Volume.Length - 1)
                        Dim Volume As Double = .Volume(index)
                        Dim Pressure As Double = .Pressure(index)
                        Dim Power As Double = .Power(index)
                        Dim Efficiency As Double = 0
                        Dim Dynamic As Double = 0

                        ' Scaling is done at the fan's SelectionSpeed. The values added next are
                        ' the Volume and Pressure variables as they stand after this call.
                        ScalePerformance(CurrentInterestPointFan, CurrentInterestPointFan.Curves.Item(0), Volume, Pressure, Power, Efficiency, Dynamic, 1, 1, 1, CurrentInterestPointFan.SelectionSpeed, 0, Constants.PressureType.NotSpecified, Constants.PressureType.NotSpecified, False)

                        VolumePressurePoints.Add(Volume, Pressure)

                    Next
                End With

                ' The same find-or-add pattern as the marker and system curve, keyed by the
                ' "VOLUMEPRESSURE" suffix.
                Dim VolPressureIndex As Integer = Pane.CurveList.IndexOfTag(CurrentInterestPointFan.Guid & "VOLUMEPRESSURE")
                If VolPressureIndex > -1 Then
                    CType(Pane.CurveList.Item(VolPressureIndex), LineItem).Points = VolumePressurePoints
                Else
                    Dim CurveVolPressure As LineItem = Pane.AddCurve("", VolumePressurePoints, System.Drawing.Color.IndianRed, ZedGraph.SymbolType.None)
                    CurveVolPressure.Tag = CurrentInterestPointFan.Guid & "VOLUMEPRESSURE"
                    CurveVolPressure.Line.IsAntiAlias = True
                End If


            End If
        Next

        ' One repaint after every matching fan's curves have been updated.
        Me.chtSystemBalance.Refresh()
    End Sub

    ''' <summary>
    ''' Rebuilds the base chart, which replaces its curves, then redraws every fan's overlays.
    ''' </summary>
    Public Sub RefreshEntireChart()
        ' The base chart is built first so the range scan in RefreshInterestPoints sees its
        ' curves.
        Charting.CreateGraph(Me.chtSystemBalance, SystemBalance.BaseFan, Nothing)
        Me.RefreshInterestPoints("")
    End Sub

    Public Sub UpdateLanguages()
        ' Applies the language engine's text to this form's controls.
        clsLanguageEngine.ProcessLanguage(Me)
    End Sub

    ''' <summary>
    ''' Restores the unit combos from the saved settings (as Short values, to match the bound unit
    ''' ids), selects chart scale index 1, and zeroes the duty and results. It also clears the
    ''' volume, pressure and speed locks and resets the shared conditions.
    ''' </summary>
    Public Sub ResetInputs()
        'reset variables
        Me.cmbVolumeUnit.EditValue = CShort(My.Settings.VolumeUnit)
        Me.cmbPressureUnit.EditValue = CShort(My.Settings.PressureUnit)
        Me.cmbPowerUnit.EditValue = CShort(My.Settings.PowerUnit)
        ' Setting the index raises cmbChartScale_SelectedIndexChanged, which redraws only when a
        ' base fan already exists.
        Me.cmbChartScale.SelectedIndex = 1
        Me.txtVolume.EditValue = 0
        Me.txtPressure.EditValue = 0
        Me.txtPower.EditValue = 0
        Me.txtSpeed.EditValue = 0
        Me.txtStaticEfficiency.EditValue = 0
        ' Unchecking the locks runs their CheckedChanged handlers, which re-enable the matching
        ' input boxes.
        Me.lokVolume.Checked = False
        Me.lokPressure.Checked = False
        Me.lokSpeed.Checked = False

        'Set conditions
        Me.Conditions.OperatingTemperature = 20.0
        ' These assignments change the shared Conditions object, and so also any fan that already
        ' refers to it.
        Me.Conditions.Altitude = 0.0
        Me.Conditions.TemperatureUnit = CType(My.Settings.TemperatureUnit, Constants.TemperatureUnit)
        Me.Conditions.AltitudeUnit = CType(My.Settings.DistanceUnit, Constants.DistanceUnit)
        ' The density unit is fixed rather than read from the settings.
        Me.Conditions.DensityUnit = Constants.DensityUnit.CubicMetres

        ' The density is computed after the conditions above are set, so the box shows the reset
        ' values.
        Me.txtDensity.EditValue = Me.Conditions.ComputeDensity(True)
    End Sub

    Private Sub btnBack_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnBack.ItemClick
        ' Closes the form.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Order on load: text, then the unit lookups, then ResetInputs, and finally the fan
    ''' group/size/style chain that creates BaseFan.
    ''' </summary>
    Private Sub frmSystemBalance_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Update the languages with relevent text.
        Me.UpdateLanguages()

        ' Each unit lookup shows tUnits rows of one type, displaying fUnitText and storing fUnitId
        ' as the value, with the id column hidden.
        With cmbVolumeUnit.Properties
            ' The data source and columns are cleared first so that rebinding does not stack
            ' duplicate columns.
            .DataSource = Nothing
            .Columns.Clear()
            Using UnitsTableAdapter As New dbRALVOTROTableAdapters.tUnitsTableAdapter

                Dim tblUnits As dbRALVOTRO.tUnitsDataTable = UnitsTableAdapter.GetDataByUnitType("VOLUME")
                .DataSource = tblUnits
                ' The drop-down is sized to show every unit row without scrolling.
                .DropDownRows = tblUnits.Count
            End Using
            .DisplayMember = "fUnitText"
            .ValueMember = "fUnitId"

            Dim Column As New DevExpress.XtraEditors.Controls.LookUpColumnInfo("fUnitText")
            Column.Visible = True
            .Columns.Add(Column)

            Column = New DevExpress.XtraEditors.Controls.LookUpColumnInfo("fUnitId")
            Column.Visible = False
            .Columns.Add(Column)

            .ShowHeader = False
            .ShowFooter = False
            .PopupWidth = 50
            .PopupFormMinSize = New Size(50, 30)

        End With

        ' Same binding as the volume lookup, for pressure units.
        With cmbPressureUnit.Properties
            .DataSource = Nothing
            .Columns.Clear()
            Using UnitsTableAdapter As New dbRALVOTROTableAdapters.tUnitsTableAdapter

                Dim tblUnits As dbRALVOTRO.tUnitsDataTable = UnitsTableAdapter.GetDataByUnitType("PRESSURE")
                .DataSource = tblUnits
                .DropDownRows = tblUnits.Count
            End Using
            .DisplayMember = "fUnitText"
            .ValueMember = "fUnitId"

            Dim Column As New DevExpress.XtraEditors.Controls.LookUpColumnInfo("fUnitText")
            Column.Visible = True
            .Columns.Add(Column)

            Column = New DevExpress.XtraEditors.Controls.LookUpColumnInfo("fUnitId")
            Column.Visible = False
            .Columns.Add(Column)

            .ShowHeader = False
            .ShowFooter = False
            .PopupWidth = 50
            .PopupFormMinSize = New Size(50, 30)

        End With

        ' The power lookup is bound inside the adapter's Using block, and no DropDownRows count is
        ' set for it.
        Using UnitsTableAdapter As New dbRALVOTROTableAdapters.tUnitsTableAdapter
            Me.cmbPowerUnit.Properties.DataSource = Nothing

            With cmbPowerUnit.Properties
                .Columns.Clear()
                .DataSource = UnitsTableAdapter.GetDataByUnitType("POWER")
                .DisplayMember = "fUnitText"
                .ValueMember = "fUnitId"

                Dim Column As New DevExpress.XtraEditors.Controls.LookUpColumnInfo("fUnitText")
                Column.Visible = True
                .Columns.Add(Column)

                Column = New DevExpress.XtraEditors.Controls.LookUpColumnInfo("fUnitId")
                Column.Visible = False
                .Columns.Add(Column)


                .ShowHeader = False
                .ShowFooter = False
                .PopupWidth = 50
                .PopupFormMinSize = New Size(50, 30)
            End With

        End Using

        ' Runs after binding so the unit ids from the settings resolve to rows in the lookups.
        Me.ResetInputs()

        ' "CENT" is the design passed to the group query. GetFanGroups already calls GetFanSizes,
        ' so the following line runs the size, style and fan chain a second time.
        Me.GetFanGroups("CENT")
        Me.GetFanSizes(CType(Me.cmbFanGroup.EditValue, String))
    End Sub

    Private Sub cmbFanGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFanGroup.SelectedIndexChanged
        ' A new group reloads its sizes, which in turn reloads the styles and reselects the fan.
        Me.GetFanSizes(CType(Me.cmbFanGroup.EditValue, String))
    End Sub

    Private Sub cmbSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSize.SelectedIndexChanged
        ' The fan test id is the group value followed by the size value, the same concatenation
        ' SelectFan uses for SKUSpecified.
        Me.GetFanStyles(Me.cmbFanGroup.EditValue & Me.cmbSize.EditValue)
    End Sub
    Private Sub cmbRating_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRating.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Fills the group combo with the fFanGroupId of each group of the given design, selects the
    ''' first one, then loads that group's sizes.
    ''' </summary>
    Private Sub GetFanGroups(ByVal type As String)
        'Get table of fan groups for the selected fan type
        Using tFanGroupsTableAdapter As New dbRALVOTROTableAdapters.tFanGroupsTableAdapter
            Using tFanGroupsDataTable As New dbRALVOTRO.tFanGroupsDataTable
                ' Fills the table with the groups for the given design.
                tFanGroupsTableAdapter.FillByDesign(tFanGroupsDataTable, type)
                cmbFanGroup.Properties.Items.Clear()


                For Counter As Integer = 0 To tFanGroupsDataTable.Rows.Count - 1
                    Me.cmbFanGroup.Properties.Items.Add(tFanGroupsDataTable(Counter).fFanGroupId)
                Next


                ' With no rows nothing is selected, and the group EditValue keeps its previous
                ' value.
                If cmbFanGroup.Properties.Items.Count > 0 Then
                    cmbFanGroup.SelectedIndex = 0
                End If

            End Using
        End Using

        ' Runs even when the index did not change, so the sizes always follow the current group.
        GetFanSizes(CType(Me.cmbFanGroup.EditValue, String))
    End Sub

    ''' <summary>
    ''' Fills the size combo with the distinct sizes of the group, selects the first one, and then
    ''' loads styles and the fan.
    ''' </summary>
    Private Sub GetFanSizes(ByVal fanGroup As String)
        Using DistinctFanSizeTableAdapter As New dbRALVOTROTableAdapters.DistinctFanSizeTableAdapter
            Using DistinctFanSizeDataTable As New dbRALVOTRO.DistinctFanSizeDataTable
                DistinctFanSizeTableAdapter.Fill(DistinctFanSizeDataTable, fanGroup)
                cmbSize.Properties.Items.Clear()


                For Counter As Integer = 0 To DistinctFanSizeDataTable.Rows.Count - 1
                    Me.cmbSize.Properties.Items.Add(DistinctFanSizeDataTable(Counter).fFanSize)
                Next

                If cmbSize.Properties.Items.Count > 0 Then
                    ' Changing the index can raise cmbSize_SelectedIndexChanged, which calls
                    ' GetFanStyles as well.
                    cmbSize.SelectedIndex = 0
                End If

            End Using
        End Using

        ' The fan test id here is built from the combos' Text rather than their EditValue.
        GetFanStyles(Me.cmbFanGroup.Text & Me.cmbSize.Text)
    End Sub

    ''' <summary>
    ''' Reselects the base fan for the current group and size, rebinds the style lookup for
    ''' FanTestId, keeps the chosen style if the new rows still contain it and otherwise takes the
    ''' first style, then applies that style's limits.
    ''' </summary>
    Private Sub GetFanStyles(ByVal FanTestId As String)
        ' Runs before the style lookup is rebuilt, so BaseFan is already the new fan when the
        ' style handler reads the limits at the end.
        Me.SelectFan()

        With ddlFanStyle.Properties
            .DataSource = Nothing
            .Columns.Clear()

            ' Read before the data source is replaced, so the previous choice can be restored if
            ' it is still offered.
            Dim currentStyle As String = ddlFanStyle.EditValue
            Dim testStyle As String = ""

            Using StylesTableAdapter As New dbRALVOTROTableAdapters.DistinctFanStylesTableAdapter
                Dim DT As dbRALVOTRO.DistinctFanStylesDataTable = StylesTableAdapter.GetDataByFanTestId(FanTestId)
                .DataSource = DT
                .DropDownRows = DT.Count

                ' With no styles, testStyle stays empty and the handler at the end finds no row.
                If DT.Count > 0 Then
                    testStyle = DT.Item(0).fFanStyle
                End If
            End Using
            .ValueMember = "fFanStyle"
            .DisplayMember = "fFanStyle"

            Dim Column As New DevExpress.XtraEditors.Controls.LookUpColumnInfo("fFanStyle")
            Column.Caption = "Style"
            Column.Visible = True
            .Columns.Add(Column)

            Column = New DevExpress.XtraEditors.Controls.LookUpColumnInfo("fMinSpeed")
            Column.Caption = "Min RPM"
            Column.Visible = True
            .Columns.Add(Column)

            Column = New DevExpress.XtraEditors.Controls.LookUpColumnInfo("fMaxSpeed")
            Column.Caption = "Max RPM"
            Column.Visible = True
            .Columns.Add(Column)

            Column = New DevExpress.XtraEditors.Controls.LookUpColumnInfo("fMaxPower")
            Column.Caption = "Max kW"
            Column.Visible = True
            .Columns.Add(Column)

            .ShowHeader = True
            .ShowFooter = False
            .PopupWidth = 200
            .PopupFormMinSize = New Size(200, 30)

            ' A style that is not a key in the new rows falls back to the first row's style.
            If ddlFanStyle.Properties.GetDataSourceRowByKeyValue(currentStyle) Is Nothing Then
                ddlFanStyle.EditValue = testStyle
            Else
                ddlFanStyle.EditValue = currentStyle
            End If
        End With

        ' Called directly because assigning an unchanged EditValue raises no change event, and the
        ' limits and chart must follow the new fan.
        Call ddlFanStyle_EditValueChanged(ddlFanStyle, Nothing)
    End Sub

    Private Sub GetRatings()
    End Sub

    ''' <summary>
    ''' Builds selection information for the chosen group and size, asks the selection engine for a
    ''' fan, and stores it as BaseFan. The interest point tree is cleared here, while
    ''' SystemBalance.InterestPoints is not touched.
    ''' </summary>
    Private Sub SelectFan()
        Dim EngineGroups As New ArrayList
        EngineGroups.Add(cmbFanGroup.EditValue)

        Dim selInfo As New RALVOTROSelectionInformation

        ' Only the listed group codes are treated as axial. Every other group, including an empty
        ' one, is centrifugal.
        Select Case cmbFanGroup.EditValue
            Case "ANA", "BNB", "BNA", "BNB-N", "BNB-W", "BPHM", "BPHV"
                selInfo.FanType = Constants.FanType.Axial
            Case Else
                selInfo.FanType = Constants.FanType.Centrifugal
        End Select

        ' The SKU is the group value followed by the size value, for example a group and size
        ' joined with no separator.
        selInfo.SKUSpecified = cmbFanGroup.EditValue & cmbSize.EditValue
        selInfo.FanGroups = EngineGroups
        ' Replaces BaseFan outright, so the previous fan's chart options and selection data are
        ' not carried over.
        SystemBalance.BaseFan = SelectEngine.Selection(selInfo, False)

        ' A Nothing result leaves BaseFan empty, and the BaseFan checks in the other handlers then
        ' skip all work.
        If SystemBalance.BaseFan Is Nothing Then
            MessageBox.Show("Something has gone wrong!")
        Else
            Me.tlInterestPoints.ClearNodes()
            ' Chart settings consumed by Charting.CreateGraph. The scale type is the chart scale
            ' combo's index.
            SystemBalance.BaseFan.ChartOptions.ChartType = Constants.ChartType.MultiSpeedLine
            SystemBalance.BaseFan.ChartOptions.ScaleType = Me.cmbChartScale.SelectedIndex
            SystemBalance.BaseFan.ChartOptions.ShowSelectionCurves = False
            SystemBalance.BaseFan.ChartOptions.OverrideMaximumSpeedToFactorOfSelectionSpeed = 0
            ' Links the new fan to the shared conditions object.
            SystemBalance.BaseFan.SelectionInformation.Conditions = Me.Conditions
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the chart at the chosen scale and then redraws every overlay on top of it.
    ''' </summary>
    Private Sub cmbChartScale_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbChartScale.SelectedIndexChanged
        If SystemBalance.BaseFan IsNot Nothing Then
            SystemBalance.BaseFan.ChartOptions.ChartType = Constants.ChartType.MultiSpeedLine
            SystemBalance.BaseFan.ChartOptions.ScaleType = Me.cmbChartScale.SelectedIndex
            Charting.CreateGraph(Me.chtSystemBalance, SystemBalance.BaseFan, Nothing)
            Me.RefreshInterestPoints("")
        End If
    End Sub

    Private Sub btnApplySelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplySelection.Click
        ' Runs the selection with the default chart update.
        Me.UpdateSelection()
    End Sub

    ''' <summary>
    ''' Copies the chosen style's speed and power limits from its lookup row onto the base fan, then
    ''' rebuilds the chart and all overlays.
    ''' </summary>
    Private Sub ddlFanStyle_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddlFanStyle.EditValueChanged
        If SystemBalance.BaseFan IsNot Nothing Then
            Dim row As DataRowView = CType(Me.ddlFanStyle.Properties.GetDataSourceRowByKeyValue(Me.ddlFanStyle.EditValue), DataRowView)

            If row Is Nothing Then
                ' No row matches the edit value, for example an empty style, so the fan and chart
                ' are left unchanged.
                Beep()
                Exit Sub
            End If

            ' The row values are converted implicitly to the fan's property types.
            SystemBalance.BaseFan.MaximumSpeed = row.Item("fMaxSpeed")
            SystemBalance.BaseFan.MinimumSpeed = row.Item("fMinSpeed")
            SystemBalance.BaseFan.MaximumPower = row.Item("fMaxPower")
            Charting.CreateGraph(Me.chtSystemBalance, SystemBalance.BaseFan, Nothing)
            Me.RefreshInterestPoints("")
        End If
    End Sub

    ''' <summary>
    ''' Converts the typed volume from the unit still stored on the fan into the newly chosen unit,
    ''' then stores that unit. The order matters: storing the unit first would make the conversion
    ''' go from the new unit to itself.
    ''' </summary>
    Private Sub cmbVolumeUnit_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVolumeUnit.EditValueChanged
        If SystemBalance.BaseFan IsNot Nothing Then

            If Me.txtVolume.Text <> "" Then
                Me.txtVolume.EditValue = ChangeVolumeUnit(CDbl(Me.txtVolume.EditValue), SystemBalance.BaseFan.SelectionInformation.VolumeUnit, CType(Me.cmbVolumeUnit.EditValue, Constants.VolumeUnit), Constants.VolumeType.Actual, Constants.VolumeType.Actual, Nothing)
            End If

            ' Stored only after the conversion above, which read the old unit from the fan.
            SystemBalance.BaseFan.SelectionInformation.VolumeUnit = Me.cmbVolumeUnit.EditValue
            ' PerformClick runs UpdateSelection with the converted volume, and the full chart
            ' rebuild follows.
            Me.btnApplySelection.PerformClick()

            Charting.CreateGraph(Me.chtSystemBalance, SystemBalance.BaseFan, Nothing)
            Me.RefreshInterestPoints("")
        End If
    End Sub


    ''' <summary>
    ''' Converts the pressure the same way as volume, from the stored unit to the new one. This path
    ''' hides the selection curves and rebuilds the chart without running a selection.
    ''' </summary>
    Private Sub cmbPressureUnit_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPressureUnit.EditValueChanged
        If SystemBalance.BaseFan IsNot Nothing Then

            If Me.txtPressure.Text <> "" Then
                Me.txtPressure.EditValue = ChangePressureUnit(CDbl(Me.txtPressure.EditValue), SystemBalance.BaseFan.SelectionInformation.PressureUnit, CType(Me.cmbPressureUnit.EditValue, Constants.PressureUnit))
            End If

            SystemBalance.BaseFan.SelectionInformation.PressureUnit = Me.cmbPressureUnit.EditValue
            SystemBalance.BaseFan.ChartOptions.ShowSelectionCurves = False
            Charting.CreateGraph(Me.chtSystemBalance, SystemBalance.BaseFan, Nothing)
            Me.RefreshInterestPoints("")
        End If
    End Sub

    ''' <summary>
    ''' Only stores the power unit and reruns the selection so the power box is refilled. The chart
    ''' is not rebuilt.
    ''' </summary>
    Private Sub cmbPowerUnit_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPowerUnit.EditValueChanged
        If SystemBalance.BaseFan IsNot Nothing Then
            SystemBalance.BaseFan.SelectionInformation.PowerUnit = Me.cmbPowerUnit.EditValue
            Me.btnApplySelection.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Creates an interest point, links it to the shared conditions, and adds a root tree node
    ''' numbered with the new count and dashes for the other five columns. The node's Tag holds the
    ''' fan, which the edit, delete and drag handlers use to map nodes back to fans.
    ''' </summary>
    Private Sub btnAddInterestPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddInterestPoint.Click
        Dim ralvotroFan As RALVOTROFan = SystemBalance.AddInterestPoint()

        ralvotroFan.SelectionInformation.Conditions = Me.Conditions

        Dim NewNode As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
        Dim Values As New ArrayList
        Values.Add(Me.SystemBalance.InterestPoints.Count)
        Values.Add("-")
        Values.Add("-")
        Values.Add("-")
        Values.Add("-")
        Values.Add("-")
        ' A Nothing parent makes the new node a root node.
        NewNode = Me.tlInterestPoints.AppendNode(Values.ToArray(), NewNode)
        NewNode.Tag = ralvotroFan

        Me.EditInterestPoint(ralvotroFan)
    End Sub

    ''' <summary>
    ''' Removes the focused interest point's system, marker and volume–pressure curves by tag,
    ''' repaints, then drops the fan from SystemBalance and the tree. The numbers shown in the
    ''' remaining nodes are left as they were.
    ''' </summary>
    Private Sub btnDeleteInterestPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteInterestPoint.Click
        If Me.tlInterestPoints.FocusedNode Is Nothing Then
            Return
        End If

        ' The prompt text comes from the LangText field.
        If MessageBox.Show(DeleteInterestPoint.Text, "", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Dim fanitem As RALVOTROFan = CType(Me.tlInterestPoints.FocusedNode.Tag, RALVOTROFan)

            Dim CurveItemIndex As Integer = Me.chtSystemBalance.GraphPane.CurveList.IndexOfTag(fanitem.Guid)
            If CurveItemIndex > -1 Then
                Me.chtSystemBalance.GraphPane.CurveList.RemoveAt(CurveItemIndex)
            End If

            CurveItemIndex = Me.chtSystemBalance.GraphPane.CurveList.IndexOfTag(fanitem.Guid & "DUTY")
            If CurveItemIndex > -1 Then
                Me.chtSystemBalance.GraphPane.CurveList.RemoveAt(CurveItemIndex)
            End If

            CurveItemIndex = Me.chtSystemBalance.GraphPane.CurveList.IndexOfTag(fanitem.Guid & "VOLUMEPRESSURE")
            If CurveItemIndex > -1 Then
                Me.chtSystemBalance.GraphPane.CurveList.RemoveAt(CurveItemIndex)
            End If

            Me.chtSystemBalance.Refresh()

            Me.SystemBalance.RemoveInterestPoint(CType(Me.tlInterestPoints.FocusedNode.Tag, RALVOTROFan))
            Me.tlInterestPoints.Nodes.Remove(Me.tlInterestPoints.FocusedNode)
        End If
    End Sub

    Private Sub btnEditInterestPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditInterestPoint.Click
        If Me.tlInterestPoints.FocusedNode Is Nothing Then
            Return
        End If
        Me.EditInterestPoint(CType(Me.tlInterestPoints.FocusedNode.Tag, RALVOTROFan))
    End Sub

    ''' <summary>
    ''' The curve and point index hit by the last mouse-down, written by FindNearestPoint and read
    ''' on every drag move.
    ''' </summary>
    Private dragCurve As CurveItem
    Private dragIndex As Integer

    ' Handle Mouse Events
    Private Function Chart_MouseDownEvent(ByVal zgControl As ZedGraphControl, ByVal e As MouseEventArgs) As Boolean Handles chtSystemBalance.MouseDownEvent
        Dim pane As GraphPane = zgControl.GraphPane

        ' Save the mouse location
        Dim mousePt As New System.Drawing.PointF(e.X, e.Y)

        ' Without a base fan no marker exists, so the click is left to the chart.
        If SystemBalance.BaseFan Is Nothing Then
            Return False
        End If

        ' A separate list limits the nearest-point search to duty markers, so system and fan
        ' curves are never dragged.
        Dim DesiredCurveList As New CurveList
        For index As Integer = 0 To Me.chtSystemBalance.GraphPane.CurveList.Count - 1
            If Me.chtSystemBalance.GraphPane.CurveList(index).Tag IsNot Nothing AndAlso Me.chtSystemBalance.GraphPane.CurveList(index).Tag.ToString().EndsWith("DUTY") Then
                DesiredCurveList.Add(Me.chtSystemBalance.GraphPane.CurveList(index))
            End If
        Next
        Dim startY2 As Double
        ' Find the Nearest point
        If pane.FindNearestPoint(mousePt, DesiredCurveList, dragCurve, dragIndex) Then
            ' Drag points on primary axis only
            If dragCurve IsNot Nothing AndAlso dragCurve.Points IsNot Nothing AndAlso TypeOf dragCurve.Points Is PointPairList AndAlso dragCurve.YAxisIndex = 0 AndAlso dragCurve.Tag.ToString.EndsWith("DUTY") Then

                ' Cleared so that a tag with no matching fan leaves no earlier fan selected.
                dragFan = Nothing
                Dim dragGuid As String = dragCurve.Tag.ToString()
                ' Removing the suffix leaves the bare Guid used as the system curve's tag.
                dragGuid = dragGuid.Replace("DUTY", "")

                If dragGuid = SystemBalance.BaseFan.Guid Then
                    dragFan = SystemBalance.BaseFan
                    If frmInterestPoints.Visible Then
                        frmInterestPoints.Close()
                    End If
                    Me.tlInterestPoints.FocusedNode = Nothing
                    Refresh()
                Else
                    ' If no interest point matches, dragFan stays Nothing and the drag moves only
                    ' the marker.
                    For i = 0 To SystemBalance.InterestPoints.Count - 1

                        If CType(SystemBalance.InterestPoints(i), RALVOTROFan).Guid = dragGuid Then
                            dragFan = CType(SystemBalance.InterestPoints(i), RALVOTROFan)
                            Exit For
                        End If
                    Next

                    ' Focuses the tree node whose Tag is the same fan object.
                    For iNodeIndex As Integer = 0 To Me.tlInterestPoints.Nodes.Count - 1
                        If Me.tlInterestPoints.Nodes(iNodeIndex).Tag Is dragFan Then
                            Me.tlInterestPoints.FocusedNode = Me.tlInterestPoints.Nodes(iNodeIndex)
                            Exit For
                        End If
                    Next

                    Me.tlInterestPoints.Refresh()

                    Me.EditInterestPoint(dragFan)
                    If Not frmInterestPoints.Visible Then
                        frmInterestPoints.Show()
                    End If

                    frmInterestPoints.Refresh()
                End If

                ' The start position and pair are stored, but nothing in these handlers reads them
                ' back.
                startPt = mousePt
                ' Avoid constant recasts with a local strongly-typed variable
                startPair = dragCurve.Points(dragIndex)
                ' Turn on dragging
                isDragPoint = True

                ' Converts the pixel position into axis values.
                pane.ReverseTransform(mousePt, startX, startY)
                ' Fix up the Y position if Y2
                If dragCurve.IsY2Axis Then startY = startY2

                ' Block standard context menu
                Return True
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' The fan whose duty follows the drag, or Nothing when only the marker moves.
    ''' </summary>
    Private dragFan As RALVOTROFan
    ''' <summary>
    ''' Draws a dashed crosshair at the cursor on every move. While dragging, it also moves the
    ''' marker, updates the fan's duty within its locks, reselects the fan, fills the matching
    ''' result boxes and redraws that fan's curves.
    ''' </summary>
    Private Function Chart_MouseMoveEvent(ByVal zgControl As ZedGraphControl, ByVal e As MouseEventArgs) As Boolean Handles chtSystemBalance.MouseMoveEvent
        Dim pane As GraphPane = zgControl.GraphPane
        ' Save the mouse location
        Dim mousePt As New PointF(e.X, e.Y)
        Dim currX, currY, currY2 As Double

        ' Converts the cursor position to axis values before it is compared with the axis ranges.
        pane.ReverseTransform(mousePt, currX, currY)


        '' horizontal line
        pane.GraphObjList.Remove(lineX)
        ' Removing an object that is not in the list leaves the list as it is, so this is safe on
        ' the first move.
        pane.GraphObjList.Remove(lineY)
        ' The lines are removed above and added again only inside the axis ranges, so GraphObjList holds at most one of each.
        If currY >= pane.YAxis.Scale.Min And currY <= pane.YAxis.Scale.Max Then
            lineX = New LineObj(Color.Gray, pane.XAxis.Scale.Min, currY, pane.XAxis.Scale.Max, currY)
            lineX.Line.Style = Drawing2D.DashStyle.Dash
            pane.GraphObjList.Add(lineX)
        End If

        '' Vertical line
        If currX >= pane.XAxis.Scale.Min And currX <= pane.XAxis.Scale.Max Then
            lineY = New LineObj(Color.Gray, currX, pane.YAxis.Scale.Min, currX, pane.YAxis.Scale.Max)
            lineY.Line.Style = Drawing2D.DashStyle.Dash
            pane.GraphObjList.Add(lineY)
        End If


        ' Manually drag the specified point
        If isDragPoint Then
            ' Fix up the Y position if Y2
            If dragCurve.IsY2Axis Then currY = currY2

            ' The dragged point in axis units.
            Dim pt As New PointPair(currX, currY)

            ' Assign the coordinates to the selected point
            CType(dragCurve.Points, PointPairList)(dragIndex) = pt

            'Adjust the fan performance based on the new position on the graph

            If dragFan IsNot Nothing Then

                'Determine which values are locked and should not be altered.
                Dim lockVolume As Boolean
                ' The lock flags are taken from whichever form shows this fan.
                Dim lockPressure As Boolean
                Dim lockSpeed As Boolean
                Dim lockSystemConstant As Boolean

                Dim dSpeed As Double
                ' The base fan uses this form's check boxes and speed box, and an interest point
                ' uses those of frmInterestPoints.
                If dragFan Is Me.SystemBalance.BaseFan Then
                    lockVolume = Me.lokVolume.Checked
                    lockPressure = Me.lokPressure.Checked
                    lockSpeed = Me.lokSpeed.Checked
                    lockSystemConstant = Me.lokSystemConstant.Checked
                    ' With an empty speed box dSpeed stays 0.
                    If Me.txtSpeed.EditValue IsNot Nothing Then
                        dSpeed = Me.txtSpeed.EditValue
                    End If
                Else
                    lockVolume = frmInterestPoints.lokVolume.Checked
                    lockPressure = frmInterestPoints.lokPressure.Checked
                    lockSpeed = frmInterestPoints.lokSpeed.Checked
                    lockSystemConstant = frmInterestPoints.lokSystemConstant.Checked
                    ' A non-numeric speed leaves dSpeed at 0.
                    If IsNumeric(frmInterestPoints.txtSpeed.EditValue) Then
                        dSpeed = frmInterestPoints.txtSpeed.EditValue
                    End If
                End If

                ' k is taken from the duty before the drag changes it, so locking the system
                ' constant keeps the fan on its old curve. For example, old P 500 at Q 2 gives k
                ' 125, and dragging to X = 3 gives a pressure of 1125, whatever the mouse's Y
                ' value.
                Dim k As Single = (dragFan.SelectionInformation.Pressure / (dragFan.SelectionInformation.Volume ^ 2))

                If lockVolume = False Then
                    dragFan.SelectionInformation.Volume = pt.X
                End If

                If lockPressure = False Then
                    dragFan.SelectionInformation.Pressure = pt.Y
                End If

                ' Applied after the pressure assignment, so it overrides the dragged Y value.
                If lockSystemConstant Then
                    dragFan.SelectionInformation.Pressure = (k * (pt.X ^ 2))
                End If

                ' The speed is rounded to an integer by CInt before it is specified.
                If lockSpeed Then
                    dragFan.SelectionInformation.SelectionType = Constants.SelectionType.SpecifySpeed
                    dragFan.SelectionInformation.MaximumDuty = 999
                    dragFan.SelectionInformation.MinimumDuty = 0
                    dragFan.SelectionInformation.SpeedSpecified = CInt(dSpeed)
                Else
                    dragFan.SelectionInformation.SelectionType = Constants.SelectionType.BruteSelect
                    dragFan.SelectionInformation.MaximumDuty = 999
                    dragFan.SelectionInformation.MinimumDuty = 0
                End If

                'Recompute the selection from the changed pressure or volume
                If dragFan IsNot Me.SystemBalance.BaseFan Then

                    ' The boxes then show the selection result, which can differ from the dragged
                    ' point.
                    Select Case Me.AeroSelection.AerodynamicSelection(dragFan, Nothing, Nothing)
                        Case Constants.SelectionResult.Success
                            frmInterestPoints.txtVolume.EditValue = dragFan.SelectionVolume
                            frmInterestPoints.txtPressure.EditValue = dragFan.SelectionPressure
                            frmInterestPoints.txtPower.EditValue = dragFan.SelectionPower
                            frmInterestPoints.txtSpeed.EditValue = dragFan.SelectionSpeed
                            frmInterestPoints.txtStaticEfficiency.EditValue = dragFan.SelectionStaticEfficiency
                            If Not lockSystemConstant Then
                                frmInterestPoints.txtSystemConstant.EditValue = (dragFan.SelectionInformation.Pressure / (dragFan.SelectionInformation.Volume ^ 2))
                            End If
                            frmInterestPoints.lblRejectionText.Text = ""
                        Case Else
                            ' A rejected drag zeroes the interest point's duty and speed boxes and
                            ' shows the reason.
                            frmInterestPoints.txtVolume.EditValue = 0
                            frmInterestPoints.txtPressure.EditValue = 0
                            frmInterestPoints.txtPower.Text = ""
                            frmInterestPoints.txtSpeed.EditValue = 0
                            frmInterestPoints.txtStaticEfficiency.Text = ""
                            If Not lockSystemConstant Then frmInterestPoints.txtSystemConstant.Text = ""
                            frmInterestPoints.lblRejectionText.Text = dragFan.RejectionText
                    End Select
                Else
                    ' Same handling for the base fan, writing to this form's boxes.
                    Select Case Me.AeroSelection.AerodynamicSelection(dragFan, Nothing, Nothing)
                        Case Constants.SelectionResult.Success
                            Me.txtVolume.EditValue = dragFan.SelectionVolume
                            Me.txtPressure.EditValue = dragFan.SelectionPressure
                            Me.txtPower.EditValue = dragFan.SelectionPower
                            Me.txtSpeed.EditValue = dragFan.SelectionSpeed
                            Me.txtStaticEfficiency.EditValue = dragFan.SelectionStaticEfficiency
                            If Not lockSystemConstant Then
                                Me.txtSystemConstant.EditValue = (dragFan.SelectionInformation.Pressure / (dragFan.SelectionInformation.Volume ^ 2))
                            End If

                            Me.lblRejectionText.Text = ""
                        Case Else
                            ' Unlike the interest point branch, the speed box is left as it is
                            ' here.
                            Me.txtVolume.EditValue = 0
                            Me.txtPressure.EditValue = 0
                            Me.txtPower.Text = ""
                            Me.txtStaticEfficiency.Text = ""
                            If Not lockSystemConstant Then
                                Me.txtSystemConstant.Text = ""
                            End If
                            Me.lblRejectionText.Text = dragFan.RejectionText
                    End Select
                End If
                ' Replaces the marker's point list with the selection result, so the marker moves
                ' to SelectionVolume/SelectionPressure. dragCurve is the same curve object, so the
                ' next move writes into the new list at dragIndex.
                Me.RefreshInterestPoints(dragFan.Guid)
            End If

            ' True tells the chart control that the move was handled.
            Return True
        Else
            ' Not dragging: the chart is only repainted so the crosshair follows the cursor.
            Me.chtSystemBalance.Invalidate()
            Me.chtSystemBalance.Refresh()
            Return False
        End If
    End Function

    Private startX As Double
    Private startY As Double
    Private startPt As System.Drawing.PointF
    Private startPair As PointPair
    ''' <summary>
    ''' Set on mouse-down over a marker and cleared on mouse-up, this flag gates the drag branch of
    ''' the move handler.
    ''' </summary>
    Private isDragPoint As Boolean = False

    ''' <summary>
    ''' The two crosshair lines, replaced on every mouse move.
    ''' </summary>
    Private lineX As New LineObj
    Private lineY As New LineObj

    ' Handle the MouseUpEvent: end any drag in progress.
    Private Function Chart_MouseUpEvent(ByVal zgControl As ZedGraphControl, ByVal e As MouseEventArgs) As Boolean Handles chtSystemBalance.MouseUpEvent
        ' Returning False lets the chart control run its own mouse-up handling.
        If isDragPoint Then
            isDragPoint = False
        End If
        Return False
    End Function

    ''' <summary>
    ''' A locked speed cannot be typed over. It also clears and disables the volume and pressure
    ''' locks, so a fixed speed never combines with a fixed volume or pressure.
    ''' </summary>
    Private Sub lokSpeed_CheckedChanged(sender As Object, e As EventArgs) Handles lokSpeed.CheckedChanged
        Me.txtSpeed.Enabled = Not Me.lokSpeed.Checked

        If Me.lokSpeed.Checked = True Then
            Me.lokVolume.Checked = False
            Me.lokPressure.Checked = False
            Me.lokVolume.Enabled = False
            Me.lokPressure.Enabled = False
        Else
            Me.lokVolume.Enabled = True
            Me.lokPressure.Enabled = True
        End If
    End Sub

    Private Sub lokVolume_CheckedChanged(sender As Object, e As EventArgs) Handles lokVolume.CheckedChanged
        ' A locked volume cannot be typed over.
        Me.txtVolume.Enabled = Not Me.lokVolume.Checked
    End Sub

    Private Sub lokPressure_CheckedChanged(sender As Object, e As EventArgs) Handles lokPressure.CheckedChanged
        ' A locked pressure cannot be typed over.
        Me.txtPressure.Enabled = Not Me.lokPressure.Checked
    End Sub

    ''' <summary>
    ''' Shows the conditions dialog with the shared conditions. On OK it copies the entered values
    ''' back into that same object, recomputes the density, reselects the base fan and every
    ''' interest point under the new conditions, and rebuilds the chart once at the end.
    ''' </summary>
    Private Sub btnDensity_Click(sender As Object, e As EventArgs) Handles btnDensity.Click
        frmConditions.Conditions = Me.Conditions

        If frmConditions.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim EnteredConditions As Conditions = frmConditions.Conditions
            'Set conditions
            Me.Conditions.OperatingTemperature = EnteredConditions.OperatingTemperature

            Me.Conditions.TemperatureUnit = EnteredConditions.TemperatureUnit
            Me.Conditions.Altitude = EnteredConditions.Altitude
            Me.Conditions.AltitudeUnit = EnteredConditions.AltitudeUnit
            Me.Conditions.CalculatedDensityOverride = EnteredConditions.CalculatedDensityOverride
            ' Only the local variable is cleared; the dialog still refers to the object.
            EnteredConditions = Nothing

            Me.txtDensity.EditValue = Me.Conditions.ComputeDensity(True)
            ' False skips the chart refresh, because the whole chart is rebuilt below.
            Me.UpdateSelection(False)
            Dim objAeroDynamicSelection As New AeroDynamicSelection
            ' A separate selection object is created here instead of the AeroSelection field.
            For Each interestPoint As RALVOTROFan In Me.SystemBalance.InterestPoints
                objAeroDynamicSelection.AerodynamicSelection(interestPoint, Nothing, Nothing)
                Me.UpdateInterestPoint(interestPoint, False)
            Next
            Me.RefreshEntireChart()
        End If
    End Sub

    Private Sub txtPressure_EditValueChanged(sender As Object, e As EventArgs) Handles txtPressure.EditValueChanged

        'If the system constant is locked and the user is clicking in pressure then pressure and system constant will be locked.
        'Therefore volume will have to change to maintain parity with that requirement.
        If Me.lokSystemConstant.Checked And Me.txtPressure.EditorContainsFocus And Me.txtSystemConstant.Text <> "" Then
            ' With pressure and k both held, the volume follows as Q = √(P / k). For example, P
            ' 500 and k 125 give Q 2.
            Dim SystemConstant As Single = Me.txtSystemConstant.EditValue
            Me.txtVolume.EditValue = Math.Sqrt(Me.txtPressure.EditValue / SystemConstant)
        End If

    End Sub

    Private Sub lokSystemConstant_CheckedChanged(sender As Object, e As EventArgs) Handles lokSystemConstant.CheckedChanged
        ' Locking the system constant clears and disables the speed lock, the mirror of
        ' lokSpeed_CheckedChanged.
        If Me.lokSystemConstant.Checked Then
            Me.lokSpeed.Checked = False
            Me.lokSpeed.Enabled = False
        Else
            Me.lokSpeed.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Applies the fan laws while the user types a new speed: volume scales with the speed ratio,
    ''' pressure with its square and power with its cube. For example, 1000 → 1200 rpm is a ratio of
    ''' 1.2, so volume ×1.2, pressure ×1.44 and power ×1.728. The focus check keeps changes made by
    ''' code from rescaling, and the positive checks avoid dividing by zero.
    ''' </summary>
    Private Sub txtSpeed_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles txtSpeed.EditValueChanging

        If Me.txtSpeed.EditorContainsFocus AndAlso e.NewValue > 0 AndAlso e.OldValue > 0 Then
            If Me.lokVolume.Checked = False Then Me.txtVolume.EditValue *= e.NewValue / e.OldValue
            If Me.lokPressure.Checked = False Then Me.txtPressure.EditValue *= (e.NewValue / e.OldValue) ^ 2
            Me.txtPower.EditValue *= (e.NewValue / e.OldValue) ^ 3
        End If

    End Sub

    Private Sub txtVolume_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles txtVolume.EditValueChanging
        ' With the system constant locked, a typed volume sets the pressure to kQ² and scales
        ' speed linearly and power by the cube. For example, k 125 with Q going from 2 to 3 gives
        ' pressure 1125, speed ×1.5 and power ×3.375.
        If Me.txtVolume.EditorContainsFocus And Me.lokSystemConstant.Checked And Me.txtSystemConstant.Text <> "" Then
            Dim SystemConstant As Single = Me.txtSystemConstant.EditValue
            Me.txtPressure.EditValue = SystemConstant * (e.NewValue ^ 2)
            If e.OldValue > 0 Then
                Me.txtSpeed.EditValue *= (e.NewValue / e.OldValue)
                Me.txtPower.EditValue *= (e.NewValue / e.OldValue) ^ 3
            End If
        End If
    End Sub

    Private Sub cmbFanType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFanType.SelectedIndexChanged

    End Sub
End Class
